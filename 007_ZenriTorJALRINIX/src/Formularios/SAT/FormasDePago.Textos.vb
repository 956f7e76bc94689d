' SAT FormasDePago: lo que el formulario y su diseñador
' nombran.
Namespace Global.ZenriTor.JALRINIX

    Partial Public NotInheritable Class Cadenas

        ''' <summary>
        ''' Estilos, fuentes, textos y claves de recursos que lee el diseñador de Formas de pago. Los
        ''' estilos son nombres de la lista de estilos de 003 (EstiloProviderEditor).
        ''' </summary>
        Public NotInheritable Class VisualBasic
            Public Shared Function EstiloBarraHerramientas() As String
                Return "BarraHerramientas"
            End Function
            Public Shared Function EstiloDescripción() As String
                Return "BarraInformaciónDescripción"
            End Function
            Public Shared Function TextoDescripción() As String
                Return "Formas de Pago"
            End Function
            Public Shared Function EstiloBotónHerramienta() As String
                Return "BarraHerramientasBotón"
            End Function
            Public Shared Function EstiloBarraEstado() As String
                Return "BarraEstado"
            End Function
            Public Shared Function EstiloElementoEstado() As String
                Return "BarraEstadoMensaje"
            End Function
            Public Shared Function EstiloProgreso() As String
                Return "BarraEstadoProgreso"
            End Function
            Public Shared Function EstiloBarraInformación() As String
                Return "BarraInformación"
            End Function
            Public Shared Function EstiloÁreaTrabajo() As String
                Return "AreaDeTrabajo"
            End Function
            Public Shared Function EstiloSuperTooltip() As String
                Return "ToolTip"
            End Function
            Public Shared Function EstiloTítulo() As String
                Return "BarraInformaciónTítulo"
            End Function
            Public Shared Function EstiloBarraBotones() As String
                Return "BarraBotones"
            End Function
            Public Shared Function EstiloBotón() As String
                Return "Botón"
            End Function
            Public Shared Function EstiloPanelSombra() As String
                Return "Panel"
            End Function
            Public Shared Function EstiloEtiquetaTítulo() As String
                Return "LabelGroup"
            End Function
            Public Shared Function EstiloEtiqueta() As String
                Return "LabelNormal"
            End Function
            Public Shared Function EstiloCaja() As String
                Return "TextBoxNormal"
            End Function
            Public Shared Function FuenteTítulo() As String
                Return My.Resources.Resources.FontFamilyBold
            End Function
            Public Shared Function Fuente() As String
                Return My.Resources.Resources.FontFamily
            End Function
            Public Shared Function ClaseBorde() As String
                Return "TextBoxBorder"
            End Function
            Public Shared Function ClaveImagenFondo() As String
                Return "$this.BackgroundImage"
            End Function
            Public Shared Function ClaveIcono() As String
                Return "$this.Icon"
            End Function
            Public Shared Function NombreFormulario() As String
                Return "FormasDePago"
            End Function
        End Class

    End Class

    Namespace Formularios.SAT

        Partial Public Class FormasDePago

            ''' <summary>Notificación de la barra de estado cuando la ventana espera al usuario.</summary>
            Private Const MensajeListoParaProcesar As String = "Listo para procesar"
            ''' <summary>Pregunta al cerrar con cambios sin guardar.</summary>
            Private Const MensajeCerrarFormularioNoAceptar As String = "¿ Desea cerrar el formulario sin guardar los cambios ?"

            ''' <summary>
            ''' Constantes de esta ventana (el nombre era ambiguo entre Core.Database y Módulos):
            ''' texto vacío de las cajas y atributo de estilo con el color del icono de búsqueda.
            ''' </summary>
            Private NotInheritable Class Constantes
                Public Const Nada As String = ""
                Public Const PropiedadColorIcono As String = "ForeColor"
            End Class

        End Class

    End Namespace

End Namespace
