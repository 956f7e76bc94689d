' Captures one long text for the caller in one of three modes: comments, lists of notice email
' addresses, or custom SQL. Load sets the caption, letter casing, Enter and Tab handling and extra
' controls from TipoCaptura and Parámetros. The caller fills the public fields before showing the
' dialog and reads objComentarios back after a Yes result. In comment and SQL modes the text comes
' from objComentarios, and Save only copies the trimmed text back. In notice mode, Shown starts a
' background load of the notice record that matches objRegistro's type and key; Save cleans up and
' validates the addresses and starts a second worker run to write them; RunWorkerCompleted then
' fills the box or closes the dialog. The Modificado flag is set by TextChanged and cleared after
' loads and saves, and it decides whether FormClosing asks about unsaved changes.
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.My.Resources
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes

Namespace Formularios.Especiales
''' <summary>
''' Clase que contiene los métodos y propiedades necesarios
''' para la captura de todos aquellos textos que requieran de una longitud especial
''' </summary>
''' <remarks></remarks>
Partial Public Class Comentarios
    Inherits Core.Forms.Templates.CatalogForm
    ''' <summary>
    ''' Capture mode chosen by the caller; Load, Shown, KeyDown and Save all branch on it to pick
    ''' captions, casing, the visible extras and where the text comes from.
    ''' </summary>
    Public Enum TipoCapturaEnum As Integer
        Comentarios
        Avisos
        SqlPersonalizada
    End Enum
#Region "Variables"
    ''' <summary>
    ''' Must be set before the form loads; left unset it is the first member, Comentarios.
    ''' </summary>
    Public TipoCaptura As TipoCapturaEnum
    ''' <summary>
    ''' Notice condition: in Load, 0 selects the email caption and 1 the address caption, and any
    ''' other value leaves the caption as designed. It is also added to the load filter for
    ''' suppliers and clients and stored on the record when saving.
    ''' </summary>
    Public CondiciónCaptura As Integer = 0
    ''' <summary>
    ''' Created on the worker thread by the load step and reused by the save step, which resets its
    ''' key fields before writing. The save therefore relies on the load that Shown always starts in
    ''' notice mode.
    ''' </summary>
    Private WithEvents objAvisos As Database.Módulos.Comunes.Avisos.Registro
    ''' <summary>
    ''' Text passed in and out: it is the starting text in non-notice modes, and after Save it holds
    ''' the trimmed text, cleaned up further in notice mode, for the caller to read.
    ''' </summary>
    Public objComentarios As String = Recursos.Registro_Nulo
    ''' <summary>
    ''' Copied to the text box MaxLength in Load; the F5 timestamp insertion also checks the current
    ''' length against it.
    ''' </summary>
    Public LongitudMáxima As Integer = 1000
    ''' <summary>
    ''' Optional name shown in the status bar; while it holds the null-record marker, that status
    ''' item stays hidden.
    ''' </summary>
    Public NombreReferencia As String = Recursos.Registro_Nulo
#End Region
#Region "Propiedades"
    ''' <summary>
    ''' Objeto Registro público para su uso con la captura de avisos.
    ''' </summary>
    Public WithEvents objRegistro As Object
#End Region
#Region "Métodos Públicos"
    ''' <summary>
    ''' Constructor del formulario forzando a que inicialize los controles de acuerdo al estándar
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        'Inializa objetos, propiedades y componentes
        MyClass.InitializeComponent()
        ' Runs after InitializeComponent so that the designer controls already exist when they are
        ' initialised.
        MyClass.InicializaControles()
    End Sub
#End Region
#Region "Métodos Privados"
    ''' <summary>
    ''' 02-OCT-2015: Método que invoca los métodos de inicialización de controles
    ''' para todos aquellos que necesiten del proceso antes de su visualización final
    ''' </summary>
    ''' <remarks>Se habilitaron los atajos de teglado faltantes</remarks>
    Private Sub Comentarios_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The wait cursor stays until Shown resets it, or, in notice mode, until the load worker
        ' completes.
        Me.Cursor = Cursors.WaitCursor
        ' Special actions and the add, edit and delete flags come from the working user's
        ' permissions for this form's authorised key.
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        ' The flag is the negation of Contains: when the user's action parameters include the add
        ' parameter, adding is disabled. The edit and delete lines below follow the same rule, and
        ' CanEdit later decides whether Save can be enabled.
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)
        'Asigna el nombre de la referencia
        If NombreReferencia <> Recursos.Registro_Nulo Then
            ' Names longer than 20 characters are cut to their first 20 plus an ellipsis; a
            ' 25-character name shows 20 characters and the ellipsis, while 20 or fewer show in
            ' full.
            If NombreReferencia.Length > 20 Then
                Me.ctrStatusBarRegistro.Text = NombreReferencia.Substring(0, 20) & Recursos.Elipsis
            Else
                Me.ctrStatusBarRegistro.Text = NombreReferencia
            End If
            Me.ctrStatusBarRegistro.Visible = True
            ' Layout is recalculated because a status bar item has just become visible.
            Me.ctrStatusBar.RecalcLayout()
        End If
        ' Parámetros sets the help topic and also selects the comment variant below.
        Me.HelpId = Me.Parámetros
        Select Case Me.TipoCaptura
            ' Comment mode: Parámetros picks one of five variants, which differ in title, help
            ' button, description, casing and whether Enter and Tab are accepted; all of them use
            ' the accept symbol and the authorise caption on Save.
            Case TipoCapturaEnum.Comentarios
                'Comentarios
                If Me.Parámetros = Recursos.Tema_Ayuda_CondicionesPagoProveedores Then
                    Me.ctrInformationItemTítulo.Symbol = ChrW(Recursos.Tema_Ayuda_ProveedorNúmeroCuenta)
                    Me.ctrInformationItemTítulo.Text = Recursos.Tema_Ayuda_CondicionesPagoProveedores
                    Me.ctrAyuda.Visible = False
                    Me.ctrToolItemDescription.Text = Recursos.Formulario_Descripción_Comentarios_Condiciones_Pago
                    Me.ctrGuardar.Symbol = ChrW(Recursos.Simbolo_Aceptar)
                    Me.ctrGuardar.Text = Recursos.Titulo_AutorizarCambio
                    ' The supplier payment-terms variant keeps the user's casing, while the other
                    ' comment variants force upper case.
                    Me.ctrComentarios.CharacterCasing = CharacterCasing.Normal
                    Me.ctrComentarios.AcceptsReturn = True
                    Me.ctrComentarios.AcceptsTab = True
                    'Direcciones
                ElseIf Me.Parámetros = Recursos.Tema_Ayuda_DireccionCliente_AM01 Then
                    Me.ctrInformationItemTítulo.Symbol = ChrW(Recursos.Tema_Ayuda_ProveedorNúmeroCuenta)
                    Me.ctrInformationItemTítulo.Text = Recursos.Tema_Ayuda_ClienteAM01
                    Me.ctrAyuda.Visible = False
                    Me.ctrToolItemDescription.Text = Recursos.Formulario_Descripción_Comentarios_Direcciones
                    Me.ctrGuardar.Symbol = ChrW(Recursos.Simbolo_Aceptar)
                    Me.ctrGuardar.Text = Recursos.Titulo_AutorizarCambio
                    Me.ctrComentarios.CharacterCasing = CharacterCasing.Upper
                    Me.ctrComentarios.AcceptsReturn = True
                    Me.ctrComentarios.AcceptsTab = True
                ElseIf Me.Parámetros = Recursos.Tema_Ayuda_DireccionCliente_ZZ01 Then
                    Me.ctrInformationItemTítulo.Symbol = ChrW(Recursos.Tema_Ayuda_ProveedorNúmeroCuenta)
                    Me.ctrInformationItemTítulo.Text = Recursos.Tema_Ayuda_ClienteZZ01
                    Me.ctrAyuda.Visible = False
                    Me.ctrToolItemDescription.Text = Recursos.Formulario_Descripción_Comentarios_Referencia
                    Me.ctrGuardar.Symbol = ChrW(Recursos.Simbolo_Aceptar)
                    Me.ctrGuardar.Text = Recursos.Titulo_AutorizarCambio
                    Me.ctrComentarios.CharacterCasing = CharacterCasing.Upper
                    ' The ZZ01 reference is single-line, so Enter and Tab are refused here and
                    ' KeyPress also swallows Enter.
                    Me.ctrComentarios.AcceptsReturn = False
                    Me.ctrComentarios.AcceptsTab = False
                    'Referencias de Cuentas Bancarias
                ElseIf Me.Parámetros = Recursos.Tema_Ayuda_ReferenciasCuentasDestino OrElse Me.Parámetros = Recursos.Tema_Ayuda_ReferenciasCuentasDestinoRectorFondos Then
                    Me.ctrInformationItemTítulo.Symbol = ChrW(Recursos.Tema_Ayuda_ProveedorNúmeroCuenta)
                    Me.ctrInformationItemTítulo.Text = Recursos.Tema_Ayuda_ReferenciasCuentasDestino
                    Me.ctrAyuda.Text = Recursos.Titulo_Referencias
                    Me.ctrToolItemDescription.Text = Recursos.Formulario_Descripción_Comentarios_Condiciones_Pago
                    Me.ctrGuardar.Symbol = ChrW(Recursos.Simbolo_Aceptar)
                    Me.ctrGuardar.Text = Recursos.Titulo_AutorizarCambio
                    Me.ctrComentarios.CharacterCasing = CharacterCasing.Upper
                    Me.ctrComentarios.AcceptsReturn = True
                    Me.ctrComentarios.AcceptsTab = True
                Else
                    Me.ctrInformationItemTítulo.Symbol = ChrW(Recursos.Tema_Ayuda_ProveedorNúmeroCuenta)
                    Me.ctrInformationItemTítulo.Text = Recursos.Tema_Ayuda_CondicionesPagoClientes
                    Me.ctrAyuda.Text = Recursos.Titulo_Referencias
                    Me.ctrToolItemDescription.Text = Recursos.Formulario_Descripción_Comentarios_Condiciones_Pago
                    Me.ctrGuardar.Symbol = ChrW(Recursos.Simbolo_Aceptar)
                    Me.ctrGuardar.Text = Recursos.Titulo_AutorizarCambio
                    Me.ctrComentarios.CharacterCasing = CharacterCasing.Upper
                    Me.ctrComentarios.AcceptsReturn = True
                    Me.ctrComentarios.AcceptsTab = True
                End If
                ' The SQL assistant button and the filter menu are shown only in SQL mode.
                Me.ctrGetSQL.Visible = False
                Me.ctrFiltros.Visible = False
                Exit Select
            ' Notice mode edits a list of email addresses: the text is forced to lower case and
            ' kept on one line.
            Case TipoCapturaEnum.Avisos
                Me.ctrInformationItemTítulo.Symbol = ChrW(Recursos.Simbolo_Advertir)
                ' The caption depends on CondiciónCaptura; values other than 0 and 1 keep the
                ' designer caption.
                Select Case CondiciónCaptura
                    Case 0
                        Me.ctrInformationItemTítulo.Text = Recursos.Formulario_Aviso_Descripción_CorreoCorrecto
                    Case 1
                        Me.ctrInformationItemTítulo.Text = Recursos.Formulario_Aviso_Descripción_DireccionCorrecta
                End Select
                Me.ctrToolItemDescription.Text = Recursos.Formulario_Aviso_Detalle_DescripciónAgregar
                Me.ctrAyuda.Text = Recursos.Formulario_Aviso_Titulo_MostarComo
                ' In Edición, Save shows the authorise caption; in Nuevo it shows the send
                ' caption; any other action keeps the designer button.
                If Me.DatabaseAcción = DatabaseAcciónEnum.Edición Then
                    Me.ctrGuardar.Symbol = ChrW(Recursos.Simbolo_Aceptar)
                    Me.ctrGuardar.Text = Recursos.Titulo_AutorizarCambio
                ElseIf Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo Then
                    Me.ctrGuardar.Symbol = ChrW(Recursos.Símbolo_Enviar)
                    Me.ctrGuardar.Text = Recursos.Filtro_Enviar
                End If
                Me.ctrComentarios.CharacterCasing = CharacterCasing.Lower
                Me.ctrComentarios.AcceptsReturn = False
                Me.ctrComentarios.AcceptsTab = False
                Me.ctrGetSQL.Visible = False
                Me.ctrFiltros.Visible = False
                Exit Select
            Case TipoCapturaEnum.SqlPersonalizada
                Me.ctrInformationItemTítulo.Symbol = ChrW(Recursos.Titulo_BBDD_Reporte_IconoSQL)
                Me.ctrInformationItemTítulo.Text = Recursos.Formulario_Reporte_Titulo_ImportarSql
                Me.ctrToolItemDescription.Text = Recursos.Formulario_Reporte_Descripcion_EditorSQL
                Me.ctrAyuda.Visible = False
                Me.ctrGuardar.Symbol = ChrW(Recursos.Simbolo_Aceptar)
                Me.ctrGuardar.Text = Recursos.Titulo_AutorizarCambio
                ' SQL mode uses the resource font at 8 points, keeps the user's casing and accepts
                ' Enter and Tab, so queries can span several lines.
                Me.ctrComentarios.Font = New Font(Recursos.Formulario_Reporte_Maquetado_TipoLetraSQL, 8)
                Me.ctrComentarios.CharacterCasing = CharacterCasing.Normal
                Me.ctrComentarios.AcceptsReturn = True
                Me.ctrComentarios.AcceptsTab = True
                Me.ctrGetSQL.Visible = True
                Me.ctrGetSQL.Enabled = True
                Me.ctrFiltros.Visible = True
                Me.ctrFiltros.Enabled = True
                Exit Select
        End Select
        ' Set after all the mode branches so that every mode is capped at LongitudMáxima.
        Me.ctrComentarios.MaxLength = Me.LongitudMáxima
        ' Calling the focus handler directly shows the length counter before the box actually
        ' receives focus.
        Me.ctrComentarios_GotFocus(Me.ctrComentarios, EventArgs.Empty)
        ' Showing and refreshing paints the configured form before Shown starts any loading.
        Me.Show()
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' 13-JUL-2015: Método que preselecciona el texto indicado por el usuario
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Comentarios_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ' Notice data loads asynchronously; the controls stay locked with progress showing until
        ' RunWorkerCompleted unlocks them.
        If Me.TipoCaptura = TipoCapturaEnum.Avisos Then
            Me.BloquearControles()
            Me.ChangeProgresoControl()
            Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
            Me.Refresh()
            'Carga la versión anterior de los comentarios
            Dim objArgumentos As New Clases.BackgroundWorker.Argumentos
            objArgumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
            ' RunWorkerAsync fails on a busy worker, so the start is skipped in that case.
            If Not Me.ctrBackgroundWorker.IsBusy Then _
                Me.ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
        Else
            ' Other modes take the caller's text directly, with no database access.
            Me.ctrComentarios.Text = objComentarios
            ' Only Edición and Consultar change ReadOnly; any other action keeps the designer
            ' setting.
            Select Case Me.DatabaseAcción
                Case DatabaseAcciónEnum.Edición
                    Me.ctrComentarios.ReadOnly = False
                Case DatabaseAcciónEnum.Consultar
                    Me.ctrComentarios.ReadOnly = True
            End Select
            ' Calling TextChanged directly refreshes the counter and the Save button, but it sets
            ' Modificado, so the next line clears the flag to keep the untouched text from
            ' counting as a change.
            Me.ctrComentarios_TextChanged(Me.ctrComentarios, EventArgs.Empty)
            Me.Modificado = False
            MyClass.ChangeNotificación(Recursos.Mensaje_ListoParaEditar)
            Me.Cursor = Cursors.Default
            ' Places the caret at the end so that typing appends to the existing text.
            Me.ctrComentarios.SelectionStart = Me.ctrComentarios.Text.Length
            Me.ctrComentarios.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Enter is swallowed in the text box when the current mode does not accept returns, so
    ''' single-line modes never gain a line break.
    ''' </summary>
    Private Sub Comentarios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            If Me.ActiveControl Is Me.ctrComentarios Then
                If Not Me.ctrComentarios.AcceptsReturn Then
                    e.Handled = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' F5 is marked handled in every case, including the cases where nothing is inserted.
    ''' </summary>
    Private Sub Comentarios_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.F5
                e.Handled = True
                e.SuppressKeyPress = True
                If Me.ActiveControl Is Me.ctrComentarios Then
                    If Me.TipoCaptura = TipoCapturaEnum.Comentarios Then
                        ' In comment mode, F5 inserts a timestamp marker in every variant except
                        ' supplier payment terms and the two client address variants.
                        If Me.Parámetros <> Recursos.Tema_Ayuda_CondicionesPagoProveedores AndAlso Me.Parámetros <> Recursos.Tema_Ayuda_DireccionCliente_AM01 AndAlso
                                 Me.Parámetros <> Recursos.Tema_Ayuda_DireccionCliente_ZZ01 Then
                            ' The marker is an asterisk, the current date and time in the resource
                            ' format with its opening and closing parentheses removed, a space,
                            ' and another asterisk.
                            Dim Referencia As String = Recursos.Asterisco & Format(Now, Recursos.Formateador_FechaHora).Replace(Recursos.AbreParéntesis, Recursos.Registro_Nulo).Replace(Recursos.CierraParéntesis, Recursos.Registro_Nulo) & Recursos.Espacio_Vacío & Recursos.Asterisco
                            ' The marker is inserted only if it fits: with LongitudMáxima at 1000
                            ' and a 22-character marker, text up to 978 characters accepts it, and
                            ' longer text leaves F5 with no effect.
                            If Me.ctrComentarios.Text.Length <= (Me.LongitudMáxima - Referencia.Length) Then
                                If Me.ctrComentarios.Text <> Recursos.Registro_Nulo Then
                                    ' Collapsing the selection makes the marker go in at the caret
                                    ' instead of replacing the selected text.
                                    Me.ctrComentarios.SelectionLength = 0
                                End If
                                Me.ctrComentarios.SelectedText = Referencia
                                Me.ctrComentarios.ScrollToCaret()
                                Return
                            End If
                        End If
                    ElseIf Me.TipoCaptura = TipoCapturaEnum.Avisos Then
                        ' In notice mode, F5 appends one user delimiter at the end of the text,
                        ' but only when the box holds non-blank text.
                        If Me.ctrComentarios.Text.Trim <> Recursos.Registro_Nulo Then
                            Me.ctrComentarios.SelectionStart = Me.ctrComentarios.Text.Length
                            Me.ctrComentarios.SelectedText = Constantes_Smtp.Delimitador_Usuarios
                        End If
                    End If
                End If
        End Select
    End Sub
    ''' <summary>
    ''' 13-JUL-2015: Método que verifica que el proceso de grabación no haya finalizado antes de liberar la captura
    ''' y/o edición del control de comentarios
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Comentarios_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        'En edición verifica si existe algún cambio por guardar para menejar el proceso
        If Me.ctrBackgroundWorker.IsBusy Then
            ' Closing is refused while a load or save runs, so the worker cannot complete against
            ' a closed form.
            e.Cancel = True
            Return
        ElseIf Me.Modificado Then
            ' With unsaved changes, the form closes only on a Yes answer to the prompt; any other
            ' answer keeps it open.
            If Mensajes.ShowNotSaveMessage(Me, Mensajes.MessageNotSaveBeforeLeaveForm).Resultado = DialogResult.Yes Then
                Return
            Else
                e.Cancel = True
            End If
        End If
    End Sub
    ''' <summary>
    ''' This handler and the next one are intentionally empty, so the form takes no action on
    ''' template action changes or toolbar commands.
    ''' </summary>
    Private Sub Cancelar_DatabaseAcciónActual() Handles Me.DatabaseActionChanged
        'Sólo hace caso omiso de las acciones menos la de agregar paras hacer el refresco de los elementos
    End Sub
    Private Sub Actualizar_ToolBar(commandText As String) Handles Me.ToolBarItemActionChange
        'Sólo hace caso omiso de las acciones menos la de agregar paras hacer el refresco de los elementos
    End Sub
    ''' <summary>
    ''' Enables the save and close items and mirrors them onto the buttons. The other toolbar items
    ''' are enabled only when visible, so a hidden item ends up disabled whatever argument is
    ''' passed.
    ''' </summary>
    Private Sub Actualizar_ToolBar(Optional CanGuardar As Boolean = True, Optional CanCancelar As Boolean = True, Optional CanAddNew As Boolean = True, Optional CanEditRecord As Boolean = True, Optional CanDeleteRecord As Boolean = True, Optional CanFindRecord As Boolean = True, Optional CanPrintRecord As Boolean = True)
        'Refresca los valores del toolbar dependiendo si debe o no habilitarlos
        MyClass.ctrToolItemSave.Enabled = CanGuardar : Me.ctrGuardar.Enabled = MyClass.ctrToolItemSave.Enabled
        MyClass.ctrToolItemClose.Enabled = CanCancelar : Me.ctrCancelar.Enabled = MyClass.ctrToolItemClose.Enabled
#Region "ToolBar"
        MyClass.ctrToolItemNew.Enabled = If(Not MyClass.ctrToolItemNew.Visible, False, CanAddNew)
        MyClass.ctrToolItemEdit.Enabled = If(Not MyClass.ctrToolItemEdit.Visible, False, CanEditRecord)
        MyClass.ctrToolItemDelete.Enabled = If(Not MyClass.ctrToolItemDelete.Visible, False, CanDeleteRecord)
        MyClass.ctrToolItemSearch.Enabled = If(Not MyClass.ctrToolItemSearch.Visible, False, CanFindRecord)
        MyClass.ctrToolItemPrint.Enabled = If(Not MyClass.ctrToolItemPrint.Visible, False, CanPrintRecord)
#End Region
    End Sub
    ''' <summary>
    ''' The counter shows the current length against MaxLength, both formatted with no decimals; for
    ''' example, 12 typed characters with the default limit show 12 and 1,000.
    ''' </summary>
    Private Sub ctrComentarios_GotFocus(sender As Object, e As EventArgs) Handles ctrComentarios.GotFocus
        'Actualiza en la barra de estado el máximo de caracteres que se pueden capturar
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            'Muestra la longitud máxima para el control de comentarios
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(CObj(sender).Text.Length, 0) & Recursos.Caracteres_FraccionLongitud & FormatNumber(CObj(sender).MaxLength, 0)
            ' The item is shown, and the layout recalculated, only when it was hidden, which
            ' avoids needless relayouts.
            If Me.ctrStatusBarCaracteresDisponibles.Visible = False Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Hides the counter when the box loses focus.
    ''' </summary>
    Private Sub ctrComentarios_LostFocus(sender As Object, e As EventArgs) Handles ctrComentarios.LostFocus
        'Limpia los caracteres disponibles de la barra de estado
        If Me.ctrStatusBarCaracteresDisponibles.Visible = True Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub
    ''' <summary>
    ''' Método que cambia el estado de la propiedad Modificado; a menos que se exceda la longitud permitida
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub ctrComentarios_TextChanged(sender As System.Object, e As System.EventArgs) Handles ctrComentarios.TextChanged
        ' ReadOnly is checked late-bound: in read-only viewing, text set by code neither marks the
        ' form modified nor enables Save.
        If Not CObj(sender).ReadOnly Then
            'Actualiza la existencia de cambios
            Me.Modificado = True
            'Actualiza en la barra de estado el máximo de caracteres que se pueden capturar
            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
                'Muestra la longitud máxima para el control de comentarios
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(CObj(sender).TextLength, 0) & Recursos.Caracteres_FraccionLongitud & FormatNumber(CObj(sender).MaxLength, 0)
            End If
            'Otras Propiedades del Piè
            Me.ChangeNotificación(Recursos.Mensaje_ListoParaEditar)
            'Envía el control a la acción de grabar
            Me.CanSave = Me.CanEdit AndAlso (Me.DatabaseAcción = DatabaseAcciónEnum.Edición OrElse Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo)
            ' Save is enabled only with edit permission and in Edición or Nuevo; in Consultar, or
            ' without permission, the button stays disabled.
            Me.ctrGuardar.Enabled = Me.CanSave
        End If
    End Sub
    ''' <summary>
    ''' 05-AGO-2015: Método que asigna los eventos para el botón de Aceptar y/o Cancelar
    ''' según sea el control que lance el evento Click
    ''' </summary>
    ''' <param name="sender">RadButtonend que activó el evento</param>
    ''' <param name="e">Argumentos del Evento Click del RadButtonend</param>
    ''' <remarks>Se deshabilitaron los gestores de errores para optimizar la ejecución del sistema.</remarks>
    Private Sub ctrButtonsBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click, ctrGetSQL.Click
        If Not TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            Select Case True
                'Guardar
                Case sender Is Me.ctrGuardar
                    ' Locks the UI during the save. The non-notice branch does not unlock it again
                    ' because setting DialogResult closes the modal dialog.
                    Me.BloquearControles()
                    Me.ChangeProgresoControl()
                    Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                    Me.Refresh()
                    'Recupera el valor final escrito sin espacios ni retornos de carro
                    Me.objComentarios = Me.ctrComentarios.Text.Trim
                    If Me.TipoCaptura = TipoCapturaEnum.Avisos Then
                        If Me.objComentarios <> Recursos.Registro_Nulo Then
                            ' Spaces become delimiters. For example, "a b" becomes a, delimiter,
                            ' b. Consecutive delimiters collapse into one, and empty entries are dropped.
                            Me.objComentarios = Me.objComentarios.Replace(Recursos.Espacio_Vacío, Constantes_Smtp.Delimitador_Usuarios)
                            Me.objComentarios = String.Join(Constantes_Smtp.Delimitador_Usuarios, Me.objComentarios.Split(New String() {Constantes_Smtp.Delimitador_Usuarios}, StringSplitOptions.RemoveEmptyEntries))
                            If Me.objComentarios.StartsWith(Constantes_Smtp.Delimitador_Usuarios) Then _
                                Me.objComentarios = Me.objComentarios.Substring(1)
                            If Me.objComentarios.EndsWith(Constantes_Smtp.Delimitador_Usuarios) Then _
                                Me.objComentarios = Me.objComentarios.Substring(0, Me.objComentarios.Length - 1)
                            ' The cleaned-up list is written back, so the user sees what will be
                            ' stored and the IndexOf below searches the same text.
                            Me.ctrComentarios.Text = Me.objComentarios
                            'Valida la serie de Correos
                            Dim Correos() As String = Me.objComentarios.Split(";"c)
                            For Each Correo As String In Correos
                                If Not Core.Funciones.Internet.EMail.ValidarCuenta(Correo) Then
                                    Me.ChangeNotificación(Recursos.Mensaje_ListoParaEditar)
                                    Me.ChangeProgresoControl(False)
                                    Me.DesbloquearControles()
                                    Me.Cursor = Cursors.Default
                                    Mensajes.ShowCorreoElectrónicoError(Correo, Me, 0)
                                    ' IndexOf finds the first occurrence, so when an address
                                    ' appears twice the earlier copy is selected.
                                    Me.ctrComentarios.SelectionStart = Me.ctrComentarios.Text.IndexOf(Correo)
                                    Me.ctrComentarios.SelectionLength = Correo.Length
                                    Me.ctrComentarios.Focus()
                                    Return
                                End If
                            Next
                        End If
                        'Envía las instrucciones a la hebra de trabajo
                        Dim Argumentos As New Clases.BackgroundWorker.Argumentos
                        Argumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                        ' The write runs on the worker, and the dialog closes with Yes from
                        ' RunWorkerCompleted once it succeeds.
                        If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(Argumentos)
                    Else
                        ' Modificado is cleared first so that FormClosing does not prompt when
                        ' setting DialogResult closes the dialog.
                        Me.Modificado = False
                        Me.Cursor = Cursors.Default
                        Me.DialogResult = Windows.Forms.DialogResult.Yes
                        Return
                    End If
                Case sender Is Me.ctrCancelar
                    ' Cancel closes with a Cancel result; FormClosing still prompts first if there
                    ' are unsaved changes.
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel
                    Return
                Case sender Is Me.ctrGetSQL
                    ' Opens the SQL assistant modally, then closes and disposes it; nothing from
                    ' it is copied into the box here.
                    Dim frmAsistente As New Reportes.AsistenteSql
                    frmAsistente.ShowDialog(Me)
                    frmAsistente.Close()
                    frmAsistente.Dispose()
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Runs off the UI thread; any exception is caught and returned in the arguments so that
    ''' RunWorkerCompleted can report it on the UI thread.
    ''' </summary>
    Private Sub BackgroundWorker_DoWork(sender As System.Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim objArgumentos As Clases.BackgroundWorker.Argumentos = e.Argument
        Try
            'Invoca a las hebra de proceso según sea el argumento de la operación a realizar
            Select Case objArgumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' A new notice record is created on every load; its WHERE filter is built from
                    ' the catalogue code for objRegistro's type and the escaped key.
                    Me.objAvisos = New Database.Módulos.Comunes.Avisos.Registro
                    Select Case True
                        ' Creditors filter by catalogue and key only, while suppliers and clients
                        ' also include CondiciónCaptura. If objRegistro is none of these three
                        ' types, the record is created but never filled.
                        Case TypeOf Me.objRegistro Is Database.Módulos.Bancos.Acreedores.Registro
                            Me.objAvisos.FillRecord(New Core.Database.Parámetros With {
                                                                                       .Where = Constantes.Tabla_Campo_Igual_Condición & Aplicaciones.AplicacionesEnum.BANACR.ToString() & Constantes.Catalogos_Condición_Desarrollo &
                                                                                                EscaparValor(Me.objRegistro.Clave) & Constantes.Caracter_Comillas})
                        Case TypeOf Me.objRegistro Is Database.Módulos.Compras.Proveedores.Registro
                            Me.objAvisos.FillRecord(New Core.Database.Parámetros With {
                                                                                       .Where = Constantes.Tabla_Campo_Igual_Condición & Aplicaciones.AplicacionesEnum.COMPRO.ToString() & Constantes.Catalogos_Condición_Desarrollo &
                                                                                                EscaparValor(Me.objRegistro.Clave) & Constantes.Catalogos_Condición_Desarrollo & Me.CondiciónCaptura & Constantes.Caracter_Comillas})
                        Case TypeOf Me.objRegistro Is Database.Módulos.Ventas.Clientes.Registro
                            Me.objAvisos.FillRecord(New Core.Database.Parámetros With {
                                                                                       .Where = Constantes.Tabla_Campo_Igual_Condición & Aplicaciones.AplicacionesEnum.VENCLI.ToString() & Constantes.Catalogos_Condición_Desarrollo &
                                                                                                EscaparValor(Me.objRegistro.Clave) & Constantes.Catalogos_Condición_Desarrollo & Me.CondiciónCaptura & Constantes.Caracter_Comillas})
                    End Select
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Only Edición writes the record; in Nuevo the worker reports success without
                    ' saving, and the completion handler still closes the dialog with Yes.
                    If Me.DatabaseAcción = DatabaseAcciónEnum.Edición Then
                        ' Catálogo stays at the null-record marker when objRegistro matches none
                        ' of the three types.
                        Dim Catálogo As String = Recursos.Registro_Nulo
                        Select Case True
                            Case TypeOf Me.objRegistro Is Database.Módulos.Bancos.Acreedores.Registro
                                Catálogo = Aplicaciones.AplicacionesEnum.BANACR.ToString()
                            Case TypeOf Me.objRegistro Is Database.Módulos.Compras.Proveedores.Registro
                                Catálogo = Aplicaciones.AplicacionesEnum.COMPRO.ToString()
                            Case TypeOf Me.objRegistro Is Database.Módulos.Ventas.Clientes.Registro
                                Catálogo = Aplicaciones.AplicacionesEnum.VENCLI.ToString()
                        End Select
                        With Me.objAvisos
                            ' The catalogue, condition and code are reset and InicializaRegistro
                            ' is called before the new list is assigned, so UpdateRecord targets
                            ' the record identified by those three keys.
                            .Catálogo = Catálogo : .Condición = Me.CondiciónCaptura : .Código = Me.objRegistro.Clave : .CorreoElectrónico = Recursos.Registro_Nulo : .InicializaRegistro()
                        End With
                        Me.objAvisos.CorreoElectrónico = Me.objComentarios
                        Me.objAvisos.UpdateRecord()
                    End If
            End Select
            'Variables del BackgroundWorker
            objArgumentos.OperaciónCorrecta = True
            ' The same argument object, including its operation, travels back to the completion
            ' handler as the result.
            e.Result = objArgumentos
        Catch ex As Exception
            'Variables del BackgroundWorker
            objArgumentos.Excepción = ex
            ' A failure is reported through the arguments instead of through e.Error.
            objArgumentos.HasExcepción = True
            objArgumentos.OperaciónCorrecta = False
            e.Result = objArgumentos
        End Try
    End Sub
    ''' <summary>
    ''' Escapes the key with the MySQL client helper before it is concatenated inside the quoted
    ''' value of the WHERE filter.
    ''' </summary>
    Private Shared Function EscaparValor(valor As Object) As String
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Convert.ToString(valor))
    End Function
    Private Sub BackgroundWorker_RunWorkerCompleted(sender As System.Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim objArgumentos As Clases.BackgroundWorker.Argumentos = e.Result
        ' On success, both operations clear Modificado, hide the progress display and unlock the
        ' controls.
        If objArgumentos.OperaciónCorrecta Then
            Me.Modificado = False
            Me.ChangeProgresoControl(False)
            Me.DesbloquearControles()
            Select Case objArgumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' The loaded addresses reach the box only with edit permission and in one of
                    ' the three actions; otherwise the box keeps its previous text, although the
                    ' form is still unlocked.
                    If Me.CanEdit Then
                        If Me.DatabaseAcción = DatabaseAcciónEnum.Edición OrElse Me.DatabaseAcción = DatabaseAcciónEnum.Nuevo OrElse Me.DatabaseAcción = DatabaseAcciónEnum.Consultar Then
                            Me.objComentarios = Me.objAvisos.CorreoElectrónico
                            Me.ctrComentarios.Text = Me.objComentarios
                            Select Case Me.DatabaseAcción
                                Case DatabaseAcciónEnum.Consultar
                                    Me.ctrComentarios.ReadOnly = True
                                Case DatabaseAcciónEnum.Nuevo, DatabaseAcciónEnum.Edición
                                    Me.ctrComentarios.ReadOnly = False
                            End Select
                            Me.Modificado = False
                            Me.ctrComentarios.SelectionStart = Me.ctrComentarios.Text.Length
                            Me.ctrComentarios.Focus()
                        End If
                    End If
                    ChangeNotificación(Recursos.Mensaje_ListoParaEditar)
                    Me.Cursor = Cursors.Default
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    ' Closes the dialog with Yes; Modificado has already been cleared, so
                    ' FormClosing does not prompt.
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
            End Select
        Else
            ' MySQL errors show the database error; any other exception shows its own message.
            If objArgumentos.HasExcepción Then
                ' Both branches restore the UI in the same way so the user can retry; they differ
                ' only in the error-message overload they call.
                If TypeOf objArgumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    Me.ChangeNotificación(Recursos.Mensaje_ListoParaEditar)
                    Me.ChangeProgresoControl(False)
                    Me.DesbloquearControles()
                    Me.Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(CType(objArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado)
                Else
                    Me.ChangeNotificación(Recursos.Mensaje_ListoParaEditar)
                    Me.ChangeProgresoControl(False)
                    Me.DesbloquearControles()
                    Me.Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(objArgumentos.Excepción, Me, Constantes.MensajeErrorInesperado)
                End If
            End If
        End If
        'Envía las instrucciones de validación de existencia de registro y procede en consecuencia
        Select Case objArgumentos.Operación
            ' This check runs after both success and failure: an existence-check operation resets
            ' the action to Ninguna and closes the form.
            Case Clases.BackgroundWorker.OperacionesEnum.ValidaExistencia
                Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna
                Me.Close()
        End Select
    End Sub
    ''' <summary>
    ''' Método que antepone al texto capturado el filtro seleccionado en el menú de filtros
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub ctrFiltro_Click(sender As Object, e As EventArgs) Handles ctrFiltroArtículo.Click, ctrFiltroCliente.Click, ctrFiltroSucursal.Click, ctrFiltroVendedor.Click
        ' The chosen filter is prepended to the whole text rather than inserted at the caret, so
        ' clicking it twice prepends it twice.
        Dim Filtro As String = Recursos.Registro_Nulo
        Select Case True
            Case sender Is Me.ctrFiltroArtículo
                Filtro = Constantes.Filtro_Artículo
            Case sender Is Me.ctrFiltroCliente
                Filtro = Constantes.Filtro_Cliente
            Case sender Is Me.ctrFiltroSucursal
                Filtro = Constantes.Filtro_Sucursal
            Case sender Is Me.ctrFiltroVendedor
                Filtro = Constantes.Filtro_Vendedor
        End Select
        ' A sender outside the four filter items leaves the text unchanged; otherwise setting Text
        ' fires TextChanged, which marks the form modified.
        If Filtro <> Recursos.Registro_Nulo Then
            Me.ctrComentarios.Text = Filtro & Me.ctrComentarios.Text
        End If
    End Sub
#End Region
End Class
End Namespace
