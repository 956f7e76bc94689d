Namespace Formularios.Consultas

    ' Lo que Visualizador.vb y Visualizador.Designer.vb nombran.
    Partial Class Visualizador

        ''' <summary>La ventana marco del programa: el tamaño se toma de la pantalla que la muestra.</summary>
        Private ReadOnly Property SistemaConfiguracion As Control
            Get
                Return My.Forms.Marco
            End Get
        End Property

        ''' <summary>Sistema y módulo con que el diseñador personaliza los estilos.</summary>
        Private NotInheritable Class Config
            Public NotInheritable Class AmbienteDesarrollo
                Public Const Sistema As String = "JALRINIX"
                Public Const Módulo As String = "CONSULTAS"
            End Class
        End Class

        ''' <summary>
        ''' Nombres de estilo (los de Formularios/Reportes/Configurar.resx) que el diseñador da a cada control.
        ''' </summary>
        Private NotInheritable Class Estilos
            Public Const BarraEstado As String = "BarraEstadoMensaje"
            Public Const BarraEstadoProgreso As String = "BarraEstadoProgreso"
            Public Const BarraHerramientas As String = "BarraHerramientas"
            Public Const BarraInformación As String = "BarraInformación"
            Public Const BotónBarraHerramientas As String = "BarraHerramientasBotón"
            Public Const Etiqueta As String = "BarraHerramientasDescripción"
            Public Const InformationItemTítulo As String = "BarraInformaciónTítulo"
            Public Const ÁreaTrabajo As String = "AreaDeTrabajo"
            Public Const Botón As String = ""
            Public Const Panel As String = ""
            Public Const ControlPaginación As String = ""
            Public Const Etiqueta_Negritas_Derecha As String = ""

            ''' <summary>El estilo de un control del sistema y módulo dados; vacío deja el control sin estilo.</summary>
            Public Shared Function PersonalizaciónControles(Sistema As String, Módulo As String, Estilo As String, Personalizado As Boolean) As String
                Return If(Estilo, "")
            End Function
        End Class

    End Class

End Namespace
