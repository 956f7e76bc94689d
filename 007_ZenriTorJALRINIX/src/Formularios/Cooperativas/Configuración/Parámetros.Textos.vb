' Cooperativas Configuración/Parámetros.
Namespace Formularios.Cooperativas.Configuración

    Partial Public Class Parámetros

        ''' <summary>La sucursal de trabajo (el archivo importa EstructuraGlobal, un campo, no un tipo).</summary>
        Private Shared ReadOnly Property SucursalDeTrabajo As Database.Módulos.Generales.Sucursales.Registro
            Get
                Return Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo
            End Get
        End Property

    End Class

End Namespace
