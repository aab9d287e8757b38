''' <summary>
''' A recording (.BUF), part of the V15_LibreriaDispositivos stand-in: the one format that the
''' devices write and the player and the tools read. A header of three Int32 (samples per second,
''' analog and digital signal counts), then fixed-size records: the Int32 time in milliseconds
''' since the start, a Single per analog signal and an Int16 per digital signal.
''' </summary>
Public Class clsRecorreBuffer

    Public Enum enuEstadoLectura
        gLeyendo
        gEOF
    End Enum

    Private Const CONST_CABECERA As Integer = 12

    Private ReadOnly _fsFichero As IO.FileStream
    Private ReadOnly _brLector As IO.BinaryReader
    Private ReadOnly _bwEscritor As IO.BinaryWriter
    Friend ReadOnly intMuestrasSegundo As Integer
    Friend ReadOnly intAnalogicas As Integer
    Friend ReadOnly intDigitales As Integer

    ''' <summary>
    ''' Opens a recording to read it, from its first record.
    ''' </summary>
    Friend Sub New(ByVal strFichero As String)
        _fsFichero = New IO.FileStream(strFichero, IO.FileMode.Open, IO.FileAccess.Read, IO.FileShare.ReadWrite)
        _brLector = New IO.BinaryReader(_fsFichero)
        intMuestrasSegundo = _brLector.ReadInt32()
        intAnalogicas = _brLector.ReadInt32()
        intDigitales = _brLector.ReadInt32()
        If intMuestrasSegundo <= 0 OrElse intAnalogicas < 0 OrElse intDigitales < 0 OrElse (_fsFichero.Length - CONST_CABECERA) Mod fntTamanoRegistro() <> 0 Then
            _fsFichero.Dispose()
            Throw New IO.InvalidDataException(strFichero & " no es una grabación válida")
        End If
    End Sub

    ''' <summary>
    ''' Creates a recording, writing its header.
    ''' </summary>
    Friend Sub New(ByVal strFichero As String, ByVal intMuestrasSegundo As Integer, ByVal intAnalogicas As Integer, ByVal intDigitales As Integer)
        Me.intMuestrasSegundo = intMuestrasSegundo
        Me.intAnalogicas = intAnalogicas
        Me.intDigitales = intDigitales
        _fsFichero = New IO.FileStream(strFichero, IO.FileMode.Create, IO.FileAccess.Write, IO.FileShare.Read)
        _bwEscritor = New IO.BinaryWriter(_fsFichero)
        _bwEscritor.Write(intMuestrasSegundo)
        _bwEscritor.Write(intAnalogicas)
        _bwEscritor.Write(intDigitales)
    End Sub

    Private Function fntTamanoRegistro() As Integer
        Return 4 + 4 * intAnalogicas + 2 * intDigitales
    End Function

    Friend ReadOnly Property proRegistros() As Long
        Get
            Return (_fsFichero.Length - CONST_CABECERA) \ fntTamanoRegistro()
        End Get
    End Property

    ''' <summary>
    ''' The number of the record the next read gives.
    ''' </summary>
    Friend Property proPosicion() As Long
        Get
            Return (_fsFichero.Position - CONST_CABECERA) \ fntTamanoRegistro()
        End Get
        Set(ByVal value As Long)
            _fsFichero.Position = CONST_CABECERA + value * fntTamanoRegistro()
        End Set
    End Property

    Friend Function fntTiempo(ByVal lngRegistro As Long) As Integer
        Dim lngActual As Long = proPosicion
        proPosicion = lngRegistro
        fntTiempo = _brLector.ReadInt32()
        proPosicion = lngActual
    End Function

    ''' <summary>
    ''' Reads the next record; False when there is none left.
    ''' </summary>
    Friend Function fntLee(ByRef udtDato As clsAdquisicion.udtDatoBuffer) As Boolean
        If proPosicion >= proRegistros Then Return False
        udtDato.intTiempo = _brLector.ReadInt32()
        udtDato.sngValores = New Single(intAnalogicas - 1) {}
        udtDato.shtValores = New Short(intDigitales - 1) {}
        For intI As Integer = 0 To intAnalogicas - 1
            udtDato.sngValores(intI) = _brLector.ReadSingle()
        Next
        For intI As Integer = 0 To intDigitales - 1
            udtDato.shtValores(intI) = _brLector.ReadInt16()
        Next
        Return True
    End Function

    Friend Sub subEscribe(ByVal udtDato As clsAdquisicion.udtDatoBuffer)
        _bwEscritor.Write(udtDato.intTiempo)
        For intI As Integer = 0 To intAnalogicas - 1
            _bwEscritor.Write(udtDato.sngValores(intI))
        Next
        For intI As Integer = 0 To intDigitales - 1
            _bwEscritor.Write(udtDato.shtValores(intI))
        Next
    End Sub

    ''' <summary>
    ''' All the records of a recording, in order.
    ''' </summary>
    Friend Shared Function fntRegistros(ByVal strFichero As String) As List(Of clsAdquisicion.udtDatoBuffer)
        Dim clsLector As New clsRecorreBuffer(strFichero)
        Dim lstRegistros As New List(Of clsAdquisicion.udtDatoBuffer)
        Dim udtRegistro As clsAdquisicion.udtDatoBuffer
        Try
            Do While clsLector.fntLee(udtRegistro)
                lstRegistros.Add(udtRegistro)
            Loop
        Finally
            clsLector.subCierra()
        End Try
        Return lstRegistros
    End Function

    Friend Sub subCierra()
        _fsFichero.Dispose()
    End Sub

End Class
