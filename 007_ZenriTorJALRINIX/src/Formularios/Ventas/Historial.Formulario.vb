' Shows a customer's history in a catalog-style form that only runs queries. The constructor sizes
' the panels and tints the button icons. Load reads the working user's permissions and fills the
' type filter. Shown queries the rows for objRegistro's code and switches the form to navigating.
' Enter moves focus field by field and, on the final date, starts the background load. Closing is
' refused while that load runs, and from most controls the first close only returns focus to the
' type filter.
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Formularios.Ventas
Partial Public Class Historial
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Variables privadas"
    ''' <summary>
    ''' Set in Form_Shown to the Cargo value of each returned row in turn, so only the last row's
    ''' value remains; it stays 0 when no table comes back.
    ''' </summary>
    Private dblSaldo As Double = 0
    ''' <summary>
    ''' Fore color taken from the style of ctrCvePertenencia; when it is Nothing, both button icons
    ''' keep their own colors.
    ''' </summary>
    Private varColor As Object = Nothing

#End Region
#Region "Propiedades públicas"
    ''' <summary>
    ''' Customer whose Código filters the query in Form_Shown, so it must be assigned before the
    ''' form is shown, or reading Código from Nothing throws.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Ventas.Clientes.Registro

#End Region
#Region "Constructor"
    ''' <summary>
    ''' Inicializa todos los componentes y objetos de la clase pero no realiza ninguna acción dentro del formulario
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        MyBase.New()

        InitializeComponent() : UneControles()
        ' Runs after InitializeComponent and UneControles, so the base initialization sees the
        ' controls they create.
        MyBase.InicializaControles()
        ' The height is 95% of the working area of the screen holding the form, e.g. 1040 px
        ' gives 988 px.
        Me.Size = New System.Drawing.Size(Me.Width, (Screen.FromControl(Me).WorkingArea.Height * 0.95))
        Me.StartPosition = Windows.Forms.FormStartPosition.CenterScreen
        ' The tree fills the space from its top down to the list view's height, leaving room for
        ' the balance box plus 30 px; e.g. list 600, top 100, balance 40 gives 430.
        Me.ctrTreeView.Height = (Me.ctrListView.Height - Me.ctrTreeView.Top - ctrSaldo.Height) - 30
        ' Stretches the movements tree down to 10 px above ctrExpandir.
        Me.ctrMovimientos.Height = (Me.ctrExpandir.Top - Me.ctrMovimientos.Top) - 10
        ' Icons are shrunk to 12x12 so they fit the small buttons inside the text boxes.
        CType(Me.ctrCvePertenencia, DevComponents.DotNetBar.Controls.TextBoxX).ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.IMG_Find_16X16, 12, 12)
        Me.ctrTrabajador.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.AUI_Tree_Organización, 12, 12)
        varColor = MyBase.GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(CType(Me.ctrCvePertenencia, DevComponents.DotNetBar.Controls.TextBoxX)), ZenriTor.Core.Database.Definiciones.Estilos.ForeColor.ToString)
        If varColor IsNot Nothing Then
            ' With a style color present, both icons are recolored with it so they match the text
            ' box styling.
            CType(Me.ctrCvePertenencia, DevComponents.DotNetBar.Controls.TextBoxX).ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(CType(Me.ctrCvePertenencia, DevComponents.DotNetBar.Controls.TextBoxX).ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), varColor, True)
            Me.ctrTrabajador.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(Me.ctrTrabajador.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), varColor, True)
        End If

    End Sub

#End Region
#Region "Subrutinas ó Funciones ó Propiedades"

    ''' <summary>
    ''' Carga todos los elementos necesarios que requiere el sistema segun las necesidades de la clase y de acuerdo a los permisos asignados. También en esta subrutina se deben definir las relaciones entre controles secundarios y sus datos primarios entre otras cosas
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Form_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        MyBase.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(MyBase.ClaveAutorizada)
        ' A permission is granted when its parameter is absent from the action list; a listed
        ' parameter turns the action off.
        MyBase.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(MyBase.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        MyBase.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(MyBase.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        MyBase.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(MyBase.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)
        ' The toolbar buttons mirror the three permission flags.
        Me.ctrToolItemNew.Enabled = MyBase.CanAddNew
        Me.ctrToolItemEdit.Enabled = MyBase.CanEdit
        Me.ctrToolItemDelete.Enabled = MyBase.CanDelete
        ' Registers the panels the base class locks and unlocks around long operations, such as
        ' the query in Form_Shown.
        MyBase.ControlesABloquear.Add(Me.ctrToolBar)
        MyBase.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        MyBase.ControlesABloquear.Add(Me.ctrPanelFiltros)

        Me.ctrTipo.Items.Add(Database.Global_Textos.txtTodos)
        Me.ctrTipo.Items.Add(Database.Global_Textos.txtPendientesInitCaps)
        ' Index 0 means all records and index 1 only pending ones; the filter starts on all.
        Me.ctrTipo.SelectedIndex = 0

        ' Query-only mode means the early exit in Form_Closing for Ninguna is not taken after
        ' Load.
        MyBase.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.SólamenteConsultas

        MyBase.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Ninguna
        DesbloquearOperaciones()
        Me.Show()
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Carga la información que contendrán los controles dentro de la colección y que será seleccionada por el usuario para buscar
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Form_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        Dim clsHistorial As Database.Módulos.Ventas.Clientes.Colección
        Dim tblDatos As DataTable
        Dim rowDatos As Object

        ' Controls are locked and progress shown before the synchronous query, and the refresh
        ' paints the loading message before the UI thread blocks.
        MyBase.BloquearControles(True)
        MyBase.ChangeProgresoControl(True, True)
        MyBase.ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()

        clsHistorial = New Database.Módulos.Ventas.Clientes.Colección
        ' Backslashes and single quotes in the code are doubled before it is placed between the
        ' two WHERE fragments; e.g. O'B\1 becomes O''B\\1.
        tblDatos = clsHistorial.FillRecordsForFindRecord(New Core.Database.Parámetros With {.Where = Database.Global_Textos.txtWherePertenencia1 & Strings.Replace(Strings.Replace(CStr(objRegistro.Código), "\", "\\"), "'", "''") & Database.Global_Textos.txtWherePertenencia2}, True)

        ' A Nothing table skips the loop, leaving dblSaldo at its current value.
        If tblDatos IsNot Nothing Then
            For Each rowDatos In tblDatos.Rows
                dblSaldo = rowDatos(Database.Tablas.trnVTAS.Cargo.ToString)
            Next
        End If
        tblDatos = Nothing

        ' The form passes through the loading state and then the navigating state, with
        ' DesbloquearOperaciones applied after each.
        MyBase.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.CargandoInformación
        DesbloquearOperaciones()
        MyBase.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Navegando

        DesbloquearOperaciones()
        MyBase.Modificado = False
        MyBase.ChangeProgresoControl(False, True)
        MyBase.DesbloquearControles(True)
        MyBase.ChangeNotificación(Constantes.MensajeListo)
        Me.Cursor = Cursors.Default
        ' The date range defaults to January 1 of the current year through now.
        Me.ctrFechaInicial.Value = DateSerial(Now.Year, 1, 1)
        Me.ctrFechaFinal.Value = Now
        Me.ctrTipo.Focus()
    End Sub

    ''' <summary>
    ''' Determina operaciones específicas para ciertas teclas al predionarlas dentro de los controles de la clase y de la colección (Keys.Enter, Keys.Delete, etc.)
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Form_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter (character 13) is marked handled so the focused control does not act on it again.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True

            Select Case True
                ' Enter in the customer key box does nothing, so focus stays there.
                Case Me.ActiveControl Is Me.ctrCvePertenencia
                Case Me.ActiveControl Is Me.ctrGrupo
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrRazónSocial
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrDomicilio
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrTelefonos
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrRFC
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrTrabajador
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrDescripciónPuesto
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrLímiteCrédito
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrPlazoCrédito
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrCalificación
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrDescuento
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrCorreoElectrónico.MaskedTextBox
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrCorreoElectrónicoGrupo.MaskedTextBox
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrTreeView
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrSaldo
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrTodasLasSucursales
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrTipo
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrFechaInicial
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is Me.ctrFechaFinal
                    ' Enter on the final date clears the tree and starts the background load. If
                    ' the worker is already busy, the request is dropped even though the tree was
                    ' cleared.
                    Me.ctrMovimientos.Nodes.Clear()
                    Dim objArgumentos As New Clases.BackgroundWorker.Argumentos
                    objArgumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    If Me.backWorker.IsBusy = False Then Me.backWorker.RunWorkerAsync(objArgumentos)
                Case Me.ActiveControl Is Me.ctrMovimientos
                    ' Enter on the movements tree toggles the selected node open or closed.
                    If Me.ctrMovimientos.SelectedNode Is Nothing = False Then Me.ctrMovimientos.SelectedNode.Expanded = Not Me.ctrMovimientos.SelectedNode.Expanded
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Evento que se dispara cuando el formulario se está cerrando
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Form_Closing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is refused while the background load runs, so it can finish before the form
        ' goes.
        If Me.backWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If

        If MyBase.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Ninguna Then
            Exit Sub
        End If

        ' The prompt appears only for unsaved changes outside navigation, and any answer other
        ' than Yes keeps the form open.
        If MyBase.Modificado AndAlso MyBase.FormularioAcción <> Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Navegando Then
            If Mensajes.ShowNotSaveMessage(Me, Database.Global_Textos.txtMensajeActualizarCambiosCliente, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, Database.Global_Textos.txtEncabezadoGuardarInformación, True, Nothing, 0).Resultado <> Windows.Forms.DialogResult.Yes Then
                e.Cancel = True
                Exit Sub
            End If
        End If

        ' The form closes only when it is navigating with focus on ctrTipo. Otherwise it resets to
        ' navigating, focuses ctrTipo and cancels, so a second close attempt then succeeds.
        If MyBase.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Navegando AndAlso Me.ActiveControl Is Me.ctrTipo Then

        Else
            MyBase.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.CargandoInformación

            DesbloquearOperaciones()

            MyBase.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Navegando
            DesbloquearOperaciones()
            Me.ctrTipo.Focus()
            e.Cancel = True
        End If

    End Sub
#Region "Generadas en el diseñador"


#End Region


#End Region

End Class

End Namespace
