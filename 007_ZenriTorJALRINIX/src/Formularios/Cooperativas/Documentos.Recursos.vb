' Lo que Cooperativas/Documentos y su diseñador nombran como `Recursos.*`.
' Los estilos son nombres de la lista de estilos de 003 (EstiloProviderEditor); las clases, las de fondo de DevComponents.
Namespace Formularios.Cooperativas
    Partial Public Class Documentos

        ''' <summary>
        ''' Private and nested inside Documentos, so only Documentos code can reach these names. It
        ''' holds only constants, so it keeps no state and needs no instance.
        ''' </summary>
        Private NotInheritable Class Recursos
            ''' <summary>
            ''' Each member is a Const String, so the literal is copied into the calling code when
            ''' it compiles. A changed value takes effect only after the code that reads it is
            ''' rebuilt.
            ''' </summary>
            Public NotInheritable Class Estilos
                ''' <summary>
                ''' A member's name and its string can differ. Code that uses the constant gets the
                ''' string on the right, so renaming the member does not change the style it
                ''' selects.
                ''' </summary>
                Public Const EstiloZenriTorAzul As String = "BarraHerramientas"
                Public Const EstiloToolBarBoton As String = "BarraInformaciónDescripción"
                Public Const EstiloToolBarBotonOculto As String = "BarraHerramientasBotón"
                Public Const EstiloStatusBar As String = "BarraEstado"
                Public Const EstiloStatusBarLabel As String = "BarraEstadoMensaje"
                Public Const EstiloStatusBarProgressBarItem As String = "BarraEstadoProgreso"
                Public Const EstiloControlInformación As String = "BarraInformación"
                Public Const EstiloControlInformaciónTítulo As String = "BarraInformaciónTítulo"
                Public Const EstiloÁreaTrabajoClaro As String = "AreaDeTrabajo"
                Public Const DiseñoToolTip As String = "ToolTip"
                Public Const EstiloControlBotones As String = "BarraBotones"
                Public Const EstiloControlBoton As String = "Botón"
                Public Const EstiloPanelDatos As String = "Panel"
                Public Const CajaEntradaSoloLecturaEspecial As String = "NumericTextBox"
                Public Const EtiquetaEspecial As String = "LabelNormal"
                Public Const DiseñoListaTreeView As String = "Listado"
            End Class
            ''' <summary>
            ''' Recursos.Estilo is a separate group from Recursos.Estilos, although the two names
            ''' differ by one letter.
            ''' </summary>
            Public NotInheritable Class Estilo
                Public Const ClaseEntradaNumerica As String = "DateTimeInputBackground"
                Public Const ClaseLista As String = "TreeBorderKey"
            End Class
            ''' <summary>
            ''' Its one constant is read as Recursos.Mensajes.TítuloVenta.
            ''' </summary>
            Public NotInheritable Class Mensajes
                Public Const TítuloVenta As String = "Envío"
            End Class
        End Class

    End Class
End Namespace
