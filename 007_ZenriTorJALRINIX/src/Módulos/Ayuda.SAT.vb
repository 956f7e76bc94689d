Namespace Módulos
    ' Cooperativas, WhatsApp y SAT (007): claves de ayuda (HelpId) que nombran los diseñadores.
    Public NotInheritable Class Ayuda
        Public NotInheritable Class ModuloCompras
            Public NotInheritable Class Pantallas
                Public NotInheritable Class SolicitarDocumentos
                    ''' <summary>Ayuda de la ventana que pide el XML y el PDF del CFDI de una compra.</summary>
                    Public Const KeyActualizarFichero As String = "SolicitarDocumentosSAT"
                End Class
            End Class
        End Class
    End Class
End Namespace
