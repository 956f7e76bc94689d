' Especiales SolicitarDocumentosSAT: lo que el formulario nombra:
' nombres de nodos y atributos del CFDI 4.0 (con su prefijo, como los guarda Core XML).
Namespace Formularios.Especiales

    Partial Public Class SolicitarDocumentosSAT

        ''' <summary>Formato con que se comparan el total del XML y el del documento.</summary>
        Private Const MontosConDecimalesDeRedondeo As String = "0.00"

        Private NotInheritable Class Comprobante
            Public NotInheritable Class Nodos
                Public Const Comprobante As String = "cfdi:Comprobante"
                Public Const Emisor As String = "cfdi:Emisor"
                Public Const Receptor As String = "cfdi:Receptor"
                Public Const TimbreFiscalDigital As String = "tfd:TimbreFiscalDigital"
            End Class
            Public NotInheritable Class Elementos
                ''' <summary>RFC del emisor o del receptor (el mismo atributo en ambos nodos).</summary>
                Public Const ElementoEmisor As String = "Rfc"
                Public Const ElementoTotal As String = "Total"
                Public Const ElementoTipoDeComprobante As String = "TipoDeComprobante"
                Public Const ElementoVersion As String = "Version"
                Public Const ElementoFolioFiscal As String = "UUID"
            End Class
        End Class

    End Class

End Namespace
