Namespace Formularios.Consultas

    ' Lo que Configurar.vb y Configurar.Designer.vb nombran.
    Partial Class Configurar

        ''' <summary>
        ''' Estilos, símbolos y títulos que el diseñador aplica; los mismos valores que su gemela
        ''' Formularios/Reportes/Configurar (su .resx y su diseñador).
        ''' </summary>
        Private NotInheritable Class Config
            Public Const ToolBar As String = "BarraHerramientas"
            Public Const Orientación As String = "BarraHerramientasBotón"
            Public Const Cadena As String = "BarraEstadoMensaje"
            Public Const StatusBar As String = "BarraEstado"
            Public Const BarraProgreso As String = "BarraEstadoProgreso"
            Public Const InformationBar As String = "BarraInformación"
            Public Const PanelPrincipal As String = "AreaDeTrabajo"
            Public Const SuperTooltip As String = "ToolTip"
            Public Const BarraBotones As String = ""
            Public Const BotónCancelar As String = ""
            Public Const Etiqueta As String = ""
            Public Const TextBox As String = ""
            Public Const ComboBox As String = ""
            Public Const SwitchButton As String = ""
            Public Const TítuloConfiguraciónDistribución As String = "Configurar"
            Public Const ConfiguraciónDistribuciónDetalle As String = "Configurar"
            Public Const TítuloBotónCancelar As String = "Cancelar"
            Public Const TítuloGuardarRegistro As String = "Guardar"
            Public Shared ReadOnly SímboloConfigurarImportaciones As String = ChrW(59067)
            Public Shared ReadOnly SímboloCancelar As String = ChrW(59013)
            Public Shared ReadOnly SímboloGuardarRegistro As String = ChrW(61846)
        End Class

        ''' <summary>
        ''' La ventana guarda y cancela con sus botones; los de la barra de herramientas no hacen nada
        ''' aquí (como en Formularios/Reportes/Configurar).
        ''' </summary>
        Private Sub Configurar_ToolBarItemActionChange(Acción As String)
        End Sub

    End Class

End Namespace
