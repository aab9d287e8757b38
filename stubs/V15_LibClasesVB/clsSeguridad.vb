''' <summary>
''' Stand-in for the licence manager of V15_LibClasesVB, whose licence service is not to be had: it
''' grants no licence and applies none, so the program runs as its free version by its own code.
''' Removing a licence deletes its file.
''' </summary>
Public Class clsSeguridad

    Private Const CONST_SIN_SERVICIO As String = ": no hay servicio de licencias"

    Public Function blnLicenciaEntrada(ByVal clsError As clsError, ByVal strDirectorio As String, ByVal strFichero As String, ByVal strCodigo As String,
                                       ByVal strDescripcion As String, ByRef strProducto As String, ByRef strAtributos As String, ByRef strClave As String,
                                       ByRef dtmFechaInicio As Date, ByRef dtmFechaFin As Date) As Boolean
        clsError.subAnadeMensaje("Licencia " & strDescripcion & " no válida" & CONST_SIN_SERVICIO)
        Return False
    End Function

    Public Sub subLicenciaAplica(ByVal clsError As clsError, ByVal strDirectorio As String, ByVal strFichero As String, ByVal strCodigoProducto As String, ByVal strDescripcionProducto As String)
        clsError.subAnadeMensaje("Licencia " & strDescripcionProducto & " no aplicada" & CONST_SIN_SERVICIO)
    End Sub

    Public Sub subLicenciaBorra(ByVal clsError As clsError, ByVal strDirectorio As String, ByVal strFichero As String)
        Try
            IO.File.Delete(IO.Path.Combine(strDirectorio, strFichero))
        Catch excepcion As Exception
            clsError.subAnadeMensaje(excepcion)
        End Try
    End Sub

End Class
