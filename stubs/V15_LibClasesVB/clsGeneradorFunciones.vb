''' <summary>
''' Stand-in for the function generators of V15_LibClasesVB, which are not to be had. A generator
''' gives a channel's value at each time from its own parameters; subPropiedades edits them in a
''' modal dialog (values outside a parameter's range are brought to it), and the channel's INI section keeps them as Key=Value lines. Values are kept
''' within 0 to 255, the byte the program sends; the defaults stay within 0 to 22, which the
''' amplitude channel sends scaled by 255/22.
''' </summary>
Public MustInherit Class clsGeneradorFunciones

    Public Enum enuTipo
        gLineal
        gRadial
        gSenoidal
    End Enum

    ''' <summary>
    ''' A parameter of the generator, with the range its dialog allows.
    ''' </summary>
    Private Class clsParametro
        Public strNombre As String
        Public sngValor As Single
        Public sngMinimo As Single
        Public sngMaximo As Single
    End Class

    Private ReadOnly _lstParametros As New List(Of clsParametro)
    Private ReadOnly _enuTipo As enuTipo
    Private ReadOnly _strTipoTexto As String
    Private ReadOnly _clsImagenes As clsImagenes

    Protected Sub New(ByVal enuTipo As enuTipo, ByVal strTipoTexto As String, ByVal clsImagenes As clsImagenes)
        _enuTipo = enuTipo
        _strTipoTexto = strTipoTexto
        _clsImagenes = clsImagenes
    End Sub

    Protected Sub subParametroAnade(ByVal strNombre As String, ByVal sngValor As Single, ByVal sngMinimo As Single, ByVal sngMaximo As Single)
        _lstParametros.Add(New clsParametro With {.strNombre = strNombre, .sngValor = sngValor, .sngMinimo = sngMinimo, .sngMaximo = sngMaximo})
    End Sub

    Protected Function fntParametro(ByVal intIndice As Integer) As Single
        Return _lstParametros(intIndice).sngValor
    End Function

    ''' <summary>
    ''' The generator's function at sngTiempo seconds.
    ''' </summary>
    Protected MustOverride Function fntValor(ByVal sngTiempo As Single) As Single

    Public ReadOnly Property proTipo() As enuTipo
        Get
            Return _enuTipo
        End Get
    End Property

    Public ReadOnly Property proTipoTexto() As String
        Get
            Return _strTipoTexto
        End Get
    End Property

    Public ReadOnly Property proImagenes() As clsImagenes
        Get
            Return _clsImagenes
        End Get
    End Property

    ''' <summary>
    ''' The caller measures the times it asks for from this start, so nothing is kept here.
    ''' </summary>
    Public Sub subIniciaGenerador()
    End Sub

    ''' <summary>
    ''' The value at sngTiempo seconds since subIniciaGenerador.
    ''' </summary>
    Public Function sngProximoDato(ByVal sngTiempo As Single) As Single
        Return Math.Max(0, Math.Min(255, fntValor(sngTiempo)))
    End Function

    Public Sub subPropiedades(ByVal clsError As clsError)
        Try
            Using frmPropiedades As New frmAjustes("Generador " & _strTipoTexto, _lstParametros.Select(Function(clsParametro) clsParametro.strNombre).ToList(),
                                                   _lstParametros.Select(Function(clsParametro) clsParametro.sngValor.ToString()).ToList(), False)
                If frmPropiedades.ShowDialog() <> DialogResult.OK Then Return
                For intI As Integer = 0 To _lstParametros.Count - 1
                    With _lstParametros(intI)
                        .sngValor = Math.Max(.sngMinimo, Math.Min(.sngMaximo, CSng(frmPropiedades.proValores(intI))))
                    End With
                Next
            End Using
        Catch excepcion As Exception
            clsError.subAnadeMensaje(excepcion)
        End Try
    End Sub

    ''' <summary>
    ''' Appends the parameters to the file, after the section its channel has just written.
    ''' </summary>
    Public Sub subConfiguracionGuarda(ByVal clsError As clsError, ByVal strFichero As String)
        Dim intFichero As Integer = FreeFile()
        Try
            FileOpen(intFichero, strFichero, OpenMode.Append)
            For Each clsParametro As clsParametro In _lstParametros
                PrintLine(intFichero, clsParametro.strNombre & "=" & clsParametro.sngValor.ToString())
            Next
            PrintLine(intFichero, "")
        Catch excepcion As Exception
            clsError.subAnadeMensaje(excepcion)
        Finally
            FileClose(intFichero)
        End Try
    End Sub

    Public Sub subConfiguracionLee(ByVal clsError As clsError, ByVal strFichero As String, ByVal strSeccion As String)
        Try
            For Each clsParametro As clsParametro In _lstParametros
                clsParametro.sngValor = CSng(fntLeeParametroFicheroINI(strSeccion, clsParametro.strNombre, strFichero))
            Next
        Catch excepcion As Exception
            clsError.subAnadeMensaje(excepcion)
        End Try
    End Sub

End Class

''' <summary>
''' A ramp from the initial to the final value, repeated every period.
''' </summary>
Public Class clsGeneradorFuncionesLineal
    Inherits clsGeneradorFunciones

    Public Sub New(ByVal clsError As clsError, ByVal clsImagenes As clsImagenes)
        MyBase.New(enuTipo.gLineal, "Lineal", clsImagenes)
        subParametroAnade("Valor Inicial", 0, 0, 255)
        subParametroAnade("Valor Final", 22, 0, 255)
        subParametroAnade("Periodo (sg)", 10, 0.1, 3600)
    End Sub

    Protected Overrides Function fntValor(ByVal sngTiempo As Single) As Single
        Dim dblFase As Double = sngTiempo / fntParametro(2)
        Return CSng(fntParametro(0) + (fntParametro(1) - fntParametro(0)) * (dblFase - Math.Floor(dblFase)))
    End Function

End Class

''' <summary>
''' An arc of a circle over each period: it rises from the base to base plus radius at half the
''' period and falls back.
''' </summary>
Public Class clsGeneradorFuncionesRadial
    Inherits clsGeneradorFunciones

    Public Sub New(ByVal clsError As clsError, ByVal clsImagenes As clsImagenes)
        MyBase.New(enuTipo.gRadial, "Radial", clsImagenes)
        subParametroAnade("Valor Base", 0, 0, 255)
        subParametroAnade("Radio", 22, 0, 255)
        subParametroAnade("Periodo (sg)", 10, 0.1, 3600)
    End Sub

    Protected Overrides Function fntValor(ByVal sngTiempo As Single) As Single
        Dim dblFase As Double = sngTiempo / fntParametro(2)
        Dim dblX As Double = 2 * (dblFase - Math.Floor(dblFase)) - 1
        Return CSng(fntParametro(0) + fntParametro(1) * Math.Sqrt(1 - dblX * dblX))
    End Function

End Class

''' <summary>
''' A sine wave around a mean value.
''' </summary>
Public Class clsGeneradorFuncionesSenoidal
    Inherits clsGeneradorFunciones

    Public Sub New(ByVal clsError As clsError, ByVal clsImagenes As clsImagenes)
        MyBase.New(enuTipo.gSenoidal, "Senoidal", clsImagenes)
        subParametroAnade("Valor Medio", 11, 0, 255)
        subParametroAnade("Amplitud", 11, 0, 255)
        subParametroAnade("Frecuencia (Hz)", 0.5, 0.01, 50)
    End Sub

    Protected Overrides Function fntValor(ByVal sngTiempo As Single) As Single
        Return CSng(fntParametro(0) + fntParametro(1) * Math.Sin(2 * Math.PI * fntParametro(2) * sngTiempo))
    End Function

End Class
