' Especiales InformaciónTimbradoFactura: lo que el formulario nombra.
Namespace Formularios.Especiales

    Partial Public Class InformaciónTimbradoFactura

        ''' <summary>Orden de las búsquedas de los catálogos SAT: por su clave (sql/01-esquema.sql).</summary>
        Private NotInheritable Class Configuraciones
            Public Const orMétodoDePagoSAT As String = "smpa_cod"
            Public Const orFormaDePagoSAT As String = "sfpa_cod"
            Public Const orUsoSAT As String = "suso_cod"
        End Class

    End Class

End Namespace
