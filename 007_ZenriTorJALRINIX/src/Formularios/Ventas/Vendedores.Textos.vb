Namespace Formularios.Ventas
Partial Public Class Vendedores

    ' Ventas Vendedores (007): nombres y textos que las piezas leen.

    ''' <summary>Columnas de CódigoPostalControl.Colonias (la tabla "code" del servicio, como Aplicaciones.Generales).</summary>
    Private NotInheritable Class NombreColumnasGen
        Friend Const Colonia As String = "name"
        Friend Const Ciudad As String = "adminName3"
        Friend Const Municipio As String = "adminName2"
        Friend Const Estado As String = "adminName1"
    End Class

    Private NotInheritable Class StatusBarMensajes
        Friend Const Separador_General As String = " de "
    End Class

    Private Const EstadoListo As String = "Listo"
    ''' <summary>Columnas (alias de la búsqueda) que ofrece el catálogo de vendedores; también el dato que ya existe / no existe.</summary>
    Private Const CatalogoCodigoCol As String = "Código"
    Private Const CatalogoNombreCol As String = "Nombre"
    ''' <summary>Colonia que se propone al cambiar el código postal (la búsqueda automática la llena después).</summary>
    Private Const ColoniaPred As String = ""
    Private Const ContieneDatosSinGuardarMsg As String = "Información modificada. {0}"
    Private Const MsgSaveInstruction As String = "Presione Aceptar para guardarla."

    ' Nombres de métodos que las piezas llaman.

    ''' <summary>Aplica a los controles el estado de la forma (.Eventos): lo hace ChangeEstado (.Acciones).</summary>
    Private Sub ConfigurarControles()
        ChangeEstado()
    End Sub

    ''' <summary>Tras volver al inicio (que ya vacía los campos), suelta el vendedor elegido en el código.</summary>
    Private Sub LimpiarControles()
        ctrCódigo.RegistroSeleccionado = Nothing
        Me.Modificado = False
    End Sub

    ''' <summary>El vendedor hallado por su código (.Eventos) se atiende como el elegido en la búsqueda (.Acciones).</summary>
    Private Sub ctrControl_RegistroSeleccionado(sender As Object, Registro As Object)
        _FormularioAcciónModelChanged(sender, Registro)
    End Sub

    ''' <summary>Tras cambiar de estado (.Acciones), vuelve a evaluar lo que depende de los campos (.Eventos).</summary>
    Private Sub ctrTextBox_TextChanged(sender As Object, e As EventArgs)
        ctrControles_ValueChanged(sender, e)
    End Sub

End Class
End Namespace

Namespace My
    ''' <summary>
    ''' Ventas Vendedores (007): los nombres de estilo que Vendedores.Designer.vb da a cada control
    ''' (My.MyGlobal.Branding.X()): cada uno es su propio nombre.
    ''' </summary>
    Friend Module MyGlobal
        Friend NotInheritable Class Branding
            Friend Shared Function ActivityItemStyle() As String
                Return "ActivityItemStyle"
            End Function
            Friend Shared Function ActivityStyle() As String
                Return "ActivityStyle"
            End Function
            Friend Shared Function ActivityStyleOptions() As String
                Return "ActivityStyleOptions"
            End Function
            Friend Shared Function CancelAcceptControlsStyle() As String
                Return "CancelAcceptControlsStyle"
            End Function
            Friend Shared Function ControlBarStyle() As String
                Return "ControlBarStyle"
            End Function
            Friend Shared Function DatosGeneralesReportes() As String
                Return "DatosGeneralesReportes"
            End Function
            Friend Shared Function DescriptionStyle() As String
                Return "DescriptionStyle"
            End Function
            Friend Shared Function InformationBarStyle() As String
                Return "InformationBarStyle"
            End Function
            Friend Shared Function InformationTitleStyle() As String
                Return "InformationTitleStyle"
            End Function
            Friend Shared Function ShadowPanelStyle() As String
                Return "ShadowPanelStyle"
            End Function
            Friend Shared Function StatusBarPanelStlye() As String
                Return "StatusBarPanelStlye"
            End Function
            Friend Shared Function StatusBarProgressBarStyle() As String
                Return "StatusBarProgressBarStyle"
            End Function
            Friend Shared Function StatusBarStyle() As String
                Return "StatusBarStyle"
            End Function
            Friend Shared Function SuperTooltipStyle() As String
                Return "SuperTooltipStyle"
            End Function
            Friend Shared Function WorkAreaStyle() As String
                Return "WorkAreaStyle"
            End Function
        End Class
    End Module
End Namespace

Namespace Global.ZenriTor
    ''' <summary>
    ''' Ventas Vendedores (007): lo que Vendedores.Eventos.vb lee de `Ag = ZenriTor.ApplicationServices`: el formato
    ''' del código postal (cinco dígitos, como lo pide el servicio) y el nombre del programa.
    ''' </summary>
    Friend NotInheritable Class ApplicationServices
        Friend Shared Function GetFormatoCodigoPostal() As String
            Return "00000"
        End Function
        Friend Shared Function GetNombreApp() As String
            Return Application.ProductName
        End Function
    End Class
End Namespace
