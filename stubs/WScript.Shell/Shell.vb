''' <summary>
''' Stand-in for the Windows Script Host's WScript.Shell COM object, which is not to be had:
''' CreateObject("WScript.Shell") makes this class by its ProgId.
''' </summary>
<System.Runtime.InteropServices.ProgId("WScript.Shell")>
Public Class Shell

    ''' <summary>
    ''' The path of a special folder by its name, such as "Desktop" for the user's desktop.
    ''' </summary>
    Public Function SpecialFolders(ByVal strCarpeta As String) As String
        Return Environment.GetFolderPath(CType([Enum].Parse(GetType(Environment.SpecialFolder), strCarpeta), Environment.SpecialFolder))
    End Function

End Class
