' Drives a catalogue form for purchase-configuration types, where the user adds, edits or deletes
' one record at a time through a code box and a name box. On load, the user's permissions choose
' the toolbar state. On show, they choose the working database action. ControlReSet then moves the
' form between the Inicio, Buscar, Agregar and Eliminar stages, enabling and filling controls to
' suit. Code lookups, next-code fetches, saves and deletes all run on ctrBackgroundWorker.
' RunWorkerCompleted then reads the returned arguments and moves the form to its next stage, so
' objRegistro and the two action fields are the state every handler shares.
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Módulos
Imports Stimulsoft.Base.Drawing
Imports DevComponents.Editors
Imports MySql.Data.MySqlClient
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.DotNetBar
Imports DevComponents.Editors.ComboItem
Imports DevComponents.AdvTree
Imports DevComponents.Editors.DateTimeAdv
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.DBFunciones
Imports ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
Imports Aplicaciones = ZenriTor.JALRINIX.Módulos.Aplicaciones

Namespace Formularios.Compras.Configuración
    Public Class Tipos
        Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region " Declaraciones "

        ''' <summary>
        ''' The record being edited or deleted. A selection in the code box sets it, Guardar creates
        ''' it when it is still empty, and the Inicio reset clears it.
        ''' </summary>
        Public WithEvents objRegistro As ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Tipos.Registro

        ''' <summary>
        ''' The back colour from the code box's style, read once in the constructor and reused
        ''' whenever the code-box button icon is redrawn.
        ''' </summary>
        Private objBackColor As Object

#End Region

#Region " Eventos "

        ''' <summary>
        ''' The field starts as Nothing so that it stays Nothing when the style has no back colour.
        ''' </summary>
        Public Sub New()
            Me.objBackColor = Nothing

            Me.InitializeComponent()
            Me.InicializaControles()

            ' The search icon is shrunk to 12x12 before any recolouring.
            Me.ctrCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)

            ' Looks up the BackColor attribute in the style that ctrEstiloProvider assigns to the
            ' code box.
            Me.objBackColor = Me.GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(Me.ctrCódigo), DevComponents.DotNetBar.ElementStyle.PropertyNames.BackColor.FullName)
            ' The icon is recoloured only when a back colour was found. Otherwise the plain
            ' resized icon stays.
            If Me.objBackColor IsNot Nothing Then
                Me.ctrCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(Me.ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), Me.objBackColor, True)
            End If
        End Sub

        Private Sub Load_Procedures(sender As Object, e As EventArgs) Handles Me.Load
            Me.Cursor = Cursors.WaitCursor

            ' Each permission is granted unless the user's action parameters for this form's key
            ' contain the matching constant. For example, if the list holds ParámetroEditar,
            ' CanEdit is False and the edit item is disabled.
            Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
            Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
            Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
            Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)
            Me.ctrToolItemNew.Enabled = Me.CanAddNew
            Me.ctrToolItemEdit.Enabled = Me.CanEdit
            Me.ctrToolItemDelete.Enabled = Me.CanDelete

            ' Registers the toolbar, work area and button bar in ControlesABloquear.
            ' BloquearControles and DesbloquearControles are then called around every background
            ' operation.
            Me.ControlesABloquear.Add(Me.ctrToolBar)
            Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
            Me.ControlesABloquear.Add(Me.ctrButtonsBar)

            ' The Inicio reset clears both boxes and disables them until Shown_Procedures picks an
            ' action.
            Me.FormularioAcción = FormularioAcciónEnum.Inicio
            Me.ControlReSet()

            Me.Show()
            Me.Refresh()
        End Sub

        Private Sub Shown_Procedures(sender As Object, e As EventArgs) Handles MyBase.Shown
            Me.Cursor = Cursors.WaitCursor

            Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
            Me.Refresh()

            ' Keeps the requested action when it is permitted. Otherwise it falls back in a fixed
            ' order. For example, a request for Modificando with CanEdit False and CanDelete True
            ' becomes Eliminando. Ninguna tries add, edit, then delete.
            Select Case Me.DatabaseAcción
                Case DatabaseAcciónEnum.Ninguna
                    Select Case True
                        Case Me.CanAddNew
                            Me.DatabaseAcción = DatabaseAcciónEnum.Agregando
                        Case Me.CanEdit
                            Me.DatabaseAcción = DatabaseAcciónEnum.Modificando
                        Case Me.CanDelete
                            Me.DatabaseAcción = DatabaseAcciónEnum.Eliminando
                    End Select
                Case DatabaseAcciónEnum.Agregando
                    Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna
                    Select Case True
                        Case Me.CanAddNew
                            Me.DatabaseAcción = DatabaseAcciónEnum.Agregando
                        Case Me.CanEdit
                            Me.DatabaseAcción = DatabaseAcciónEnum.Modificando
                        Case Me.CanDelete
                            Me.DatabaseAcción = DatabaseAcciónEnum.Eliminando
                    End Select
                Case DatabaseAcciónEnum.Modificando
                    Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna
                    Select Case True
                        Case Me.CanEdit
                            Me.DatabaseAcción = DatabaseAcciónEnum.Modificando
                        Case Me.CanDelete
                            Me.DatabaseAcción = DatabaseAcciónEnum.Eliminando
                        Case Me.CanAddNew
                            Me.DatabaseAcción = DatabaseAcciónEnum.Agregando
                    End Select
                Case DatabaseAcciónEnum.Eliminando
                    Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna
                    Select Case True
                        Case Me.CanDelete
                            Me.DatabaseAcción = DatabaseAcciónEnum.Eliminando
                        Case Me.CanAddNew
                            Me.DatabaseAcción = DatabaseAcciónEnum.Agregando
                        Case Me.CanEdit
                            Me.DatabaseAcción = DatabaseAcciónEnum.Modificando
                    End Select
            End Select

            ' With no permitted action at all, the form stays at Inicio and the code box is
            ' disabled, so nothing can be searched.
            If Me.DatabaseAcción <> DatabaseAcciónEnum.Ninguna Then
                ' Called directly so the code-box icon matches the chosen action before the Buscar
                ' reset.
                Me.DatabaseActionChanged_Procedures()
                Me.FormularioAcción = FormularioAcciónEnum.Buscar
                Me.ControlReSet()
            Else
                Me.ctrCódigo.Enabled = False
            End If

            Me.ChangeNotificación(Constantes.ConsultarCatálogo)

            Me.Cursor = Cursors.Default

            If Me.ctrCódigo.Enabled Then Me.ctrCódigo.Focus()
        End Sub

        Private Sub KeyPress_Procedures(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
            Select Case True
                ' Marks Enter as handled whichever box has focus, so the form does nothing further
                ' with that key.
                Case CBool(e.KeyChar = Convert.ToChar(Keys.Enter))
                    e.Handled = True
                    Select Case True
                        Case Me.ActiveControl Is Me.ctrCódigo
                        Case Me.ActiveControl Is Me.ctrNombre
                    End Select
            End Select
        End Sub

        Private Sub FormClosing_Procedures(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
            ' Closing is refused while a background operation runs, because its completion handler
            ' still updates this form.
            If Me.ctrBackgroundWorker.IsBusy Then
                e.Cancel = True
            Else
                If Me.DatabaseAcción <> DatabaseAcciónEnum.Ninguna Then
                    ' Unsaved changes outside the search stage need a Yes before leaving. Any
                    ' other answer keeps the form open as it is.
                    If Me.Modificado AndAlso Me.FormularioAcción <> FormularioAcciónEnum.Buscar Then
                        If Mensajes.ShowNotSaveMessage(Me, Constantes.MensajeConfirmarAlgunosDatosNoGrabados, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False).Resultado <> DialogResult.Yes Then
                            e.Cancel = True
                            Exit Sub
                        End If
                    End If
                    ' A close request while adding, editing or deleting only backs out to the
                    ' search stage and cancels the close. A second close from Buscar then lets the
                    ' form shut.
                    If Me.FormularioAcción <> FormularioAcciónEnum.Buscar Then
                        Me.FormularioAcción = FormularioAcciónEnum.Inicio
                        Me.ControlReSet()
                        Me.FormularioAcción = FormularioAcciónEnum.Buscar
                        Me.ControlReSet()
                        Me.ctrCódigo.Focus()
                        e.Cancel = True
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' The code-box button shows the search icon while adding and the replace icon while
        ''' modifying or deleting. It is resized and recoloured the same way as in the constructor.
        ''' </summary>
        Private Sub DatabaseActionChanged_Procedures() Handles Me.DatabaseActionChanged
            Select Case Me.DatabaseAcción
                Case DatabaseAcciónEnum.Agregando
                    Me.ctrCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), Me.objBackColor, True)
                Case DatabaseAcciónEnum.Modificando
                    Me.ctrCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Reemplazar, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), Me.objBackColor, True)
                Case DatabaseAcciónEnum.Eliminando
                    Me.ctrCódigo.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Reemplazar, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), Me.objBackColor, True)
            End Select
        End Sub

        Private Sub ToolBarItemActionChange_Procedures(ByVal value As String) Handles Me.ToolBarItemActionChange
        End Sub

#End Region

#Region " Métodos "

        ''' <summary>
        ''' Applies the controls for the current FormularioAcción. Callers set that property first
        ''' and often reset twice, Inicio then Buscar, to clear the boxes before reopening the
        ''' search.
        ''' </summary>
        Private Sub ControlReSet()
            Select Case Me.FormularioAcción
                Case FormularioAcciónEnum.Inicio
                    ' In Inicio only the close and cancel actions stay enabled.
                    Me.FuncionesYAcciones(False, True, False, False, False, False, False)
                    Me.objRegistro = Nothing
                    Me.ctrCódigo.Enabled = False
                    Me.ctrNombre.Enabled = False
                    Me.ctrCódigo.Text = Constantes.ValorCero
                    Me.ctrNombre.Text = Constantes.ValorCero
                    ' Controles_TextChanged marks the form modified when the box is not read-only.
                    ' Modificado is therefore cleared only after the call, or the reset itself
                    ' would look like an edit.
                    Controles_TextChanged(Me.ctrCódigo, EventArgs.Empty)
                    Me.Modificado = False
                Case FormularioAcciónEnum.Buscar
                    ' The search item is enabled only for modify or delete, and only when
                    ' CanSearch allows it. Adding gets its code from the next-code lookup instead.
                    Me.FuncionesYAcciones(False, True, Me.CanAddNew, Me.CanEdit, Me.CanDelete, _
                                          Me.CanSearch AndAlso (Me.DatabaseAcción = DatabaseAcciónEnum.Modificando OrElse Me.DatabaseAcción = DatabaseAcciónEnum.Eliminando), _
                                          False)
                    Me.ctrCódigo.Enabled = True
                    Me.ctrNombre.Enabled = False
                    Controles_TextChanged(Me.ctrCódigo, EventArgs.Empty)
                    Me.Modificado = False
                Case FormularioAcciónEnum.Agregar
                    ' Save starts enabled only when a non-blank name is already present, as in
                    ' edit mode after a record loaded its name.
                    Me.FuncionesYAcciones(Me.CanSave AndAlso Me.ctrNombre.Text.Trim.Length > 0, True, False, False, False, False, False)
                    Me.ctrCódigo.Enabled = False
                    Me.ctrNombre.Enabled = True
                    Controles_TextChanged(Me.ctrNombre, EventArgs.Empty)
                    Me.Modificado = False
                Case FormularioAcciónEnum.Eliminar
                    Me.FuncionesYAcciones(False, True, False, False, False, False, False)
                    Me.ctrCódigo.Enabled = False
                    Me.ctrNombre.Enabled = False
                    ' Fills both boxes from objRegistro, so this stage needs a selected record.
                    ' The modify path also passes through here to load the name before switching
                    ' to Agregar.
                    With Me.objRegistro
                        Me.ctrCódigo.Text = .Código
                        Me.ctrNombre.Text = .Nombre
                    End With
                    Controles_TextChanged(Me.ctrCódigo, EventArgs.Empty)
                    Me.Modificado = False
            End Select
        End Sub

        ''' <summary>
        ''' The first argument drives the save item and ctrGuardar. The second drives the close item
        ''' and ctrCancelar. Hidden toolbar items are always disabled, whatever is passed.
        ''' </summary>
        Private Sub FuncionesYAcciones(Optional ByVal MenuPrincipal As Boolean = True, _
                                       Optional ByVal Guardar As Boolean = True, _
                                       Optional ByVal Agregar As Boolean = True, _
                                       Optional ByVal Modificar As Boolean = True, _
                                       Optional ByVal Eliminar As Boolean = True, _
                                       Optional ByVal Buscar As Boolean = True, _
                                       Optional ByVal Imprimir As Boolean = True)

            Me.ctrToolItemSave.Enabled = MenuPrincipal

            Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled

            Me.ctrToolItemClose.Enabled = Guardar

            Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled

            ' If(...) keeps an invisible item disabled, so permissions cannot enable a button the
            ' layout hides.
            Me.ctrToolItemNew.Enabled = If(Me.ctrToolItemNew.Visible = False, False, Agregar)

            Me.ctrToolItemEdit.Enabled = If(Me.ctrToolItemEdit.Visible = False, False, Modificar)

            Me.ctrToolItemDelete.Enabled = If(Me.ctrToolItemDelete.Visible = False, False, Eliminar)

            Me.ctrToolItemSearch.Enabled = If(Me.ctrToolItemSearch.Visible = False, False, Buscar)

            Me.ctrToolItemPrint.Enabled = If(Me.ctrToolItemPrint.Visible = False, False, Imprimir)
        End Sub

#End Region

#Region " Controles "

        Private Sub ctrCódigo_EsperandoSelección(ByVal sender As Object) Handles ctrCódigo.EsperandoSelección
            Me.ChangeNotificación(Constantes.MensajeEsperandoSelección)
        End Sub

        ''' <summary>
        ''' Handles a record chosen in the code box, either from the box's own results or from the
        ''' explicit calls after a search dialog or an exact lookup match.
        ''' </summary>
        Private Sub ctrCódigo_RegistroChanged(ByVal sender As Object, ByVal instance As Object) Handles ctrCódigo.RegistroChanged
            Me.objRegistro = instance

            ' A cleared selection only restores the idle notification and returns focus. The stage
            ' is left unchanged.
            If Me.objRegistro Is Nothing Then
                Me.ChangeNotificación(Constantes.ConsultarCatálogo)
                If Me.ctrCódigo.Enabled Then Me.ctrCódigo.Focus()
                Return
            End If

            Select Case Me.DatabaseAcción
                Case DatabaseAcciónEnum.Eliminando
                    Me.FormularioAcción = FormularioAcciónEnum.Eliminar
                    Me.ControlReSet()
                    ' objRegistro is stored again after the reset so that it holds the record the
                    ' event delivered when the delete starts.
                    Me.objRegistro = instance

                    ' Only a Yes starts the background delete. Any other answer clears the
                    ' selection and returns to a fresh search.
                    If Mensajes.ShowEliminarRegistro(Me.objRegistro, Me, 0).Resultado = DialogResult.Yes Then
                        Me.BloquearControles(True)
                        Me.ChangeProgresoControl(True, True)

                        Me.ChangeNotificación(Constantes.MensajeEliminandoInformación)
                        Me.Refresh()

                        Dim objArguments As New BackgroundWorker.Argumentos
                        objArguments.Operación = BackgroundWorker.OperacionesEnum.EliminandoInformación
                        If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(objArguments)
                    Else
                        Me.ctrCódigo.RegistroSeleccionado = Nothing

                        Me.FormularioAcción = FormularioAcciónEnum.Inicio
                        Me.ControlReSet()

                        Me.FormularioAcción = FormularioAcciónEnum.Buscar
                        Me.ControlReSet()
                        Me.ctrCódigo.Focus()
                    End If
                Case DatabaseAcciónEnum.Modificando
                    ' The Eliminar reset copies the record's code and name into the boxes. The
                    ' Agregar reset then unlocks the name, so the later save runs UpdateRecord
                    ' because DatabaseAcción is still Modificando.
                    Me.FormularioAcción = FormularioAcciónEnum.Eliminar
                    Me.ControlReSet()
                    Me.objRegistro = instance

                    Me.FormularioAcción = FormularioAcciónEnum.Agregar
                    Me.ControlReSet()
                    Me.ctrNombre.Focus()
            End Select
        End Sub

        ''' <summary>
        ''' Routes the code box's search request through the button handler, so both paths share one
        ''' decision.
        ''' </summary>
        Private Sub ctrCódigo_IniciarBúsqueda(ByVal sender As Object) Handles ctrCódigo.IniciarBúsqueda
            Me.ctrCódigo.PerformButtonCustomClick()
        End Sub

        Private Sub ctrCódigo_ButtonCustomClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCódigo.ButtonCustomClick
            ' A disabled button does nothing, even when reached through PerformButtonCustomClick.
            If Me.ctrCódigo.ButtonCustom.Enabled Then
                Select Case True
                    ' With an empty code outside add mode, the user picks from a dialog instead of
                    ' a background query. Here the code is checked after Trim, so a code of only
                    ' spaces also opens the dialog.
                    Case Me.DatabaseAcción <> DatabaseAcciónEnum.Agregando AndAlso Me.ctrCódigo.Text.Trim.Length = 0
                        Me.objRegistro = Búsquedas.BuscarRegistro(Me, _
                                                                  Módulos.Aplicaciones.AplicacionesEnum.COMCFGTIP, _
                                                                  ModificadoresSqlEnum.MenorQue, _
                                                                  "99999999', '~", _
                                                                  0, _
                                                                  Constantes.ValorCero, _
                                                                  False)
                        ' Cancelling the dialog leaves the selection untouched. A pick is pushed
                        ' into the code box and handled as a selection.
                        If Me.objRegistro IsNot Nothing Then
                            Me.ctrCódigo.RegistroSeleccionado = Me.objRegistro
                            ctrCódigo_RegistroChanged(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
                        End If
                    Case Else
                        Me.BloquearControles(True)
                        Me.ChangeProgresoControl(True, True)

                        Me.ChangeNotificación(Constantes.MensajeBuscandoInformación)
                        Me.Refresh()

                        Dim objArguments As BackgroundWorker.Argumentos
                        ' Unlike the check above, this test does not trim. In add mode an empty
                        ' box fetches the next code, while a code of spaces is looked up as an
                        ' exact code.
                        If Me.DatabaseAcción = DatabaseAcciónEnum.Agregando AndAlso Me.ctrCódigo.Text.Length = 0 Then
                            objArguments = New BackgroundWorker.Argumentos()
                            objArguments.Operación = BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                        Else
                            objArguments = New BackgroundWorker.Argumentos()
                            objArguments.Operación = BackgroundWorker.OperacionesEnum.GetRegistro
                        End If
                        If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(objArguments)
                End Select
            End If
        End Sub

        ''' <summary>
        ''' Shows a character counter such as "5 de 50" while either text box has focus. The status
        ''' bar layout is recalculated only when its visibility changes.
        ''' </summary>
        Private Sub ctrCódigo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCódigo.GotFocus, ctrNombre.GotFocus
            Select Case True
                Case TypeOf sender Is TextBoxX, TypeOf sender Is PasswordTextBoxX
                    Me.ctrStatusBarCaracteresDisponibles.Text = _
                    FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)
                    If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                        Me.ctrStatusBarCaracteresDisponibles.Visible = True
                        Me.ctrStatusBar.RecalcLayout()
                    End If
            End Select
        End Sub

        Private Sub ctrCódigo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCódigo.LostFocus, ctrNombre.LostFocus
            If Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = False
                Me.ctrStatusBar.RecalcLayout()
            End If
        End Sub

        ''' <summary>
        ''' sender is late-bound, so ReadOnly, Text and MaxLength are read at run time from
        ''' whichever box raised the event.
        ''' </summary>
        Private Sub Controles_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrCódigo.TextChanged, ctrNombre.TextChanged
            If Not CBool(sender.ReadOnly) Then
                Me.Modificado = True

                Select Case True
                    Case TypeOf sender Is TextBoxX, TypeOf sender Is PasswordTextBoxX
                        Me.ctrStatusBarCaracteresDisponibles.Text = _
                            FormatNumber(sender.Text.Length, 0) & " de " & FormatNumber(sender.MaxLength, 0)
                End Select

                Me.ChangeNotificación(Constantes.ConsultarCatálogo)

                ' Saving is possible only in the Agregar stage, which the modify path also uses,
                ' and only when the trimmed name differs from ValorCero.
                Me.CanSave = CBool(Me.FormularioAcción = FormularioAcciónEnum.Agregar)
                Me.CanSave = CBool(Me.CanSave AndAlso Me.ctrNombre.Text.Trim <> Constantes.ValorCero)
                Me.ctrGuardar.Enabled = Me.CanSave
            End If
        End Sub

        ''' <summary>
        ''' One handler serves both buttons and tells them apart by sender. A hidden button's click
        ''' is ignored.
        ''' </summary>
        Private Sub ctrCancelar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click
            If Not CBool(sender.Visible = False) Then
                Select Case True
                    Case sender Is Me.ctrGuardar
                        Me.BloquearControles(True)
                        Me.ChangeProgresoControl(True, True)

                        Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                        Me.Refresh()

                        '/*****INICIO proceso de actualización de datos
                        If Me.objRegistro Is Nothing Then
                            ' A new record is created only when none was selected, which is the
                            ' add path. Its code comes from the trimmed code box, while an edited
                            ' record keeps its own code.
                            Me.objRegistro = New ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Tipos.Registro
                            Me.objRegistro.Código = Me.ctrCódigo.Text.Trim
                        End If
                        '/*****TERMINO proceso de actualización de datos

                        Me.objRegistro.Nombre = Me.ctrNombre.Text

                        Dim objArguments As New BackgroundWorker.Argumentos
                        objArguments.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación
                        If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(objArguments)
                    Case sender Is Me.ctrCancelar
                        ' Cancel only sets DialogResult. It does not reset the form's stages.
                        Me.DialogResult = Windows.Forms.DialogResult.Cancel
                End Select
            End If
        End Sub

        ''' <summary>
        ''' Runs on the worker thread. Every outcome, including a thrown exception, is packed into
        ''' the same arguments object, so RunWorkerCompleted always gets a non-null Result to read.
        ''' </summary>
        Private Sub ctrBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
            Dim objArguments As BackgroundWorker.Argumentos = e.Argument
            Try
                Select Case objArguments.Operación
                    Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    Case BackgroundWorker.OperacionesEnum.CargandoNotificaciones
                    Case BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                        objArguments.Resultado = ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Tipos.Registro.GetSiguienteCódigo()
                    Case BackgroundWorker.OperacionesEnum.GetRegistro
                        ' An empty code loads the whole collection, with no filter.
                        If Me.ctrCódigo.Text.Length = 0 Then
                            objArguments.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Tipos.Colección
                            objArguments.Resultado.LoadAll()
                        Else
                            ' Adding checks for an exact code match, to detect a duplicate before
                            ' the name is entered.
                            If Me.DatabaseAcción = DatabaseAcciónEnum.Agregando Then
                                objArguments.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Tipos.Colección
                                ' The code is escaped with MySqlHelper.EscapeString before it is
                                ' placed between the quotes of the WHERE text.
                                objArguments.Resultado.LoadAll(New Core.Database.Parámetros With {.Where = Constantes.NombreCampoCódigo & " = '" & MySqlHelper.EscapeString(Me.ctrCódigo.Text) & "'"})
                            Else
                                objArguments.Resultado = New ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Tipos.Colección
                                ' Modify and delete search by substring in the code or name,
                                ' sorted by code. For example, typing A1 builds "<code field> LIKE
                                ' '%A1%' OR <name field> LIKE '%A1%'".
                                objArguments.Resultado.LoadAll(New Core.Database.Parámetros With {.Where = Constantes.NombreCampoCódigo & " LIKE '%" & MySqlHelper.EscapeString(Me.ctrCódigo.Text) & "%' OR " & Constantes.NombreCampoNombre & " LIKE '%" & MySqlHelper.EscapeString(Me.ctrCódigo.Text) & "%'", _
                                                                                    .OrderBy = Constantes.NombreCampoCódigo})
                            End If
                        End If
                    Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                        ' The save branch follows the database action. In delete mode nothing is
                        ' written, because deletion goes through its own operation.
                        Select Case Me.DatabaseAcción
                            Case DatabaseAcciónEnum.Agregando
                                Me.objRegistro.AddRecord()
                            Case DatabaseAcciónEnum.Modificando
                                Me.objRegistro.UpdateRecord()
                        End Select
                    Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                        Me.objRegistro.DeleteRecord()
                End Select
                objArguments.OperaciónCorrecta = True
                e.Result = objArguments
            Catch ex As Exception
                objArguments.Excepción = ex
                objArguments.HasExcepción = True
                objArguments.OperaciónCorrecta = False
                e.Result = objArguments
            End Try
        End Sub

        Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
            Dim objArguments As BackgroundWorker.Argumentos = e.Result

            ' On success the form is unlocked before the per-operation state changes. On failure a
            ' MySqlException is reported to the user. Any other exception unlocks the form, is
            ' reported in a message box and leaves the form's state as it was.
            If objArguments.OperaciónCorrecta Then
                ' A successful operation clears the modified flag and unlocks the form before the
                ' stage changes below.
                Me.Modificado = False
                Me.ChangeProgresoControl(False, True)
                Me.DesbloquearControles(True)

                Select Case objArguments.Operación
                    Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    Case BackgroundWorker.OperacionesEnum.CargandoNotificaciones
                    ' After a save or delete, the form resets to Inicio and then to Buscar, so it
                    ' is ready for the next code.
                    Case BackgroundWorker.OperacionesEnum.GrabandoInformación
                        Me.FormularioAcción = FormularioAcciónEnum.Inicio
                        Me.ControlReSet()

                        Me.FormularioAcción = FormularioAcciónEnum.Buscar
                        Me.ControlReSet()

                        Me.ChangeNotificación(Constantes.ConsultarCatálogo)
                        Me.Cursor = Cursors.Default

                        Me.ctrCódigo.Focus()
                    Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                        Me.FormularioAcción = FormularioAcciónEnum.Inicio
                        Me.ControlReSet()

                        Me.FormularioAcción = FormularioAcciónEnum.Buscar
                        Me.ControlReSet()

                        Me.ChangeNotificación(Constantes.ConsultarCatálogo)
                        Me.Cursor = Cursors.Default

                        Me.ctrCódigo.Focus()
                    Case BackgroundWorker.OperacionesEnum.GetSiguienteFolio
                        ' An empty result from the next-code lookup is replaced by a seed code.
                        ' Either way, the form moves to Agregar with the focus on the name.
                        If objArguments.Resultado.ToString.Length > 0 Then
                            Me.ctrCódigo.Text = objArguments.Resultado.ToString
                            Me.ctrCódigo.Focus()

                            Me.FormularioAcción = FormularioAcciónEnum.Agregar
                            Me.ControlReSet()

                            Me.ChangeNotificación(Constantes.ConsultarCatálogo)
                            Me.Cursor = Cursors.Default

                            Me.ctrNombre.Focus()
                        Else
                            ' The seed fills the code box's MaxLength with zeros ending in 1. For
                            ' example, a MaxLength of 4 gives "0001".
                            Me.ctrCódigo.Text = New String("0"c, Me.ctrCódigo.MaxLength - 1) & "1"

                            Me.ctrCódigo.Focus()

                            Me.FormularioAcción = FormularioAcciónEnum.Agregar
                            Me.ControlReSet()

                            Me.ChangeNotificación(Constantes.ConsultarCatálogo)
                            Me.Cursor = Cursors.Default

                            Me.ctrNombre.Focus()
                        End If
                    Case BackgroundWorker.OperacionesEnum.GetRegistro
                        Select Case Me.DatabaseAcción
                            Case DatabaseAcciónEnum.Agregando
                                ' While adding, no match means the typed code is free, so the name
                                ' can be entered. Any match shows the already-exists message and
                                ' restarts the search.
                                If objArguments.Resultado Is Nothing OrElse objArguments.Resultado.Count = 0 Then
                                    Me.FormularioAcción = FormularioAcciónEnum.Agregar
                                    Me.ControlReSet()

                                    Me.ChangeNotificación(Constantes.ConsultarCatálogo)
                                    Me.Cursor = Cursors.Default

                                    Me.ctrNombre.Focus()
                                Else
                                    Mensajes.ShowRegistroYaExiste(Constantes.NombreCampoCódigo, Me, True, 0)

                                    Me.FormularioAcción = FormularioAcciónEnum.Inicio
                                    Me.ControlReSet()

                                    Me.FormularioAcción = FormularioAcciónEnum.Buscar
                                    Me.ControlReSet()

                                    Me.ChangeNotificación(Constantes.ConsultarCatálogo)
                                    Me.Cursor = Cursors.Default

                                    Me.ctrCódigo.Focus()
                                End If
                            Case DatabaseAcciónEnum.Modificando
                                ' An exact single match, where the one row's code equals the typed
                                ' text, is selected directly. An empty result reports that the
                                ' record does not exist. Anything else is listed in the code box
                                ' with code and name columns 100 and 300 wide.
                                If Me.ctrCódigo.Text.Length > 0 Then
                                    If objArguments.Resultado Is Nothing OrElse _
                                            objArguments.Resultado.Count = 0 Then

                                        Mensajes.ShowRegistroNoExiste(Constantes.NombreCampoCódigo, Me, True, 0)

                                        Me.FormularioAcción = FormularioAcciónEnum.Inicio
                                        Me.ControlReSet()

                                        Me.FormularioAcción = FormularioAcciónEnum.Buscar
                                        Me.ControlReSet()

                                        Me.ChangeNotificación(Constantes.ConsultarCatálogo)
                                        Me.Cursor = Cursors.Default

                                        Me.ctrCódigo.Focus()
                                    ElseIf Not objArguments.Resultado Is Nothing AndAlso _
                                            objArguments.Resultado.Count = 1 AndAlso _
                                            objArguments.Resultado(0).Código = Me.ctrCódigo.Text Then
                                        Me.ctrCódigo.RegistroSeleccionado = objArguments.Resultado(0)
                                        ctrCódigo_RegistroChanged(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
                                    Else
                                        Me.ctrCódigo.LoadResults(objArguments.Resultado, New String() {[Constantes].NombreCampoCódigo, [Constantes].NombreCampoNombre}, New Integer() {100, 300})
                                    End If
                                Else
                                    If Not objArguments.Resultado Is Nothing Then Me.ctrCódigo.LoadResults(objArguments.Resultado, New String() {[Constantes].NombreCampoCódigo, [Constantes].NombreCampoNombre}, New Integer() {100, 300})
                                End If
                            ' Deleting follows the same three outcomes as modifying. The selected
                            ' record then reaches the delete confirmation in
                            ' ctrCódigo_RegistroChanged.
                            Case DatabaseAcciónEnum.Eliminando
                                If Me.ctrCódigo.Text.Length > 0 Then
                                    If objArguments.Resultado Is Nothing OrElse _
                                            objArguments.Resultado.Count = 0 Then

                                        Mensajes.ShowRegistroNoExiste(Constantes.NombreCampoCódigo, Me, True, 0)

                                        Me.FormularioAcción = FormularioAcciónEnum.Inicio
                                        Me.ControlReSet()

                                        Me.FormularioAcción = FormularioAcciónEnum.Buscar
                                        Me.ControlReSet()

                                        Me.ChangeNotificación(Constantes.ConsultarCatálogo)
                                        Me.Cursor = Cursors.Default

                                        Me.ctrCódigo.Focus()
                                    ElseIf Not objArguments.Resultado Is Nothing AndAlso _
                                            objArguments.Resultado.Count = 1 AndAlso _
                                            objArguments.Resultado(0).Código = Me.ctrCódigo.Text Then
                                        Me.ctrCódigo.RegistroSeleccionado = objArguments.Resultado(0)
                                        ctrCódigo_RegistroChanged(Me.ctrCódigo, Me.ctrCódigo.RegistroSeleccionado)
                                    Else
                                        Me.ctrCódigo.LoadResults(objArguments.Resultado, New String() {[Constantes].NombreCampoCódigo, [Constantes].NombreCampoNombre}, New Integer() {100, 300})
                                    End If
                                Else
                                    Me.ctrCódigo.LoadResults(objArguments.Resultado, New String() {[Constantes].NombreCampoCódigo, [Constantes].NombreCampoNombre}, New Integer() {100, 300})
                                End If
                        End Select
                End Select
            Else
                ' A MySqlException is shown through Mensajes.ShowErrorMessage. Any other exception
                ' is shown with its message in a plain MessageBox.
                If objArguments.HasExcepción Then
                    Select Case True
                        Case TypeOf objArguments.Excepción Is MySqlException
                            Me.ChangeNotificación(Constantes.ConsultarCatálogo)
                            Me.ChangeProgresoControl(False, True)
                            Me.DesbloquearControles(True)
                            Me.Cursor = Cursors.Default
                            Mensajes.ShowErrorMessage(DirectCast(objArguments.Excepción, MySqlException), Me, _
                                                                Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False)
                        Case Else
                            Me.ChangeProgresoControl(False, True)
                            Me.DesbloquearControles(True)
                            Me.ChangeNotificación(Constantes.ConsultarCatálogo)
                            Me.Cursor = Cursors.Default
                            MessageBox.Show(Me, Constantes.MensajeErrorInesperado & vbCrLf & objArguments.Excepción.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End Select
                End If
            End If

            ' Runs after success or failure. When the completed operation's value is 0, the action
            ' is reset to Ninguna and the form closes.
            Select Case objArguments.Operación
                Case 0
                    Me.DatabaseAcción = DatabaseAcciónEnum.Ninguna
                    Me.Close()
            End Select
        End Sub

#End Region

    End Class
End Namespace
