Namespace Módulos
    ' Bancos y Compras formularios (007): lo que Formularios/Compras/Movimientos lee de Mensajes.
    Partial Public Module Mensajes
        ''' <summary>La ventana marco del programa, dueña de los mensajes; Compras/Movimientos toma su ancho de la pantalla que la muestra.</summary>
        Public ReadOnly Property ParentForm As Form
            Get
                Return My.Forms.Marco
            End Get
        End Property
    End Module
End Namespace
