Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.DatabaseLayer
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal

Namespace Formularios.PuntoDeVenta
Public Class MostrarTotales


#Region "Propiedades"

    Public Property Referencias As Módulos.Aplicaciones.Referencias = Nothing

#End Region

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        Call InicializaControles()

    End Sub

#Region "Propiedades de Identificación del formulario"

#End Region

#Region "Procedimientos ejecutados al presentar el formulario"

    ''' <summary>
    ''' Controla el proceso de presentación del diálogo, ejecutando por primera
    ''' ocasión las acciones correspondientes para que este sea funcional.
    ''' </summary>
    ''' <param name="sender">Referencia al objeto que origina el evento.</param>
    ''' <param name="e">Objeto EventArgs.</param>
    Private Sub MainForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The wait cursor stays on until the end of MainForm_Shown.
        Me.Cursor = Cursors.WaitCursor

        Me.AccionesEspeciales = UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' Each right is granted only when the user's action list for ClaveAutorizada lacks the
        ' matching parameter.
        Me.CanAddNew = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
        Me.CanEdit = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
        Me.CanDelete = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)
        Me.ctrToolItemNew.Enabled = CanAddNew
        Me.ctrToolItemEdit.Enabled = CanEdit
        Me.ctrToolItemDelete.Enabled = CanDelete

        'Se agregan los controles que serán bloqueados
        'durante los procesos en segundo plano
        Me.ControlesABloquear.Add(Me.ctrToolBar)
        ' These are the controls that BloquearControles locks in MainForm_Shown.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        DatabaseAcción = DatabaseAcciónEnum.Consultar
        FormularioAcción = FormularioAcciónEnum.Editar

        ' The form is shown and painted before Shown runs, so the loading notice appears on a
        ' visible window.
        Me.Show()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' Controla el proceso de presentación del diálogo, ejecutando por primera
    ''' ocasión las acciones correspondientes para que este sea funcional.
    ''' </summary>
    ''' <param name="sender">Referencia al objeto que origina el evento.</param>
    ''' <param name="e">Objeto EventArgs.</param>
    Private Sub MainForm_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        ' Locking and unlocking are paired. Any loading work belongs between them, so that the
        ' listed controls stay blocked while it runs.
        Call BloquearControles(True)
        Call ChangeProgresoControl(True, True)
        Call ChangeNotificación(Módulos.Constantes.MensajeCargandoInformación)
        Call Me.Refresh()

        Modificado = False

        Call ChangeProgresoControl(False, True)
        Call DesbloquearControles(True)
        Call ChangeNotificación(My.Resources.Constantes.MensajeListo)

        Me.Cursor = Cursors.Default

    End Sub

    ''' <summary>
    ''' Marca como manejada la tecla [Enter] presionada en el formulario.
    ''' </summary>
    ''' <param name="sender">Referencia al objeto que origina el evento.</param>
    ''' <param name="e">Objeto EventArgs.</param>
    Private Sub MainForm_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        ' Keys.Return is 13, so this matches the carriage return character that Enter produces.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then

            e.Handled = True

        End If

    End Sub

#End Region

#Region "Procedimientos ejecutados al salir"

    Private Sub FormularioCerrando(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub


#End Region

#Region "Procedimientos ejecutados en tiempo de ejecución"

    Private Sub CheckCommon() Handles MyBase.DatabaseActionChanged

        Select Case DatabaseAcción

            Case DatabaseAcciónEnum.Insertar
            Case DatabaseAcciónEnum.Modificar
            Case DatabaseAcciónEnum.Eliminar
        End Select

    End Sub

#End Region

#Region "Procedimientos ejecutados al cambiar los valores de los controles"

#End Region

#Region "Inicialización de los componentes del formulario"

#End Region

#Region "Funcionalidad de acceso general para ejecutar tareas en segundo plano"

#End Region

#Region "Funcionalidad de acceso a la barra de herramientas"

    Private Sub ctrToolBar_ActionChange(ByVal acción As String) Handles MyBase.ToolBarItemActionChange

    End Sub

#End Region

#Region "Funcionalidad de otros botones especiales por código"

#End Region

#Region "Funcionalidad para el manejo de acciones en la información"

    ''' <summary>
    ''' Every argument defaults to True. An item that is hidden always ends disabled, whatever is
    ''' passed. With the designer settings, New, Edit, Delete, Search and Print are all hidden.
    ''' </summary>
    Private Sub ProcessToolBarButtons(Optional ByVal guardar As Boolean = True, Optional ByVal salir As Boolean = True, Optional ByVal agregar As Boolean = True, Optional ByVal editar As Boolean = True, Optional ByVal eliminar As Boolean = True, Optional ByVal buscar As Boolean = True, Optional ByVal imprimir As Boolean = True)

        ctrToolItemSave.Enabled = guardar
        ctrToolItemClose.Enabled = salir

        ' The "Listo" button follows the Close item, so passing salir = False also disables the
        ' only way to close the dialog.
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled

        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, agregar)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, eliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, imprimir)

    End Sub

#End Region

#Region "Funcionalidad para el manejo del menú contextual"

#End Region

#Region "Funcionalidad para el manejo de los controles del diálogo"

    Private Sub CommonButonClick(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCancelar.Click

        ' The sender is read late-bound, so it must expose an Enabled property. Clicks from a
        ' disabled sender are ignored.
        If Not sender.enabled Then Exit Sub

        ' INICIA PROCESAMIENTO
        Select Case True

            Case sender Is ctrCancelar
                ' When the dialog is shown modally, this closes it and returns Cancel to the
                ' caller.
                Me.DialogResult = DialogResult.Cancel

        End Select

    End Sub

#End Region

End Class
End Namespace
