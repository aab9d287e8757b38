''' <summary>
''' Stand-in for the general module of V15_LibClasesVB, which is not to be had.
''' </summary>
Public Module modModuloGeneral

    ''' <summary>
    ''' Reads a key of a section of an INI file written with VB's PrintLine, in the same encoding.
    ''' The section name matches exactly; lines that start with ## are comments. Gives "" when the
    ''' file, the section or the key is missing.
    ''' </summary>
    Public Function fntLeeParametroFicheroINI(ByVal strSeccion As String, ByVal strClave As String, ByVal strFichero As String) As String
        Dim blnEnSeccion As Boolean
        If Not IO.File.Exists(strFichero) Then Return ""
        For Each strLinea As String In IO.File.ReadAllLines(strFichero, Text.Encoding.Default)
            If strLinea.StartsWith("##") Then Continue For
            If strLinea.StartsWith("[") Then
                blnEnSeccion = (strLinea.TrimEnd() = "[" & strSeccion & "]")
            ElseIf blnEnSeccion AndAlso strLinea.StartsWith(strClave & "=") Then
                Return strLinea.Substring(strClave.Length + 1)
            End If
        Next
        Return ""
    End Function

End Module
