Namespace Módulos.Comunes.MenúPrincipal.Archivo.PuntoDeVenta.Configuración.Parámetros

    ''' <summary>La opción del menú que guarda los parámetros de Punto de venta.</summary>
    Public NotInheritable Class ModuloControl
        ''' <summary>Código con que se guardan sus parámetros especiales (la clave de su menú).</summary>
        Public Const IdRegistro As String = "PVTACFGPAR"
    End Class

End Namespace
