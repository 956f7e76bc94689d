' A Windows Forms catalog screen that shows an account's transactions as a tree for a chosen date
' range, built on the shared CatalogForm template. The constructor sizes the form and tints the
' search icon. Load reads the working user's permissions and the registry default for the sales
' agent, then puts the form in the Ninguna state. Shown and the Enter key on the final date start
' the background worker with an operation code. ActualizarEstadoFormulario turns controls on or
' off for each FormularioAcción (Ninguna, Explorador, Edición), and closing steps back through
' those states before the window really closes.
Imports System.Windows.Forms.Form

Imports System.ServiceModel
Imports System.Web.Script.Serialization
Imports System.IO
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.Cooperativas
Partial Public Class Transacciones
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' Declared WithEvents so Handles clauses in the partial class can bind to its events.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Cooperativas.Pescadores.Registro

    Private WithEvents objConfiguraciónCooperativas As Database.Módulos.Cooperativas.Configuración.Parámetros.Registro
    Private WithEvents objImpuestos As Database.Módulos.Generales.Impuestos.Colección

#Region " Variables "

    ''' <summary>
    ''' A Double despite its "int" prefix, starting at zero.
    ''' </summary>
    Private intCantidadBase As Double = 0
    ''' <summary>
    ''' Placeholder colour read from txtEstadoCuenta's style. It is Nothing when the style has none,
    ''' and then the constructor leaves the search icon untinted.
    ''' </summary>
    Private objColorPlaceHolder As Object = Nothing
    ''' <summary>
    ''' Set in Cargar: True only when the special actions list lacks AgregarAbono. _AgregarRetiro
    ''' follows the same rule with AgregarRetiro.
    ''' </summary>
    Private _AgregarAbono As Boolean
    Private _AgregarRetiro As Boolean
    ''' <summary>
    ''' Default sales agent read from the Windows registry in Cargar. An empty string means none,
    ''' and then the agent tool stays disabled in Edición.
    ''' </summary>
    Private AgenteVendedorPredeterminado As String = String.Empty

#End Region

#Region " Funciones "

    ''' <summary>
    ''' InitializeComponent creates the designer controls, so it must run before any line below
    ''' touches them.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent() : UneControles()

        ' Inicializar los catálogos del formulario
        Me.InicializaControles()

        '-----------------------------------------------------'
        ' TAMANO DEL FORMULARIO                               '
        '-----------------------------------------------------'
        Dim intWidth As Integer = Me.Width
        ' Height is 95% of the working area of the screen that holds the form, and the Double
        ' product is narrowed to Integer. For example, a 1040 px working area gives 988 px. Width
        ' keeps its designed value.
        Dim intHeight As Integer = Screen.FromControl(Me).WorkingArea.Height * 0.95
        Me.Size = New Drawing.Size(intWidth, intHeight)
        Me.StartPosition = FormStartPosition.CenterScreen

        ' Stretches the tree to end 10 px above the search box. For example, a tree top of 40 and
        ' a box top of 600 give a height of 550.
        treeConceptosRecepción.Height = txt_Buscar.Top - treeConceptosRecepción.Top - 10

        ' Shrinks the search button image to 12×12 before any tinting is applied.
        txtEstadoCuenta.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)

        objColorPlaceHolder = Me.GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(Me.txtEstadoCuenta), Constantes.AtributoPlaceHolder)
        If objColorPlaceHolder IsNot Nothing Then
            ' Recolours the shrunken icon with the placeholder colour so it matches the text box
            ' style. This only runs when a colour was found.
            Me.txtEstadoCuenta.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(Me.txtEstadoCuenta.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), objColorPlaceHolder, True)
        End If
    End Sub

    Private Sub Cargar(sender As System.Object, e As System.EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor

        '-----------------------------------------------------'
        ' LÓGICA DE LOS PERMISOS DE USUARIO                   '
        '-----------------------------------------------------'
        Me.AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)

        ' Each flag is True only when the user's action parameters do NOT contain the matching
        ' constant, so a listed parameter withholds that action.
        Me.CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        Me.CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ' The toolbar buttons mirror the permission flags computed just above.
        Me.ctrToolItemNew.Enabled = Me.CanAddNew
        Me.ctrToolItemEdit.Enabled = Me.CanEdit
        Me.ctrToolItemDelete.Enabled = Me.CanDelete

        '-----------------------------------------------------'
        ' CONTROLES A BLOQUEAR AL CARGAR LOS CATÁLOGOS        '
        '-----------------------------------------------------'
        Me.ControlesABloquear.Add(Me.ctrToolBar)
        ' These controls are locked by BloquearControles(True) in Mostrando while the worker loads
        ' data.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.cmbEmpresa)

        Me._AgregarAbono = Not Me.AccionesEspeciales.Contains(Atributos.AgregarAbono)
        Me._AgregarRetiro = Not Me.AccionesEspeciales.Contains(Atributos.AgregarRetiro)

        ' The default range runs from 1 January of the current year up to the present moment.
        ctrFechaInicial.Value = DateSerial(Now.Year, 1, 1)
        ctrFechaFinal.Value = Now

        'Cargar Agente Vendedor Predeterminado
        Me.AgenteVendedorPredeterminado = ZenriTor.Core.Funciones.Registro.Windows.Leer(Core.Aplicación.RegistroWindows.Path & Atributos.DirectorioConfiguraciónCorporativoEmpresas & VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, Constantes.ClaveAgenteVendedor, String.Empty)

        '-----------------------------------------------------'
        ' ACCION ESPECIAL AL CARGAR LOS CATÁLOGOS             '
        ' -- Alimentación inicial
        '-----------------------------------------------------'
        Me.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.CargandoInformación
        ' Entering Ninguna disables and clears every input before any data arrives.
        Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Ninguna
        Me.ActualizarEstadoFormulario()

        ' Shows and repaints the form in its empty, disabled state before Shown starts the
        ' background load.
        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub Mostrando(sender As System.Object, e As System.EventArgs) Handles Me.Shown
        ' Locks controls and shows progress and a message, then refreshes so they are visible
        ' before the worker begins.
        Me.BloquearControles(True)
        Me.ChangeProgresoControl(True, True)
        Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()

        ' The argument tells the worker which operation to run. The IsBusy check avoids the
        ' InvalidOperationException that RunWorkerAsync throws while a run is active, so the
        ' request is simply dropped if the worker is busy.
        Dim objArgumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}
        If Not Me.ctrBackgroundWorker.IsBusy Then
            Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
        End If
    End Sub

    ''' <summary>
    ''' A form-level KeyPress only sees keys typed into child controls when KeyPreview is on.
    ''' Setting Handled stops the default Enter processing.
    ''' </summary>
    Private Sub PresionandoTecla(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True

            ' Select Case True runs the first branch whose control is active. Enter in
            ' txtEstadoCuenta does nothing here beyond being swallowed.
            Select Case True
                Case Me.txtEstadoCuenta Is Me.ActiveControl

                Case Me.txtNombre Is Me.ActiveControl
                    Me.ProcessTabKey(True)

                Case Me.ctrSaldoInicial Is Me.ActiveControl
                    Me.ProcessTabKey(True)

                Case Me.ctrFechaInicial Is Me.ActiveControl
                    Me.ProcessTabKey(True)

                Case Me.ctrFechaFinal Is Me.ActiveControl
                    ' The tree is cleared before the reload request, so if the worker is busy the
                    ' tree stays empty until Enter is pressed again.
                    Me.treeConceptosRecepción.Nodes.Clear()

                    Dim objArgumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.OtrosUsos1}
                    If Not Me.ctrBackgroundWorker.IsBusy Then
                        Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                    End If

                Case Me.treeConceptosRecepción Is Me.ActiveControl
                    If Me.treeConceptosRecepción.SelectedNode IsNot Nothing Then
                        ' Enter toggles the selected node between expanded and collapsed.
                        Me.treeConceptosRecepción.SelectedNode.Expanded = Not Me.treeConceptosRecepción.SelectedNode.Expanded
                    End If

                Case Me.ctrSaldoPeriodo Is Me.ActiveControl
                    Me.ProcessTabKey(True)
            End Select
        End If
    End Sub

    Private Sub CerrandoVentana(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the worker runs, since it may still be updating the form.
        If Me.ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If

        ' Closing acts as a "back" step. In Edición with a filled tree, the form stays in Edición
        ' and ActualizarEstadoFormulario clears the tree. The next close moves to Explorador. A
        ' close in Explorador with focus on txtEstadoCuenta, or with DatabaseAcción at Ninguna,
        ' really closes.
        If Me.DatabaseAcción <> Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Ninguna Then
            If Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Edición AndAlso Me.treeConceptosRecepción.Nodes.Count > 0 Then
                Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Edición
                Me.ActualizarEstadoFormulario()
                Me.ctrFechaInicial.Focus()
                e.Cancel = True
            ElseIf Me.FormularioAcción <> Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Explorador OrElse Me.txtEstadoCuenta IsNot Me.ActiveControl Then
                ' Passing through Ninguna first clears the account, name and balance fields, which
                ' the Explorador branch does not clear.
                Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Ninguna
                Me.ActualizarEstadoFormulario()
                Me.FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Explorador
                Me.ActualizarEstadoFormulario()

                Me.txtEstadoCuenta.Focus()
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets which controls are usable for the current FormularioAcción. Ninguna disables everything
    ''' and blanks the fields. Explorador enables only the account box. Edición enables the dates,
    ''' period buttons, tree, agent combo and tools. Every branch clears the tree and resets
    ''' Modificado.
    ''' </summary>
    Private Sub ActualizarEstadoFormulario()
        Select Case Me.FormularioAcción
            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Ninguna
                Me.ToolBarNoItem(False, True, False, False, False, False, False)
                Me.txtEstadoCuenta.Enabled = False
                Me.txtNombre.Enabled = False
                Me.ctrSaldoInicial.Enabled = False
                Me.ctrSaldoPeriodo.Enabled = False
                Me.ctrFechaInicial.Enabled = False
                Me.ctrFechaFinal.Enabled = False
                Me.ctrDía.Enabled = False
                Me.ctrSemana.Enabled = False
                Me.ctrMes.Enabled = False
                Me.ctrAño.Enabled = False
                Me.treeConceptosRecepción.Enabled = False
                Me.txt_Buscar.Enabled = False
                Me.ctrExportarCCP.Enabled = False
                Me.cmbAgenteCliente.Enabled = False
                Me.ctrHerramientas.Enabled = False
                Me.ctrHerramientaImprimir.Enabled = False
                Me.ctrHerramientaImprimirCorteDiario.Enabled = False
                Me.ctrHerramientaAgenteVendedor.Enabled = False
                Me.txtEstadoCuenta.Text = String.Empty
                Me.txtNombre.Text = String.Empty
                Me.ctrSaldoInicial.Text = ""
                Me.ctrSaldoPeriodo.Text = ""
                Me.treeConceptosRecepción.Nodes.Clear()
                Me.ctrSaldoPeriodo_TextChanged(Me.txtEstadoCuenta, EventArgs.Empty)

                Me.Modificado = False

            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Explorador
                ' Search is offered only when CanSearch holds and DatabaseAcción is Posición or
                ' Mover.
                Me.ToolBarNoItem(False, True, Me.CanAddNew, Me.CanEdit, Me.CanDelete, Me.CanSearch AndAlso (Me.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Posición OrElse Me.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Mover), False)
                Me.txtEstadoCuenta.Enabled = True
                Me.txtNombre.Enabled = False
                Me.ctrSaldoInicial.Enabled = False
                Me.ctrSaldoPeriodo.Enabled = False
                Me.ctrFechaInicial.Enabled = False
                Me.ctrFechaFinal.Enabled = False
                Me.ctrDía.Enabled = False
                Me.ctrSemana.Enabled = False
                Me.ctrMes.Enabled = False
                Me.ctrAño.Enabled = False
                Me.treeConceptosRecepción.Enabled = False
                Me.txt_Buscar.Enabled = False
                Me.ctrExportarCCP.Enabled = False
                Me.cmbAgenteCliente.Enabled = False
                Me.ctrHerramientas.Enabled = False
                Me.ctrHerramientaImprimir.Enabled = False
                Me.ctrHerramientaImprimirCorteDiario.Enabled = False
                Me.ctrHerramientaAgenteVendedor.Enabled = False
                Me.treeConceptosRecepción.Nodes.Clear()
                Me.ctrSaldoPeriodo_TextChanged(Me.txtEstadoCuenta, EventArgs.Empty)

                Me.Modificado = False

            Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Edición
                Me.ToolBarNoItem(False, True, Me.CanAddNew, Me.CanEdit, Me.CanDelete, Me.CanSearch AndAlso (Me.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Posición OrElse Me.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Mover), False)
                Me.txtEstadoCuenta.Enabled = False
                Me.txtNombre.Enabled = False
                Me.ctrSaldoInicial.Enabled = False
                Me.ctrSaldoPeriodo.Enabled = False
                Me.ctrFechaInicial.Enabled = True
                Me.ctrFechaFinal.Enabled = True
                Me.ctrDía.Enabled = True
                Me.ctrSemana.Enabled = True
                Me.ctrMes.Enabled = True
                Me.ctrAño.Enabled = True
                Me.treeConceptosRecepción.Enabled = True
                Me.txt_Buscar.Enabled = False
                Me.ctrExportarCCP.Enabled = False
                Me.cmbAgenteCliente.Enabled = True
                Me.ctrHerramientas.Enabled = True
                ' Both print tools start disabled each time Edición is entered.
                Me.ctrHerramientaImprimir.Enabled = False
                Me.ctrHerramientaImprimirCorteDiario.Enabled = False
                ' The agent tool is available only when a default agent was read from the
                ' registry.
                Me.ctrHerramientaAgenteVendedor.Enabled = Me.AgenteVendedorPredeterminado <> String.Empty
                Me.treeConceptosRecepción.Nodes.Clear()
                Me.ctrSaldoPeriodo_TextChanged(Me.ctrFechaInicial, EventArgs.Empty)

                Me.Modificado = False

        End Select
    End Sub

    ''' <summary>
    ''' Runs on DatabaseActionChanged and swaps the account box button image. It shows the loading
    ''' image while Buscando and the search image for Posición or Mover, and leaves it unchanged for
    ''' other actions. Unlike the constructor, it calls ChangeColor even when the placeholder colour
    ''' is Nothing.
    ''' </summary>
    Private Sub CambiandoEstado() Handles MyBase.DatabaseActionChanged
        Select Case Me.DatabaseAcción
            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Buscando
                Dim ButtonCustomToolButtonLoad As DevComponents.Editors.InputButtonSettings = Me.txtEstadoCuenta.ButtonCustom
                ButtonCustomToolButtonLoad.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Loading, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), If(Me.objColorPlaceHolder Is Nothing, Nothing, Me.objColorPlaceHolder), True)

            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Posición
                Dim ButtonCustomToolButtonLoad As DevComponents.Editors.InputButtonSettings = Me.txtEstadoCuenta.ButtonCustom
                ButtonCustomToolButtonLoad.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), If(Me.objColorPlaceHolder Is Nothing, Nothing, Me.objColorPlaceHolder), True)

            Case Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Mover
                Dim ButtonCustomToolButtonLoad As DevComponents.Editors.InputButtonSettings = Me.txtEstadoCuenta.ButtonCustom
                ButtonCustomToolButtonLoad.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), If(Me.objColorPlaceHolder Is Nothing, Nothing, Me.objColorPlaceHolder), True)

        End Select
    End Sub

    ''' <summary>
    ''' Handles ToolBarItemActionChange with an empty body, so the event has no effect on this form.
    ''' </summary>
    Private Sub DeleteDoEvents(ByVal strNodeName As String) Handles MyBase.ToolBarItemActionChange


    End Sub

#End Region

End Class
End Namespace
