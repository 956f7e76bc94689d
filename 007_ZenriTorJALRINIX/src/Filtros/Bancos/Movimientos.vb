' Shows a filter dialog for bank movement reports and returns the chosen filters to the caller in
' objRetorno. The user picks an account, a date range, movement types and statuses. When the form
' is shown, a background worker loads the movement types. On completion, one checkable item is
' built per type, and ctrTipo_Click and ctrEstatus_Click keep the selected codes as
' comma-separated text in the Tag of ctrTipo and ctrEstatus. ctrAceptar is enabled only while both
' Tags are non-empty. Accepting turns the Tags, account and dates into a Where clause, an OrderBy
' and the query text, then returns DialogResult.Yes. A failed load closes the form.
Imports DevComponents.DotNetBar
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes

Namespace Filtros.Bancos
Public Class Movimientos

    Inherits Core.Forms.Templates.CatalogForm
    ''' <summary>
    ''' Filled only by the ctrAceptar branch: account range, display dates, Where, OrderBy and
    ''' ConsultaSql. The caller should read it only after DialogResult.Yes.
    ''' </summary>
    Public objRetorno As New Módulos.Aplicaciones.FiltrosReturn
    ''' <summary>
    ''' Filled on the worker thread in DoWork and read on the UI thread in RunWorkerCompleted to
    ''' build the ctrTipo items. No other member touches it.
    ''' </summary>
    Private colRegistros As New Database.Módulos.Bancos.Configuración.Movimientos.Colección

    Public Sub New()

        MyBase.New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        MyBase.InicializaControles()

        ' Shrinks the zoom image to 12 by 12 pixels so it fits the account box's search button.
        ctrDelRegistro.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.zoom_100, 12, 12)

    End Sub

#Region "Eventos de la forma"

    Private Sub Movimientos_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        '-----------------------------------------------------------------------
        'Definiendo la forma
        '-----------------------------------------------------------------------
        Me.Cursor = Cursors.WaitCursor

        ' Permissions come from the working user's parameters for ClaveAutorizada.
        Me.AccionesEspeciales = Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        ' Each Can flag is the negation of Contains, so the presence of a parameter in the user's
        ' list turns that action off.
        Me.CanAddNew = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroAgregar)
        Me.CanEdit = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEditar)
        Me.CanDelete = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEliminar)

        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ctrNombreDelRegistro.Text = Constantes.ValorNulo
        ' The default range runs from January 1 of the current year at midnight to the current
        ' moment.
        ctrDelFecha.Value = DateSerial(DateAndTime.Now.Year, 1, 1)
        ctrAlFecha.Value = DateAndTime.Now

        ' Each status item's Tag holds a code, the pleca text and a label. ctrEstatus_Click splits
        ' the Tag on '|' and reads index 0 as the filter code and index 1 as the caption label.
        ' Active starts checked and Cancelado starts unchecked.
        Dim buttonTieneMovimientos As New ButtonItem()
        buttonTieneMovimientos.AutoCheckOnClick = True
        buttonTieneMovimientos.AutoCollapseOnClick = False
        buttonTieneMovimientos.Text = My.Resources.Resources.IconoDobleBullet & Constantes.EstatusActivo & My.Resources.Resources.vblf
        buttonTieneMovimientos.Tag = Constantes.EstatusActivo & My.Resources.Resources.pleca & My.Resources.Resources.Activo
        buttonTieneMovimientos.Checked = True
        ' AutoCheckOnClick toggles Checked on each click, and AutoCollapseOnClick False keeps the
        ' popup open for several picks. Hooking CheckedChanged rebuilds the filter on every
        ' toggle.
        AddHandler buttonTieneMovimientos.CheckedChanged, AddressOf ctrEstatus_Click

        Dim buttonSinMovimientos As New ButtonItem()
        buttonSinMovimientos.AutoCheckOnClick = True
        buttonSinMovimientos.AutoCollapseOnClick = False
        buttonSinMovimientos.Text = My.Resources.Resources.IconoDobleBullet & Constantes.EstatusCancelado & My.Resources.Resources.vblf
        buttonSinMovimientos.Tag = Constantes.EstatusCancelado & My.Resources.Resources.pleca & My.Resources.Resources.Cancelado
        buttonSinMovimientos.Checked = False
        AddHandler buttonSinMovimientos.CheckedChanged, AddressOf ctrEstatus_Click

        ctrEstatus.SubItems.Add(buttonTieneMovimientos)
        ctrEstatus.SubItems.Add(buttonSinMovimientos)
        ctrEstatus.Refresh()

        ' Builds ctrEstatus.Tag and its caption once from the default selection. With only Active
        ' checked, the Tag is just the EstatusActivo code.
        ctrEstatus_Click(buttonTieneMovimientos, System.EventArgs.Empty)

        ctrEstatus.Enabled = True

        Me.Show()
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Locks the form and shows progress before starting the load. The IsBusy test avoids calling
    ''' RunWorkerAsync on a worker that is still running, which BackgroundWorker rejects with an
    ''' exception.
    ''' </summary>
    Private Sub Movimientos_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        Me.BloquearControles(True)
        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()

        Dim ArgumentosWorker As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}

        If Not ctrBackgroundWorker.IsBusy Then
            ctrBackgroundWorker.RunWorkerAsync(ArgumentosWorker)
        End If

    End Sub

    Private Sub Movimientos_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress

        ' Enter acts as field navigation. An empty account box opens the search, other fields move
        ' focus forward, and the end date wraps back to the account box.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then

            e.Handled = True

            Select Case True
                Case Me.ActiveControl Is ctrDelRegistro
                    If ctrDelRegistro.Text = Constantes.ValorNulo Then
                        ctrDelRegistro.PerformButtonCustomClick()
                    Else
                        Me.ProcessTabKey(True)
                    End If
                Case Me.ActiveControl Is ctrTipo
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrDelFecha
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrAlFecha
                    ctrDelRegistro.Focus()
            End Select

        End If

    End Sub

    Private Sub Movimientos_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            ' SuppressKeyPress keeps F6 from reaching the focused control. The search only opens
            ' when the account box has focus.
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True
                Select Case True
                    Case Me.ActiveControl Is ctrDelRegistro
                        ctrDelRegistro.PerformButtonCustomClick()
                End Select
        End Select

    End Sub

    Private Sub Movimientos_ToolBarItemActionChange(Optional ByVal Save As Boolean = True, Optional ByVal Close As Boolean = True, Optional ByVal [New] As Boolean = True, Optional ByVal Edit As Boolean = True, Optional ByVal Delete As Boolean = True, Optional ByVal Search As Boolean = True, Optional ByVal Print As Boolean = True) Handles Me.ToolBarItemActionChange

        ' Save and Close are mirrored onto ctrAceptar and ctrCancelar. Hidden toolbar items below
        ' stay disabled whatever argument arrives.
        ctrToolItemSave.Enabled = Save
        Me.ctrAceptar.Enabled = ctrToolItemSave.Enabled

        ctrToolItemClose.Enabled = Close
        Me.ctrCancelar.Enabled = ctrToolItemClose.Enabled

        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible, [New], False)
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible, Edit, False)
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible, Delete, False)
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible, Search, False)
        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible, Print, False)

    End Sub

    Private Sub Movimientos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    Private Sub Movimientos_DatabaseActionChanged() Handles Me.DatabaseActionChanged
    End Sub

    Private Sub Movimientos_StatusBarNotifyChange(Mensaje As String)

    End Sub

#End Region

#Region "Eventos de los Formularios"

    Private Sub ctrButtonsBar_Click(sender As Object, e As System.EventArgs) Handles ctrCancelar.Click, ctrAceptar.Click, ctrAño.Click, ctrMes.Click, ctrSemana.Click, ctrDía.Click

        ' One handler serves accept, cancel and the four range shortcuts. A click on a disabled
        ' sender is ignored.
        If Not sender.Enabled Then Exit Sub

        Select Case True
            Case sender Is ctrCancelar

                ' Setting DialogResult ends a modally shown dialog. objRetorno is left as it was.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel

            Case sender Is ctrAceptar

                Me.BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Me.Refresh()

                'Mostrando el cursor en modo de espera
                Me.Cursor = Cursors.WaitCursor

                ' Condición grows piece by piece from the account, types, date range and status.
                ' Each piece after the first is joined with the AndLow text.
                Dim Condición As String = ValorNulo
                ' Initial and final account are set to the same value: the code alone, or the
                ' code, banon_ban and the name once a name was chosen through the search.
                If ctrNombreDelRegistro.Text = Constantes.ValorNulo Then
                    objRetorno.RegistroInicial = ctrDelRegistro.Text
                    objRetorno.RegistroFinal = ctrDelRegistro.Text
                Else
                    objRetorno.RegistroInicial = ctrDelRegistro.Text & My.Resources.Resources.banon_ban & ctrNombreDelRegistro.Text
                    objRetorno.RegistroFinal = ctrDelRegistro.Text & My.Resources.Resources.banon_ban & ctrNombreDelRegistro.Text
                End If

                If ctrDelRegistro.Text <> Constantes.ValorNulo Then
                    ' Typed account text is passed through MySqlHelper.EscapeString before it is
                    ' placed inside the quoted SQL value.
                    Condición = My.Resources.Resources.AndLow & MySql.Data.MySqlClient.MySqlHelper.EscapeString(ctrDelRegistro.Text) & Database.Módulos.Sql.Registro.DOBLEComilla
                End If

                Dim Tipos As String = ValorNulo
                Dim Tipo As String

                ' ctrTipo.Tag holds the comma-separated codes from ctrTipo_Click. ctrAceptar is
                ' only enabled while this Tag is non-empty, so ToString here does not meet
                ' Nothing. The first code opens with logotipo_orígen, later ones are added with
                ' AndLowIn, and one closing parenthesis follows the loop.
                For Each Valor As String In ctrTipo.Tag.ToString.Split(","c)
                    Valor = Valor.Trim
                    If Tipos = ValorNulo Then
                        Tipos = My.Resources.Resources.logotipo_orígen & Valor & Database.Módulos.Sql.Registro.DOBLEComilla
                    Else
                        Tipos += My.Resources.Resources.AndLowIn & Valor & Database.Módulos.Sql.Registro.DOBLEComilla
                    End If
                Next

                If Tipos <> ValorNulo Then
                    Tipos += My.Resources.Resources.cerrar_parentesis
                    If Condición = ValorNulo Then
                        Condición = Tipos
                    Else
                        Condición += My.Resources.Resources.AndLow & Tipos
                    End If
                End If

                ' The returned dates use the FechaLocal format. The SQL below formats the same
                ' values with FechaDiaHoraMaquina.
                objRetorno.FechaInicial = ctrDelFecha.Value.ToString(Módulos.Constantes.FechaLocal)
                objRetorno.FechaFinal = ctrAlFecha.Value.ToString(Módulos.Constantes.FechaLocal)

                ' The date range is always added, opening with the fecha text when Condición is
                ' still empty and with AndHI otherwise. This guarantees Condición is non-empty
                ' from here on.
                If Condición = ValorNulo Then
                    Condición = My.Resources.Resources.fecha & Format(Me.ctrDelFecha.Value, Módulos.Constantes.FechaDiaHoraMaquina) & My.Resources.Resources.AndOp & Format(Me.ctrAlFecha.Value, Módulos.Constantes.FechaDiaHoraMaquina) & Database.Módulos.Sql.Registro.DOBLEComilla & My.Resources.Resources.cerrar_parentesis
                Else
                    Condición += My.Resources.Resources.AndHI & Format(Me.ctrDelFecha.Value, Módulos.Constantes.FechaDiaHoraMaquina) & My.Resources.Resources.AndOp & Format(Me.ctrAlFecha.Value, Módulos.Constantes.FechaDiaHoraMaquina) & Database.Módulos.Sql.Registro.DOBLEComilla & My.Resources.Resources.cerrar_parentesis
                End If

                Tipo = Constantes.ValorNulo
                ' Status codes come from ctrEstatus.Tag and are joined with OrLowC, where the type
                ' codes used AndLowIn.
                For Each Valor As String In ctrEstatus.Tag.ToString.Split(","c)
                    Valor = Valor.Trim
                    If Tipo = ValorNulo Then
                        Tipo = My.Resources.Resources.estatus & Valor & Database.Módulos.Sql.Registro.DOBLEComilla
                    Else
                        Tipo += My.Resources.Resources.OrLowC & Valor & Database.Módulos.Sql.Registro.DOBLEComilla
                    End If
                Next

                If Tipo <> ValorNulo Then
                    Tipo += My.Resources.Resources.cerrar_parentesis
                    If Condición = ValorNulo Then
                        Condición = Tipo
                    Else
                        Condición += My.Resources.Resources.AndLow & Tipo
                    End If
                End If

                'Configurando los parámetros del Reporte
                objRetorno.Parámetros.Where = My.Resources.Resources.sucursal_igual & Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & Database.Módulos.Sql.Registro.DOBLEComilla
                ' The Where always starts with the working branch code. Since the date clause
                ' makes Condición non-empty, the AndNew part is in practice always appended.
                If Condición <> ValorNulo Then
                    objRetorno.Parámetros.Where += My.Resources.Resources.AndNew & Condición & My.Resources.Resources.cerrar_parentesis
                End If
                objRetorno.Parámetros.OrderBy = My.Resources.Resources.mov_ban & My.Resources.Resources.guion_it & My.Resources.Resources.logotipo_codigo

                'Recuperando la instrucción SQL Correcta para cargar la información del reporte desde la base de datos
                objRetorno.ConsultaSql = Database.Módulos.Bancos.Documentos.Registro.GetSentenciaSelectForReports(Nothing)

                ' Clears the modified flag and restores the UI before returning Yes, so the caller
                ' sees a settled form.
                Me.Modificado = False

                Me.DesbloquearControles(True)

                ChangeProgresoControl(False, True)

                ChangeNotificación(Constantes.ValorNulo)

                Me.Cursor = Cursors.Default

                Me.DialogResult = Windows.Forms.DialogResult.Yes

            Case sender Is ctrDía
                ' The start is today's midnight and the end is the current moment, as in the other
                ' shortcuts. Setting the start first fires ctrDelRegistro_TextChanged, which
                ' raises ctrAlFecha.MinDate before the end is assigned.
                ctrDelFecha.Value = DateAndTime.Today
                ctrAlFecha.Value = DateAndTime.Now
            Case sender Is ctrSemana
                Dim dia As Date = DateAndTime.Today
                While dia.DayOfWeek <> DayOfWeek.Monday
                    dia = dia.AddDays(-1)
                End While
                ' The loop walks back to the most recent Monday, which is today when today is
                ' Monday. A Sunday steps back 6 days. The start is at midnight of that Monday.
                ctrDelFecha.Value = dia
                ctrAlFecha.Value = DateAndTime.Now
            Case sender Is ctrMes
                ' DateSerial with day 1 gives midnight on the first day of the current month.
                ctrDelFecha.Value = DateSerial(DateAndTime.Now.Year, DateAndTime.Now.Month, 1)
                ctrAlFecha.Value = DateAndTime.Now
            Case sender Is ctrAño
                ' Same as the Load default: January 1 of this year up to now.
                ctrDelFecha.Value = DateSerial(DateAndTime.Now.Year, 1, 1)
                ctrAlFecha.Value = DateAndTime.Now

        End Select

    End Sub

    Private Sub ctrDelRegistro_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrDelRegistro.ButtonCustomClick

        ' The search returns Nothing or a record. Only a record with a non-empty code is applied.
        If Not sender.ButtonCustom.Enabled Then Exit Sub

        Dim Reg As New Database.Módulos.Bancos.Cuentas.Registro

        Reg = Módulos.Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.BANCTA, Core.Database.Enumeraciones.ModificadoresSqlEnum.UsuariosAcceso, My.Resources.Resources.FiltroParaSubPropietario, 0, Constantes.ValorNulo, False)

        If Not Reg Is Nothing Then

            If Reg.Código <> Constantes.ValorNulo Then

                ' Order matters here. Setting Text fires ctrDelRegistro_TextChanged, which clears
                ' the name label and the Tag, so the name is written afterwards.
                sender.Text = Reg.Código
                sender.Registro = Reg
                ctrNombreDelRegistro.Text = Reg.Nombre

                ' The box now has text, so the simulated Enter takes the ProcessTabKey branch and
                ' moves focus on instead of reopening the search.
                Movimientos_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Return)))

            End If

        End If

    End Sub

    Private Sub ctrDelRegistro_GotFocus(sender As Object, e As System.EventArgs) Handles ctrDelRegistro.GotFocus, ctrDelFecha.GotFocus, ctrAlFecha.GotFocus, ctrEstatus.GotFocus, ctrTipo.GotFocus

        ' Only TextBoxX and PasswordTextBoxX senders get the count of used characters against
        ' MaxLength. For example, 4 typed characters in a box with MaxLength 10 show 4, the
        ' diagonal_sep text, then 10.
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & My.Resources.Resources.diagonal_sep & FormatNumber(sender.MaxLength, 0)
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If

    End Sub

    Private Sub ctrDelRegistro_LostFocus(sender As Object, e As System.EventArgs) Handles ctrDelRegistro.LostFocus, ctrDelFecha.LostFocus, ctrAlFecha.LostFocus, ctrEstatus.LostFocus, ctrTipo.LostFocus

        ' The status bar is only relaid out when the panel's visibility actually changes.
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If

    End Sub

    Private Sub ctrEstatus_Click(sender As Object, e As System.EventArgs)

        Dim Filtro As String = Constantes.ValorNulo
        Dim Texto As String = Constantes.ValorNulo

        For Each item As ButtonItem In ctrEstatus.SubItems

            If item.Checked Then
                If Texto = Constantes.ValorNulo Then
                    Filtro = item.Tag.ToString.Split("|"c)(0)
                    Texto = item.Tag.ToString.Split("|"c)(1)
                Else
                    Texto = Filtro
                    Filtro += My.Resources.Resources.coma & item.Tag.ToString.Split("|"c)(0)
                    Texto += My.Resources.Resources.coma & item.Tag.ToString.Split("|"c)(0)
                End If
            End If

        Next item

        ctrEstatus.Tag = Filtro

        If Texto = Constantes.ValorNulo Then
            Texto = Constantes.Todos
        End If
        ctrEstatus.Text = My.Resources.Resources.Estatus_dp & Texto & My.Resources.Resources.fin_parentesis

        ' Reuses the shared change handler to mark the form modified and recompute whether
        ' ctrAceptar is enabled. The handler exits early when the sender is not Visible.
        ctrDelRegistro_TextChanged(ctrEstatus, System.EventArgs.Empty)

    End Sub

    Private Sub ctrTipo_Click(sender As Object, e As System.EventArgs)

        Dim Filtro As String = Constantes.ValorNulo
        Dim Texto As String = Constantes.ValorNulo

        ' Same rebuild for movement types. The Tag collects each checked item's Código, and the
        ' caption takes the item text before the first ']' with the corchete text removed.
        For Each item As ButtonItem In ctrTipo.SubItems

            If item.Checked Then
                If Texto = Constantes.ValorNulo Then
                    Filtro = item.Tag
                    Texto = item.Text.Split("]"c)(0).Replace(My.Resources.Resources.corchete, Constantes.ValorNulo)
                Else
                    Filtro = Filtro & My.Resources.Resources.coma & item.Tag
                    Texto = Texto & My.Resources.Resources.coma & item.Text.Split("]"c)(0).Replace(My.Resources.Resources.corchete, Constantes.ValorNulo)
                End If
            End If

        Next item

        ctrTipo.Tag = Filtro

        If Texto = Constantes.ValorNulo Then
            Texto = Constantes.Todos
        End If
        ' The caption reuses the Estatus_dp prefix, as the status caption does.
        ctrTipo.Text = My.Resources.Resources.Estatus_dp & Texto & My.Resources.Resources.fin_parentesis

        ctrDelRegistro_TextChanged(ctrTipo, System.EventArgs.Empty)

    End Sub

    Private Sub ctrDelRegistro_TextChanged(sender As Object, e As System.EventArgs) Handles ctrDelRegistro.TextChanged, ctrDelFecha.ValueChanged, ctrAlFecha.ValueChanged

        ' Shared by text, date and selection changes. A sender that is not Visible causes no
        ' change at all.
        If Not sender.Visible Then Exit Sub

        Me.Modificado = True

        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & My.Resources.Resources.diagonal_sep & FormatNumber(sender.MaxLength, 0)
        End If

        ChangeNotificación(Constantes.MensajeModificado)

        Select Case True
            Case sender Is ctrDelRegistro
                ' Typing in the account box discards the previously chosen name and Tag, so a name
                ' survives only when it is set after the text, as the search handler does.
                ctrDelRegistro.Tag = Constantes.ValorNulo
                ctrNombreDelRegistro.Text = Constantes.ValorNulo
            Case sender Is ctrDelFecha
                ' Keeps the end date from going before the start date.
                ctrAlFecha.MinDate = ctrDelFecha.Value
        End Select

        'habilitará el botón de guardar
        ctrAceptar.Enabled = ctrTipo.Tag IsNot Nothing AndAlso ctrTipo.Tag <> Constantes.ValorNulo AndAlso ctrEstatus.Tag IsNot Nothing AndAlso ctrEstatus.Tag <> Constantes.ValorNulo

    End Sub

#End Region

#Region "Eventos del los BackGroundWorker"

    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        ' Runs on the worker thread and only loads records. Any exception is stored in the
        ' arguments instead of escaping, so RunWorkerCompleted always finds an Argumentos in
        ' e.Result.
        Dim ArgumentosWorker As Clases.BackgroundWorker.Argumentos = e.Argument

        Try
            Select Case ArgumentosWorker.Operación

                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                    ' Loads movement types matching ClavePredeterminada, ordered by type and then
                    ' description.
                    colRegistros.FillRecords(New Core.Database.Parámetros With {.Where = Database.Módulos.Bancos.Configuración.Movimientos.ClavePredeterminada, .OrderBy = Database.Módulos.Bancos.Configuración.Movimientos.TipoPredeterminado & My.Resources.Resources.guion_it & Database.Módulos.Bancos.Configuración.Movimientos.DescripciónValorPredeterminado})

            End Select

            ArgumentosWorker.OperaciónCorrecta = True
            e.Result = ArgumentosWorker

        Catch ex As Exception
            ArgumentosWorker.Excepción = ex
            ArgumentosWorker.HasExcepción = True
            ArgumentosWorker.OperaciónCorrecta = False
            e.Result = ArgumentosWorker
        End Try

    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        Dim ArgumentosWorker As Clases.BackgroundWorker.Argumentos = e.Result

        ' OperaciónCorrecta is False only when the catch in DoWork ran, so the failure path always
        ' has HasExcepción set.
        If ArgumentosWorker.OperaciónCorrecta Then

            Me.Modificado = False

            ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)

            Select Case ArgumentosWorker.Operación

                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                    ' Adds one item per loaded type, all checked, with the type Código as Tag and
                    ' CheckedChanged wired to ctrTipo_Click.
                    For Each reg As Database.Módulos.Bancos.Configuración.Movimientos.Registro In colRegistros

                        Dim buttonTodos As New ButtonItem
                        buttonTodos.AutoCheckOnClick = True
                        buttonTodos.AutoCollapseOnClick = False
                        buttonTodos.Text = My.Resources.Resources.corchete & reg.Abreviatura & My.Resources.Resources.corchete_cierre & My.Resources.Resources.texto_color & reg.Nombre
                        buttonTodos.Tag = reg.Código
                        buttonTodos.Checked = True
                        AddHandler buttonTodos.CheckedChanged, AddressOf ctrTipo_Click

                        ctrTipo.SubItems.Add(buttonTodos)
                    Next reg

                    ctrTipo.Refresh()

                    ' One call is enough because ctrTipo_Click reads every SubItem, not its
                    ' sender. With no types loaded, the Tag stays Nothing and ctrAceptar stays
                    ' disabled.
                    If ctrTipo.SubItems.Count > 0 Then
                        ctrTipo_Click(ctrTipo.SubItems(0), System.EventArgs.Empty)
                    End If

                    ctrTipo.Enabled = True
                    ctrDelRegistro.Focus()

                    'Cambiando el texto de información
                    Me.ChangeNotificación(Constantes.ValorNulo)

                    Me.Cursor = Cursors.Default

                    ' Leaving here on success skips the closing block at the end.
                    Exit Sub

            End Select

        Else

            If ArgumentosWorker.HasExcepción Then

                ' Database errors and any other error show a message. Any failure then falls through
                ' to close the dialog below.
                If TypeOf ArgumentosWorker.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    'Cambiando el texto de información
                    Me.ChangeNotificación(Constantes.ValorNulo)

                    'Desbloquea los controles
                    ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)

                    Me.Cursor = Cursors.Default

                    ' The cast picks the ShowErrorMessage call that takes a MySqlException. The
                    ' other branch passes the general exception.
                    Mensajes.ShowErrorMessage(CType(ArgumentosWorker.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, My.Resources.Resources.TítuloError, True, Nothing, 0)
                Else
                    'Cambiando el texto de información
                    Me.ChangeNotificación(Constantes.ValorNulo)

                    'Desbloquea los controles
                    ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)

                    Me.Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(ArgumentosWorker.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, My.Resources.Resources.TítuloError, True, Nothing, 0)

                End If

            End If

        End If

        'Cerrando la forma
        If ArgumentosWorker.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
            ' Reached only when loading failed, since success exits earlier. The database action
            ' is reset to Nada before the form closes.
            Me.DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Nada
            Me.Close()
        End If

    End Sub

#End Region

End Class
End Namespace
