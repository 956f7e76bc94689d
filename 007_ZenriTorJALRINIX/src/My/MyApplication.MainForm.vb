Namespace My

    ' Generales (007): GruposUsuarios lee los menús de la ventana principal (My.Application.MainForm)
    ' y toma el tamaño de su pantalla; con Sub Main propio, My.Application no la tiene: es la
    ' ventana que Inicio.Main corre (My.Forms.Principal).
    Partial Friend Class MyApplication

        Public ReadOnly Property MainForm As Form
            Get
                Return My.Forms.Principal
            End Get
        End Property

    End Class

End Namespace
