Namespace Formularios.Reportes
    Partial Public Class Visualizador
        ' Reportes (007): textos de la ventana (su ayuda es la página que IniciaReporte le da, 80150).
        Private NotInheritable Class Traducciones
            Public Const ctrToolItemDescription_Text As String = "Visualizador de reportes"
            Public Const ctrInformationItemTítulo_Text As String = "Reporte"
            Public Const ctrCancelar_Text As String = "Cancelar"
            Public Const MensajeListoParaUsar As String = "Listo para usar"
            Public Const MensajeGotoClose As String = "Cerrar sin guardar"
            Public Const MesaDeAyudaVisualizadorJALRINIX As Integer = 80150
        End Class
    End Class
End Namespace
