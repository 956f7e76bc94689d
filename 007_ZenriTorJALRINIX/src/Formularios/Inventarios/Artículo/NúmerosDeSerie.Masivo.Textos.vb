Namespace Formularios.Inventarios.Artículo

    Partial Class NúmerosDeSerieMasivo

        ' Números de serie (007): constantes que la forma lee; reenvía las que ya existen en Módulos.Constantes.
        Private NotInheritable Class Constantes
            Public Shared ReadOnly ParámetroAgregar As String = Módulos.Constantes.ParámetroAgregar
            Public Shared ReadOnly ParámetroEditar As String = Módulos.Constantes.ParámetroEditar
            Public Shared ReadOnly ParámetroEliminar As String = Módulos.Constantes.ParámetroEliminar
            Public Shared ReadOnly MensajeCargandoInformación As String = Módulos.Constantes.MensajeCargandoInformación
            Public Shared ReadOnly MensajeErrorInesperado As String = Módulos.Constantes.MensajeErrorInesperado
            ' Valor sin definir (nombre de referencia, formato de la columna, ayuda): vacío.
            Public Const SinDefinir As String = ""
            ' Título de la selección, seguido del nombre del artículo.
            Public Const MensajeEspecificaNúmerosDeSerie As String = "Especifique los números de serie de "
            ' Título de la columna.
            Public Const Serie As String = "Serie"
            ' Barra de estado, como en NúmerosDeSerie: "Faltan " & cuántas & " Serie(s)".
            Public Const SeriesFaltantes As String = "Faltan "
            Public Const Series As String = " Serie(s)"
            ' Notificación de la forma lista para trabajar.
            Public Const MensajeBienvenida As String = "Bienvenido"
        End Class

        ' Números de serie (007): el diseñador lee los nombres de estilos, textos y constantes de la forma
        ' como Globalization.Documentación/Constantes/Iconos; dentro de la clase esta clase anidada los
        ' atiende (fuera de ella el nombre es el de System.Globalization).
        Private NotInheritable Class Globalization

            ' Nombres de los estilos (EstiloProvider) y de las clases de borde de DevComponents, y los dos textos de la forma.
            Friend NotInheritable Class Documentación
                Friend Const sacforms_module As String = "sacforms_module"
                Friend Const sacforms_toolbarbutton As String = "sacforms_toolbarbutton"
                Friend Const sacforms_staticbutton As String = "sacforms_staticbutton"
                Friend Const sacforms_statusbar As String = "sacforms_statusbar"
                Friend Const sacforms_label As String = "sacforms_label"
                Friend Const sacforms_progressbaritem As String = "sacforms_progressbaritem"
                Friend Const sacforms_informationbar As String = "sacforms_informationbar"
                Friend Const sacforms_panel As String = "sacforms_panel"
                Friend Const sacforms_supertooltip As String = "sacforms_supertooltip"
                Friend Const sacforms_titlelabel As String = "sacforms_titlelabel"
                Friend Const sacforms_button As String = "sacforms_button"
                Friend Const tituloalmacen As String = "tituloalmacen"
                Friend Const listadoarbolsencillo As String = "listadoarbolsencillo"
                Friend Const class_corner As String = "TextBoxBorder"
                Friend Const system_treecontrol As String = "TreeBorderKey"
                Friend Const sacforms_module_number_serial As String = "Números de serie"
                Friend Const sacforms_capturenumberserial_headers_description1 As String = "Selección de números de serie"
            End Class

            Friend NotInheritable Class Constantes
                Friend Const SinDefinir As String = NúmerosDeSerieMasivo.Constantes.SinDefinir
                Friend Const FontName As String = "Segoe UI"
                Friend Const FontNamePrimaria As String = "Segoe UI"
                Friend Const CatalogRegeditFolder As String = "\Capturas"
                Friend Const AdvancedTreeLicenseKey As String = "F962CEC7-CD8F-4911-A9E9-CAB39962FC1F"
                Friend Const AdvancedTreePathSeparator As String = ";"
                Friend Const AdvancedTreeDefaultNodeStyleName As String = "ElementStyle2"
            End Class

            Friend NotInheritable Class Iconos
                ' El mismo símbolo de título que la captura consecutiva de números de serie.
                Friend Shared ReadOnly Property nuevoicono As String
                    Get
                        Return My.Resources.Resources.NúmerosDeSerie
                    End Get
                End Property
            End Class

        End Class

    End Class

End Namespace
