Namespace My.Resources

    ''' <summary>
    ''' The library's own resources.
    ''' </summary>
    Friend Module Resources

        Private ReadOnly _rmRecursos As New Global.System.Resources.ResourceManager("V10_LibRatas.Resources", GetType(Resources).Assembly)

        ''' <summary>
        ''' The clock shown while a channel's generator is active.
        ''' </summary>
        Friend ReadOnly Property CLOCK02() As System.Drawing.Bitmap
            Get
                Return CType(_rmRecursos.GetObject("CLOCK02"), System.Drawing.Bitmap)
            End Get
        End Property

    End Module

End Namespace
