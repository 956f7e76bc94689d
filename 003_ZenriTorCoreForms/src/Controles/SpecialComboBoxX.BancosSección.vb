Namespace Controles
    ''' <summary>Bancos: lo que 007 (Formularios/Bancos/Configuración/Parámetros) lee por enlace tardío.</summary>
    Partial Public Class SpecialComboBoxX
        ''' <summary>
        ''' Si el cambio de la selección viene del usuario: la ventana pone sus valores con el control apagado
        ''' (carga, vista), así que sólo un cambio con el control encendido cuenta como modificación.
        ''' </summary>
        Public ReadOnly Property SomethingChange As Boolean
            Get
                Return Enabled
            End Get
        End Property
    End Class
End Namespace
