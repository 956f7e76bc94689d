Namespace Módulos
    ''' <summary>
    ''' Estilos (nombres del EstiloProvider) y símbolos que nombra el diseñador de Inventarios/AjustesRápidos.
    ''' </summary>
    Partial Public Module Constantes
        ''' <summary>
        ''' Values are style names, not display text: they name styles of the EstiloProvider, so
        ''' each must match that style's name exactly, accents included.
        ''' </summary>
        Public Const EstiloBarraMarcoComponente As String = "BarraHerramientas"
        Public Const EstiloBarraBotón As String = "BarraHerramientasBotón"
        Public Const EstiloBarraBotonInvisible As String = "BarraHerramientasBotónInvisible"
        Public Const EstiloBarraEstatus As String = "BarraEstado"
        Public Const EstiloBarraSesión As String = "BarraEstadoMensaje"
        ''' <summary>
        ''' The status-bar message area and its progress indicator use style names separate from the
        ''' bar itself.
        ''' </summary>
        Public Const EstiloBarraBotonProgreso As String = "BarraEstadoProgreso"
        Public Const EstiloBarraInformación As String = "BarraInformación"
        Public Const EstiloBarraTítulo As String = "BarraInformaciónTítulo"
        Public Const EstiloMarcoTrabajo As String = "AreaDeTrabajo"
        Public Const EstiloTooltipMensaje As String = "ToolTip"
        Public Const EstiloMarcoBotones As String = "BarraBotones"
        Public Const EstiloBoton As String = "Botón"
        ''' <summary>
        ''' The shadow frame uses the generic Panel style name.
        ''' </summary>
        Public Const EstiloMarcoSombra As String = "Panel"
        Public Const EstiloEtiqueta As String = "LabelNormal"
        Public Const EstiloEtiquetaTítulo As String = "LabelGroup"
        Public Const EstiloNúmero As String = "NumericTextBox"
        Public Const EstiloTextoBusquedaPrincipal As String = "TextBoxBúsqueda"
        ''' <summary>
        ''' Each icon is a one-character string built by ChrW from its decimal code point, so it
        ''' only shows as an icon in a font that has that code point.
        ''' </summary>
        Public ReadOnly ÍconoExistencias As String = ChrW(59573)
        Public ReadOnly ÍconoCancelar As String = ChrW(59013)
        Public ReadOnly ÍconoGuardar As String = ChrW(61846)
        Public ReadOnly ÍconoArtículo As String = ChrW(59441)
    End Module
End Namespace
