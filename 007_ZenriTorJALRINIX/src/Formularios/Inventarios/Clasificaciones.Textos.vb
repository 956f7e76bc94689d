Namespace Formularios.Inventarios

Partial Public Class Clasificaciones

    ''' <summary>
    ''' Textos que nombran el diseñador y el código de la pantalla de clasificaciones (INVCLF):
    ''' estilos del EstiloProvider, nombres de controles, títulos y miembros leídos por CallByName.
    ''' </summary>
    Friend NotInheritable Class Textos
        ' Estilos (los nombres que conoce el EstiloProvider)
        Friend Const EstiloToolBar As String = "BarraHerramientas"
        ''' <summary>
        ''' Each Estilo constant's value is the name looked up in the EstiloProvider, not the field
        ''' name, so renaming a value here needs a matching entry there.
        ''' </summary>
        Friend Const EstiloToolItem As String = "BarraHerramientasBotón"
        Friend Const EstiloDescripción As String = "BarraInformaciónDescripción"
        Friend Const EstiloStatusBar As String = "BarraEstado"
        Friend Const EstiloStatusBarItem As String = "BarraEstadoMensaje"
        Friend Const EstiloStatusBarProgreso As String = "BarraEstadoProgreso"
        Friend Const EstiloInformationBar As String = "BarraInformación"
        Friend Const EstiloInformationItemTítulo As String = "BarraInformaciónTítulo"
        Friend Const EstiloPanelWorkArea As String = "AreaDeTrabajo"
        Friend Const EstiloSuperTooltip As String = "ToolTip"
        Friend Const EstiloButtonsBar As String = "BarraBotones"
        Friend Const EstiloBotón As String = "Botón"
        Friend Const EstiloShadowPanel As String = "Panel"
        ''' <summary>
        ''' The integer editor for the days to guarantee takes the NumericTextBox style.
        ''' </summary>
        Friend Const EstiloIntegerInput As String = "NumericTextBox"
        Friend Const EstiloEtiqueta As String = "LabelNormal"
        Friend Const EstiloEtiquetaTítulo As String = "LabelGroup"
        Friend Const EstiloTextBox As String = "TextBoxNormal"
        Friend Const EstiloSwitchButton As String = "Switch"
        Friend Const ClaseFondoEntrada As String = "DateTimeInputBackground"
        ''' <summary>
        ''' Title and body text share Tahoma as two separate constants, so either font can be
        ''' changed without touching the other.
        ''' </summary>
        Friend Const FamiliaFuente As String = "Tahoma"
        Friend Const FamiliaFuenteTítulo As String = "Tahoma"
        Friend Const AtributoForeColor As String = "ForeColor"

        ' Nombres de los controles y del formulario
        Friend Const NombreFormulario As String = "Clasificaciones"
        ''' <summary>
        ''' These values are the controls' Name properties, so any code that finds a control by name
        ''' must use the same text.
        ''' </summary>
        Friend Const NombreButtonsBar As String = "ctrButtonsBar"
        Friend Const NombreToolMárgenes As String = "ctrToolMárgenes"
        Friend Const NombreCancelar As String = "ctrCancelar"
        Friend Const NombreGuardar As String = "ctrGuardar"
        Friend Const NombreShadowPanel As String = "ctrShadowPanel"
        Friend Const NombreDíasAGarantizar As String = "ctrDíasAGarantizar"
        Friend Const NombreCódigo As String = "ctrCódigo"
        Friend Const NombreNombre As String = "ctrNombre"
        Friend Const NombreIncluirEnApp As String = "ctrIncluirEnApp"
        ''' <summary>
        ''' Each LabelX pairs with the TextoLabelX of the same number: LabelX1, LabelX3, LabelX4 and
        ''' LabelX6 caption days, code, name and include-in-app, while LabelX2 and LabelX5 are the
        ''' section headers that also have Símbolo constants.
        ''' </summary>
        Friend Const NombreLabelX1 As String = "LabelX1"
        Friend Const NombreLabelX2 As String = "LabelX2"
        Friend Const NombreLabelX3 As String = "LabelX3"
        Friend Const NombreLabelX4 As String = "LabelX4"
        Friend Const NombreLabelX5 As String = "LabelX5"
        Friend Const NombreLabelX6 As String = "LabelX6"
        ''' <summary>
        ''' The $this. prefix is the Windows Forms resource key for properties of the form itself,
        ''' here its background image and icon.
        ''' </summary>
        Friend Const RecursoBackgroundImage As String = "$this.BackgroundImage"
        Friend Const RecursoIcon As String = "$this.Icon"

        ' Símbolos (sin símbolo donde el nombre no dice cuál; los botones como en Descuentos)
        Friend Const SímboloTítulo As String = ""
        Friend Const SímboloToolMárgenes As String = ""
        ''' <summary>
        ''' Cancel and save take their glyphs from these symbol strings, kept as in the Descuentos
        ''' screen.
        ''' </summary>
        Friend Const SímboloCancelar As String = "58999"
        Friend Const SímboloGuardar As String = "58961"
        Friend Const SímboloLabelX2 As String = ""
        Friend Const SímboloLabelX5 As String = ""

        ' Textos visibles
        Friend Const TítuloFormulario As String = "Clasificaciones"
        Friend Const DescripciónFormulario As String = "Clasificaciones de artículos"
        Friend Const TextoToolMárgenes As String = "Márgenes"
        Friend Const TextoCancelar As String = "Cancelar"
        Friend Const TextoGuardar As String = "Guardar"
        Friend Const TextoLabelX1 As String = "Días a garantizar"
        Friend Const TextoLabelX2 As String = "Datos generales"
        Friend Const TextoLabelX3 As String = "Código"
        Friend Const TextoLabelX4 As String = "Nombre"
        Friend Const TextoLabelX5 As String = "Aplicaciones"
        Friend Const TextoLabelX6 As String = "Incluir en app"
        ''' <summary>
        ''' These are the off and on captions of the include-in-app switch.
        ''' </summary>
        Friend Const TextoApagado As String = "NO"
        Friend Const TextoEncendido As String = "SÍ"
        ''' <summary>
        ''' The watermark is shown in the days box while it is empty.
        ''' </summary>
        Friend Const WatermarkDíasAGarantizar As String = "Días"
        Friend Const SuperToolTipHeaderCódigo As String = "Código"
        ''' <summary>
        ''' The help id is the screen code INVCLF, which SufijoMárgenes below extends into the
        ''' margins key.
        ''' </summary>
        Friend Const HelpIdCódigo As String = "INVCLF"
        Friend Const MensajeNoGuardado As String = "La clasificación tiene cambios sin guardar. ¿Desea salir sin guardarlos?"
        Friend Const TítuloMensaje As String = "Clasificaciones"
        Friend Const FiltroBúsqueda As String = "Seleccione la clasificación deseada"

        ' Propiedades del registro (también títulos de columna y marca de agua)
        Friend Const Código As String = "Código"
        Friend Const Título As String = "Nombre"

        ' Miembros leídos con CallByName para el contador de caracteres
        Friend Const MiembroTexto As String = "Text"
        Friend Const MiembroLongitud As String = "Length"
        Friend Const MiembroLongitudMáxima As String = "MaxLength"
        ''' <summary>
        ''' For a text of length 3 and a MaxLength of 25, joining the two counts with this separator
        ''' gives "3 / 25".
        ''' </summary>
        Friend Const SeparadorCaracteres As String = " / "

        ' Márgenes de la clasificación: clave INVCLF & "MAR" = INVCLFMAR; catálogo que leen los artículos
        Friend Const SufijoMárgenes As String = "MAR"
        ''' <summary>
        ''' The Clasificación catalog name is what the articles read their margins under, so it must
        ''' not change independently of them.
        ''' </summary>
        Friend Const CatálogoMárgenes As String = "Clasificación"

        ''' <summary>
        ''' The first folio is kept as the text "1", not as a number.
        ''' </summary>
        Friend Const PrimerFolio As String = "1"
        Friend Const SinNotificación As String = ""
        Friend Const Vacío As String = ""
    End Class

End Class

End Namespace
