' An about dialog that fills its labels with the full-format version and the license's company,
' serial number and validity date, keeps a wait cursor until it is on screen, and uses one button
' handler to start mail to sales or support or to close with Cancel.
Namespace Formularios.Especiales
Public Class AcercaDe
    Sub New()
        Me.InitializeComponent
    End Sub
#Region "Contr. principales"
    Private Sub Me_Load(sender As System.Object,
                        e As System.EventArgs
                                            ) Handles Me.Load
        ' The wait cursor stays until Me_Shown restores the default one.
        Me.Cursor = Cursors.WaitCursor
        Me.ctrVersión.Text = "Versión: " & Core.Aplicación.Versión.GetVersión(Core.Enumeraciones.VersiónFormatEnum.Full)
        Me.ctrEmpresa.Text = VariablesGlobales.EstructuraGlobal.Licencia.Empresa
        Me.ctrNúmeroDeSerie.Text = VariablesGlobales.EstructuraGlobal.Licencia.NúmeroDeSerie
        ' The validity date is written as a long date and upper-cased.
        Me.ctrVigencia.Text = FormatDateTime(VariablesGlobales.EstructuraGlobal.Licencia.Vigencia, DateFormat.LongDate).ToUpper
        Me.Show
        Me.Refresh
    End Sub
    Private Sub Me_Shown(sender As System.Object,
                         e As System.EventArgs
                                             ) Handles Me.Shown
        ' Shown fires after Load, so the cursor only returns to normal once the form is visible.
        Me.ChangeNotificación("Listo...", Nothing)
        Me.Cursor = Cursors.Default
    End Sub
#End Region
#Region "Botones"
    Private Sub ctrBotones_Click(sender As System.Object,
                                 e As System.EventArgs
                                                     ) Handles ctrCancelar.Click,
                                                               ctrCorreoSoporte.Click,
                                                               ctrCorreoVentas.Click
        ' Select Case True runs the branch whose control is the sender, so the mail buttons leave
        ' the dialog open and only Cancel sets DialogResult.
        Select Case True
            Case sender Is ctrCorreoVentas
                Core.Funciones.Internet.EMail.Enviar(Core.Aplicación.Contacto.EMailVentas)
            Case sender Is ctrCorreoSoporte
                Core.Funciones.Internet.EMail.Enviar(Core.Aplicación.Contacto.EMailSoporte)
            Case sender Is ctrCancelar
                Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        End Select
    End Sub
#End Region
End Class
End Namespace
