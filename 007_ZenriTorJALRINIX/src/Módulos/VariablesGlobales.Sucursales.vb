Namespace Módulos
    Partial Public Module VariablesGlobales
        ' Formularios/Generales/Sucursales.Configuración nombra la sucursal de inicio sin calificar.
        Public ReadOnly Property SucursalDeTrabajoInicial As String
            Get
                Return EstructuraGlobal.SucursalDeTrabajoInicial
            End Get
        End Property
    End Module
End Namespace
