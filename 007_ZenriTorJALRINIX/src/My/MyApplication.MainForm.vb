Namespace My

    ' Generales (007): GruposUsuarios lee los menús de la ventana principal (My.Application.MainForm)
    ' y toma el tamaño de su pantalla; con Sub Main propio, My.Application no la tiene: es la
    ' ventana marco del programa (My.Forms.Marco).
    Partial Friend Class MyApplication

        Public ReadOnly Property MainForm As Form
            Get
                Return My.Forms.Marco
            End Get
        End Property

    End Class

End Namespace
