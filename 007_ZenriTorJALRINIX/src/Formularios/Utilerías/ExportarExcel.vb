' Runs an Excel export of the data passed in, shows its progress, and lets the user cancel with
' Escape. Load resets the progress bar and paints the form, then Shown creates the exporter and
' starts the export. The exporter's progress events update the bar and pass back any cancel
' request, and its completion event sets the OK result.
Imports ZenriTor.Core.Forms.Controles
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Office

Namespace Formularios.Utilerías
Public Class ExportarExcel
#Region " Constructor "
    Public Sub New()
        ' Solicitado por el diseñador de Windows Forms.
        InitializeComponent()
        ' Inicializar los controles personalizados
        InicializaControles()
    End Sub
#End Region
#Region " Propiedades de Diseño"
    ''' <summary>
    ''' Set by the caller before the form is shown, because Shown reads both fields to start the
    ''' export.
    ''' </summary>
    Public TipoExportación As Excel.TipoExportaciónEnum
    Public Datos As Object
#End Region
#Region " Campos Privados "
    Private WithEvents objExportadorExcel As Excel
    ''' <summary>
    ''' Set by the Escape key and read on each progress event.
    ''' </summary>
    Private mblnCancelar As Boolean = False
#End Region
#Region " Eventos del Formulario "
    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor

        With ctrExportandoProgress
            .Text = "0%"
            .Value = 0
        End With

        ' Showing and refreshing here lets the form appear before Shown starts the export.
        Me.Show()
        Me.Refresh()
    End Sub
    Private Sub Form_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown
        Me.Cursor = Cursors.WaitCursor

        objExportadorExcel = New Excel
        objExportadorExcel.Exportar(TipoExportación, DatosDeLaGrilla(Datos), str_Application, str_DLLMicrosoftOffice, True)
    End Sub
    Private Sub cancelar_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Convert.ToChar(System.Windows.Forms.Keys.Escape) Then
            e.Handled = True
            mblnCancelar = True
        End If
    End Sub
    Private Sub objExportadorExcel_ExportaciónFinalizada(ByVal sender As Object) Handles objExportadorExcel.ExportaciónFinalizada
        Me.Cursor = Cursors.Default
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
    Private Sub objExportadorExcel_ExportacionProgressChanged(ByVal sender As Object, _
                                                              ByVal Progreso As Integer, _
                                                              ByVal Alcance As Integer, _
                                                              ByRef Cancelar As Boolean) _
                                             Handles objExportadorExcel.ExportaciónProgressChanged
        ' The maximum changes before the value is set, so the value never exceeds it; for example,
        ' Alcance 200 allows Progreso 150.
        If ctrExportandoProgress.Maximum <> Alcance Then
            ctrExportandoProgress.Maximum = Alcance
        End If
        ctrExportandoProgress.Text = str_Procesando & _
                                     Format(Progreso, str_FormatoPorcentaje) & _
                                     str_De & _
                                     Format(Alcance, str_FormatoPorcentaje)
        ctrExportandoProgress.Value = Progreso

        If mblnCancelar Then
            ctrExportandoProgress.Text = str_Cancelando
            ' Cancelar is ByRef, so setting it here sends the cancel request back to the exporter.
            Cancelar = mblnCancelar
        End If

        If Progreso = Alcance Then
            ctrExportandoProgress.Text = str_YaEstado
        End If

        ' Lets the form repaint and handle the Escape key between progress events.
        Application.DoEvents()
    End Sub
#End Region
End Class
End Namespace
