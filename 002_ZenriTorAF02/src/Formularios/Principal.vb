' Main window of the application. The constructor applies the branding images. During Load, a
' four-task splash dialog runs first. Only after that does Load fill the period, declaration type
' and amount controls with defaults and set up a six-column capture grid. If there is no license
' or its serial number is empty after the splash, Load shuts the application down instead of
' filling the form. ActualizaEmpresaDeTrabajo shows the current license in the title and status
' bars, KeyPress turns Enter into field-to-field navigation, and every close goes through the
' shared exit routine.
Imports DevComponents.AdvTree
Imports ZenriTor.Core.Forms.VariablesGlobales
Imports ZenriTor.Core.Funciones
Imports ZenriTor.AF02.Módulos
Imports DevComponents.DotNetBar

Namespace Formularios
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Principal
    Inherits Core.Forms.Templates.ApplicationForm

    ''' <summary>
    ''' Public field that Load configures and shows modally; this form handles its task events.
    ''' </summary>
    Public SplashScreen As New Core.Forms.Templates.SplashScreen

    Private _DirectorioInicial = Environment.SpecialFolder.Desktop
    Private _DirectorioActual As String = ""
    Private _InicioPeriodo As Date
    Private _FinalPeriodo As Date
    Private _ExistenErrores As Boolean = False
    Private _ConceptosExentos As New List(Of ConceptoExentoStruct)

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()

        ' Imagen corporativa de la aplicación
        Core.Forms.ImagenCorporativa.DesktopIcon = My.Resources.ZenriTor
        Core.Forms.ImagenCorporativa.DesktopImage16 = My.Resources.ZenriTorAF02_16
        Core.Forms.ImagenCorporativa.DesktopImage32 = My.Resources.ZenriTorAF02_32

        ' Called after InitializeComponent, so the designer-created controls exist when the base
        ' class initializes its controls.
        MyBase.InicializaControles()

        ' This shared setting turns off the Windows Forms cross-thread check for the whole
        ' process, so controls can be touched from other threads without an exception.
        Control.CheckForIllegalCrossThreadCalls = False

        ' Combining the flags with Or draws only the top and bottom borders of the work area.
        Me.ctrPanelWorkArea.Style.BorderSide = eBorderSide.Top Or eBorderSide.Bottom
    End Sub

#Region "Private Functions"
    ''' <summary>
    ''' Refreshes the title and serial number from EstructuraGlobal.Licencia, then recalculates both
    ''' bars so they lay out with the new text.
    ''' </summary>
    Public Sub ActualizaEmpresaDeTrabajo()
        Dim Concepto As String = ""

        Concepto = "[EMPRESA]"
        ' In Visual Basic a Nothing string compares equal to "", so a license with no company name
        ' also shows [NO CONECTADA]. OrElse skips reading Empresa when the license itself is
        ' Nothing.
        If EstructuraGlobal.Licencia Is Nothing OrElse EstructuraGlobal.Licencia.Empresa = "" Then
            ctrInformationItemTítulo.Text = Concepto.Replace("[EMPRESA]", "[NO CONECTADA]")
        Else
            ctrInformationItemTítulo.Text = Concepto.Replace("[EMPRESA]", If(EstructuraGlobal.Licencia.Empresa, ""))
        End If

        Concepto = " No. de serie: [NUMERO DE SERIE]"
        ' Without a license, the status text is left unchanged, but the area is still made visible
        ' below.
        If EstructuraGlobal.Licencia IsNot Nothing Then
            ctrStatusBarArea1.Text = Concepto.Replace("[NUMERO DE SERIE]", If(EstructuraGlobal.Licencia.NúmeroDeSerie, ""))
        End If
        ctrStatusBarArea1.Visible = True

        Me.ctrInformationBar.RecalcLayout()
        ctrStatusBar.RecalcLayout()
    End Sub

    Private Sub Me_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '' Asigna imagen del splashscreen
        SplashScreen.BackgroundImage = My.Resources.SplashScreen
        SplashScreen.Size = My.Resources.SplashScreen.Size
        '' Inicializamos el total de tareas del splashscreen
        SplashScreen.TotalTareas = 4 ' el numero indica el total de tareas
        '' Asigna color de progreço
        SplashScreen.ColorProgreso = Color.FromArgb(100, 100, 100)

        ''Asigna los eventos del Splash
        AddHandler SplashScreen.TareaIniciada, AddressOf SplashScreen_TareaIniciada
        ' The handlers are attached before ShowDialog because that call blocks until the splash
        ' closes, and the task events are raised while it is open.
        AddHandler SplashScreen.TareaFinalizada, AddressOf SplashScreen_TareaFinalizada
        AddHandler SplashScreen.EjecutaTarea, AddressOf SplashScreen_EjecutaTarea

        ''Muestra el splash
        SplashScreen.ShowDialog()

        ' These three containers are added to ControlesABloquear only once the splash has closed.
        ControlesABloquear.Add(ctrInformationBar)
        ControlesABloquear.Add(ctrToolBar)
        ControlesABloquear.Add(ctrPanelWorkArea)

        ' The license is read from EstructuraGlobal after the splash. If it is missing or has no
        ' serial number, the application exits and Load stops before any control is filled.
        ' Me.Close then raises FormClosing as well.
        If EstructuraGlobal.Licencia Is Nothing OrElse EstructuraGlobal.Licencia.NúmeroDeSerie = "" Then
            ExitApplication()
            Me.Close()
            Exit Sub
        End If

        ' Rellenamos los controles en la pantalla
        ctrRFC.Text = EstructuraGlobal.Licencia.RFC
        ctrNombre.Text = EstructuraGlobal.Licencia.Empresa

        ctrPeriodiocidad.Items.AddRange(New String() {"Mensual", "Bimestral", "Trimestral"})
        ctrPeriodiocidad.SelectedIndex = 0

        ' Defaults to one month before today; for example, a date in March gives a February value.
        ctrPeriodo.Value = Now.AddMonths(-1)

        ctrTipo.Items.AddRange(New String() {"Normal", "Complementaria", "Corrección fiscal", "Dictamen", "Fiscalización"})
        ctrTipo.SelectedIndex = 0

        ' The proposed filing date is always day 17 of the current month and year, whatever
        ' today's day is.
        ctrPresentación.Value = DateSerial(Now.Year, Now.Month, 17)

        ctrComplementaria.Value = 0
        ctrFolioAnterior.Text = ""
        ctrFechaAnterior.Value = Now

        ctrEmpleados.Value = 0
        ctrPercepciones.Value = 0
        ctrExentas.Value = 0
        ctrGravadas.Value = 0

        ctrPercepcionesPropios.Value = 0
        ctrExentasPropios.Value = 0
        ctrGravadasPropios.Value = 0

        ctrPercepcionesPS.Value = 0
        ctrExentasPS.Value = 0
        ctrGravadasPS.Value = 0

        ' The six columns are defined in this order, and the index-based widths below depend on
        ' it: 0 is RFC, 1 is Nombre, 2 to 4 are amounts shown as N2, and 5 is Tipo.
        Dim ColumnasCaptureGrid As New List(Of Core.Forms.Controles.CaptureGrid.Columna)
        ColumnasCaptureGrid.Add(New Core.Forms.Controles.CaptureGrid.Columna With {.Texto = "RFC", .Alineación = Core.Forms.Controles.CaptureGrid.Columna.AlineaciónColumnaEnum.Izquierda, .Formato = ""})
        ColumnasCaptureGrid.Add(New Core.Forms.Controles.CaptureGrid.Columna With {.Texto = "Nombre", .Alineación = Core.Forms.Controles.CaptureGrid.Columna.AlineaciónColumnaEnum.Izquierda, .Formato = ""})
        ColumnasCaptureGrid.Add(New Core.Forms.Controles.CaptureGrid.Columna With {.Texto = "Percepciones", .Alineación = Core.Forms.Controles.CaptureGrid.Columna.AlineaciónColumnaEnum.Derecha, .Formato = "N2"})
        ColumnasCaptureGrid.Add(New Core.Forms.Controles.CaptureGrid.Columna With {.Texto = "Exentas", .Alineación = Core.Forms.Controles.CaptureGrid.Columna.AlineaciónColumnaEnum.Derecha, .Formato = "N2"})
        ColumnasCaptureGrid.Add(New Core.Forms.Controles.CaptureGrid.Columna With {.Texto = "Gravadas", .Alineación = Core.Forms.Controles.CaptureGrid.Columna.AlineaciónColumnaEnum.Derecha, .Formato = "N2"})
        ColumnasCaptureGrid.Add(New Core.Forms.Controles.CaptureGrid.Columna With {.Texto = "Tipo"})
        ctrCaptureGrid.InicializaColumnas(ColumnasCaptureGrid)
        ctrCaptureGrid.Columns.Item(0).Width.Absolute = 140
        ctrCaptureGrid.Columns.Item(2).Width.Absolute = 140
        ctrCaptureGrid.Columns.Item(3).Width.Absolute = 140
        ctrCaptureGrid.Columns.Item(4).Width.Absolute = 140
        ctrCaptureGrid.Columns.Item(5).Width.Absolute = 160

        ' Nombre is the only column without a fixed width, so it takes the remaining space.
        ctrCaptureGrid.Columns.Item(1).StretchToFill = True

        ctrCaptureGrid.ExpandWidth = 24
    End Sub

    ''' <summary>
    ''' Runs after the first display, so the status bar is laid out again with the form at its shown
    ''' size.
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        ctrStatusBar.RecalcLayout()
        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub Me_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Character 13 is Enter. Setting Handled stops the key from reaching the focused control,
        ' and each case below decides where focus goes instead.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True ' Detiene la propagación del evento
            ' Select Case True runs only the first case whose condition is True, so the order of
            ' the checks matters.
            Select Case True
                Case Me.ActiveControl Is ctrCUC : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrPeriodiocidad : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrPeriodo : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTipo : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrPresentación : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrComplementaria : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrFolioAnterior : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrFechaAnterior : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrCaptureGrid
                    If ctrCaptureGrid.SelectedNode IsNot Nothing Then
                        ' Index 5 is the Tipo column defined in Load, so Enter on a selected row
                        ' moves into that row's hosted editor.
                        ctrCaptureGrid.SelectedNode.Cells(5).HostedControl.Focus()
                    Else
                        Me.ProcessTabKey(True)
                    End If
                ' When focus is inside a control hosted by the grid, Enter returns it to the grid,
                ' so repeated Enter alternates between the row and its editor.
                Case Me.ActiveControl.Parent Is ctrCaptureGrid : ctrCaptureGrid.Focus()
            End Select
        End If
    End Sub

    Private Sub Me_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
        End Select
    End Sub

    Private Sub Me_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Every close reason falls into Case Else, so closes by the user, the system or code all
        ' show the wait cursor and notification before ExitApplication.
        Select Case e.CloseReason
            Case Else
                Me.Cursor = Cursors.WaitCursor
                Me.ChangeNotificación("Cerrando aplicación...")
                ' Pauses with the notification on screen before the exit routine runs.
                ZenriTor.Core.Funciones.Varias.Esperar(200)
                ExitApplication()
        End Select
    End Sub

    ''' <summary>
    ''' Sets the splash progress label through the ByRef argument when a task starts. With
    ''' TotalTareas set to 4, tasks 1 to 3 get their own text, and task 4, like any other number,
    ''' falls to Case Else.
    ''' </summary>
    Private Sub SplashScreen_TareaIniciada(ByVal Tarea As Integer, ByRef EtiquetaProgreso As String)
        Select Case True
            Case Tarea = 1
                EtiquetaProgreso = "Inicializando el sistema..."
            Case Tarea = 2
                EtiquetaProgreso = "Verificando la estructura de los directorios..."
            Case Tarea = 3
                EtiquetaProgreso = "Verificando licencia de uso..."
            Case Else
                EtiquetaProgreso = "Abriendo el sistema..."
        End Select

    End Sub

    Private Sub SplashScreen_TareaFinalizada(ByVal Tarea As Integer, ByRef EtiquetaProgreso As String)
        ' Cualquier proceso posterior a la finalización de la tarea
    End Sub

#End Region

End Class
End Namespace
