Imports ZenriTor.Core
Imports ZenriTor.Core.Funciones.Internet
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Formularios.Especiales
'''<summary>Este formulario se utiliza para desplegar la información 
'''de la licenciatura de ZenriTor.
'''</summary>
Public Class AcercaDe
    Inherits Core.Forms.Templates.BasicForm

#Region "Constructores públicos de la clase"
    'Esta llamada es exigida por el diseñador.
    Public Sub New()
        'La llamada a initializecomponents() es necesaria para el diseñador de Windows form
        InitializeComponent()
    End Sub
#End Region

#Region "Delegados de la clase"
    ''' <summary>
    ''' The wait cursor set here stays until AppearForm restores it on Shown.
    ''' </summary>
    Private Sub InitForm(sender As Object, e As EventArgs) _
    Handles Me.Load
        'Cambiamos el cursos del formulario de trabajo
        Me.Cursor = Cursors.WaitCursor
        'Migramos la información al elemento visual
        Me.ctrVersión.Text = My.Resources.Recursos.Regular_Version & Aplicación.Versión.GetVersión(Enumeraciones.VersiónFormatEnum.Normal)
        Me.ctrEmpresa.Text = EstructuraGlobal.EmpresaDeTrabajo.NombreFiscal
        Me.ctrNúmeroDeSerie.Text = EstructuraGlobal.Licencia.NúmeroDeSerie
        ' The long date follows the current culture, so this text varies with regional settings.
        Me.ctrVigencia.Text = FormatDateTime(EstructuraGlobal.Licencia.Vigencia, DateFormat.LongDate).ToUpper
        'Desplegamos la información del formulario
        Me.Show()
        ' Paints the filled-in values while Load is still running.
        Me.Refresh()
    End Sub
    Private Sub AppearForm(sender As Object, e As EventArgs) _
    Handles Me.Shown
        'Cambiamos el estado del formulario de trabajo
        MyBase.ChangeNotificación(My.Resources.Recursos.Regular_Listo, Nothing)
        'Cambiamos el cursor del formulario
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub UserAction(sender As Object, e As EventArgs) _
    Handles ctrCorreoVentas.Click, ctrCorreoSoporte.Click, ctrCancelar.Click
        ' Matches by reference on sender; only these three buttons reach this handler.
        Select Case True
            Case sender Is Me.ctrCorreoVentas
                Call EMail.Enviar(Core.Aplicación.Contacto.EMailVentas)
            Case sender Is Me.ctrCorreoSoporte
                Call EMail.Enviar(Core.Aplicación.Contacto.EMailSoporte)
            Case sender Is Me.ctrCancelar
                ' Under ShowDialog this closes the window; Enter and Escape also end here, since
                ' this button is both AcceptButton and CancelButton.
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End Select
    End Sub
#End Region

End Class
End Namespace
