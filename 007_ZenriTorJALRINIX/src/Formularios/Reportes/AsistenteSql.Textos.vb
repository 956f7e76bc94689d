Namespace Formularios.Reportes
    Partial Public Class AsistenteSql
        ' Reportes (007), AsistenteSql: nombres de estilo que su diseñador lee; los mismos que su gemela
        ' Reportes/Seleccionar guarda en su .resx (los de botón, panel y texto SQL, de sus nombres).
        Private NotInheritable Class Aplicación
            ''' <summary>
            ''' Reached from the form's code as Aplicación.Estructura.Instancia plus the constant
            ''' name. These name the tool bar, status bar parts, information bar, work area and
            ''' tooltip template.
            ''' </summary>
            Public NotInheritable Class Estructura
                Public NotInheritable Class Instancia
                    Public Const EstiloToolBar As String = "BarraHerramientas"
                    Public Const EstiloStatusBar As String = "BarraEstado"
                    Public Const EstiloStatusBarLabel As String = "BarraEstadoMensaje"
                    Public Const EstiloStatusBarProgressItem As String = "BarraEstadoProgreso"
                    Public Const EstiloInformationBar As String = "BarraInformación"
                    Public Const EstiloInformationBarItemTítulo As String = "BarraInformaciónTítulo"
                    Public Const EstiloWorkArea As String = "AreaDeTrabajo"
                    Public Const EstiloTemplateToolTip As String = "ToolTip"
                End Class
            End Class
        End Class

        ''' <summary>
        ''' Styles for the tool item texts, panel, button, list and SQL text box. They sit outside
        ''' the Aplicación nesting and are read as Aplicación_JALRINIX plus the constant name.
        ''' </summary>
        Private NotInheritable Class Aplicación_JALRINIX
            Public Const EstiloToolItemDescription As String = "BarraHerramientasDescripción"
            Public Const EstiloToolItemOption As String = "BarraHerramientasBotón"
            Public Const EstiloPanelTemplate As String = "Panel"
            Public Const EstiloBoton As String = "Botón"
            Public Const EstiloListado As String = "Listado"
            Public Const EstiloSqlTextBox As String = "TextBoxSql"
            Public NotInheritable Class Constantes
                ''' <summary>
                ''' Default text for the tool item description of the SQL assistant.
                ''' </summary>
                Public Const UIToolItemDescriptionTextDefault As String = "Asistente SQL"
            End Class
        End Class
    End Class
End Namespace
