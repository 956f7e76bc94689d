Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms.Templates.CatalogForm
Imports ZenriTor.JALRINIX.Bases.Templates
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.Configuración.Movimientos
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Enumeraciones
Imports TipoMovimientos = ZenriTor.JALRINIX.Bases.Templates.Movimientos

Namespace Formularios.Inventarios.Configuración

    ''' <summary>
    ''' Formulario que permite establecer los movimientos en las operaciones diarias.
    ''' </summary>
    Public Class Movimientos

#Region "Constantes"

        ''' <summary>
        ''' Codes at or below this value keep their type fixed.
        ''' </summary>
        Private Const DefaultCódigo As Integer = 6 'Código por abajo del cual los movimientos no se pueden editar.

        Private Const DefaultNombre As Integer = 0
        Private Const DefaultTipo As Integer = 0
        Private Const DefaultFolio As Integer = 0
        Private Const DefaultReporte As Integer = 0

#End Region

#Region "Propiedades"

        ''' <summary>
        ''' Colección de Movimientos que se administran dentro del sistema.
        ''' </summary>
        Public WithEvents objColección As Colección

#End Region

#Region "Métodos y Funciones"
#Region "Inicio"

        Public Sub New()

            ' Llamada necesaria para el diseñador.
            InitializeComponent()

            ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
            InicializaControles()

        End Sub

        '''<summary>Ejecuta los procesos de inicialización del formulario.</summary>
        Private Sub Movimientos_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

            Me.Cursor = Cursors.WaitCursor

            AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)

            ' The permission is granted when the parameter is absent from the user's action list.
            ' The list names the actions that are withheld.
            CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
            CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
            CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

            ' These panels are locked and unlocked around each background operation.
            ControlesABloquear.Add(Me.ctrPanelWorkArea)
            ControlesABloquear.Add(Me.ctrButtonsBar)

            Me.ctrTipo.Items.Add(My.Resources.Entidades.Configuración.Movimientos.SumaEnElSaldo)

            Me.ctrTipo.Items.Add(My.Resources.Entidades.Configuración.Movimientos.RestaEnElSaldo)

            ' Index 0 (add to the balance) is the default type.
            Me.ctrTipo.SelectedIndex = 0

            FormularioAcción = FormularioAcciónEnum.Ninguno

            InicializaControlesPorFormularioAcción()

            ' The form is painted before Shown starts the load.
            Me.Show()
            Me.Refresh()

        End Sub

        ''' <summary>
        ''' Ejecuta las rutinas necesarias para la carga de controles.
        ''' </summary>
        ''' <param name="sender">Los objetos centinela que identifican el objeto que ejecuta el evento.</param>
        ''' <param name="e">Los datos de los argumentos del evento.</param>
        ''' <remarks>
        ''' Se obtiene la información necesaria para iniciar la presentación de la información del formulario.
        ''' </remarks>
        Private Sub Movimientos_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

            '  Se bloquean los controles.
            BloquearControles(True)

            ' Se inicia el progreso del control.
            ChangeProgresoControl(True, True)

            ' Cambia el texto del mensaje.
            ChangeNotificación(Constantes.MensajeCargandoInformación)

            ' Se actualiza la forma.
            Me.Refresh()

            ' The operation travels to DoWork and comes back as the result. The completion handler
            ' uses it to decide what to do.
            Dim objParams As New Argumentos

            objParams.Operación = OperacionesEnum.CargandoInformación

            ' Se obtienen los datos de los movimientos.
            If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objParams)

        End Sub

        Private Sub Movimientos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

            Dim blnPermitirRegistrosSinMovimientosAsignados As Boolean = True

            If e.KeyChar = Convert.ToChar(Keys.Return) Then

                e.Handled = True

                ' Select Case True runs the first branch whose condition holds. Enter moves focus
                ' to the next field, or commits the row from its last editable field.
                Select Case True

                    Case Me.ActiveControl Is ctrListado

                        ctrNombre.Focus()

                    Case Me.ActiveControl Is ctrNombre

                        MyBase.ProcessTabKey(True)

                    Case Me.ActiveControl Is ctrAbreviatura

                        Dim bolCamposEspeciales As Boolean = True

                        ' Enter moves on while Tipo or Folio is visible. Otherwise it commits the
                        ' row.
                        Select Case bolCamposEspeciales

                            Case ctrTipo.Visible, ctrFolio.Visible

                                MyBase.ProcessTabKey(True)

                            Case Else

                                Me.ctrActualizar.PerformClick()

                        End Select

                    Case Me.ActiveControl Is ctrTipo

                        Dim bolCamposEspeciales As Boolean = True

                        Select Case bolCamposEspeciales

                            Case ctrFolio.Visible, ctrReporte.Visible

                                MyBase.ProcessTabKey(True)

                            Case Else

                                Me.ctrActualizar.PerformClick()

                        End Select

                    Case Me.ActiveControl Is ctrFolio

                        ' Enter moves on to Reporte when it is visible. Otherwise it commits the
                        ' row.
                        Select Case blnPermitirRegistrosSinMovimientosAsignados

                            Case ctrReporte.Visible

                                MyBase.ProcessTabKey(True)

                            Case Else

                                Me.ctrActualizar.PerformClick()

                        End Select

                    Case Me.ActiveControl Is ctrReporte

                        Me.ctrActualizar.PerformClick()

                End Select

            End If

        End Sub

        Private Sub Movimientos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

            'Si se está ejecutando el background se cancela el evento de cerrado.
            If ctrBackgroundWorker.IsBusy Then
                ' Closing is refused while a load or save runs. This keeps the work from being cut
                ' off and keeps its completion off a closed form.
                e.Cancel = True
                Exit Sub
            End If

            ' Si se ha modificado la información de la forma se pide la confirmación para salirse de la edición.
            If Modificado Then
                ' The form closes only when the user answers Yes. Any other answer keeps the
                ' unsaved edits on screen.
                If Not Mensajes.ShowNotSaveMessage(Me, My.Resources.Forms.CloseModifiedItem_Message, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, My.Resources.Forms.IDZenriTor, True, Nothing, 0).Resultado = DialogResult.Yes Then e.Cancel = True
            End If

        End Sub
#End Region


#Region "Herramientas grupo Edición"

        Private Sub InicializaControlesPorFormularioAcción()

            Select Case FormularioAcción

                ' Ninguno clears and disables everything until the background load completes.
                Case FormularioAcciónEnum.Ninguno

                    SetStateToolItems(enabledSave:=False, enabledNew:=False, enabledEdit:=False, enabledDelete:=False, enabledSearch:=False, enabledPrint:=False)

                    'Panel derecho
                    ctrNombre.Enabled = False
                    ctrAbreviatura.Enabled = False
                    ctrTipo.Enabled = False
                    ctrFolio.Enabled = False
                    ctrReporte.Enabled = False
                    ctrActualizar.Enabled = False

                    'Listado
                    ctrListado.Enabled = False

                    'Panel Izquierdo
                    ctrNombre.Text = My.Resources.Generales.TerminoNa
                    ctrAbreviatura.Text = My.Resources.Generales.TerminoNa
                    ctrTipo.SelectedIndex = 0
                    ctrFolio.Text = My.Resources.Generales.TerminoNa
                    ' The report editor accepts 0 to 999.
                    ctrReporte.Value = 0

                    'Listado
                    ctrListado.Items.Clear()

                    Modificado = False

                Case FormularioAcciónEnum.Edición

                    ' Only Save follows the edit permission. New, edit, delete, search and print
                    ' stay disabled on this screen.
                    SetStateToolItems(enabledSave:=CanEdit, enabledNew:=False, enabledEdit:=False, enabledDelete:=False, enabledSearch:=False, enabledPrint:=False)

                    'Panel derecho
                    ctrNombre.Enabled = True
                    ctrAbreviatura.Enabled = True
                    ctrTipo.Enabled = True
                    ctrFolio.Enabled = True
                    ctrReporte.Enabled = True
                    ctrActualizar.Enabled = True

                    'Listado
                    ctrListado.Enabled = True

                Case FormularioAcciónEnum.Listado

                    SetStateToolItems(enabledSave:=False, enabledNew:=False, enabledEdit:=False, enabledDelete:=False, enabledSearch:=False, enabledPrint:=False)

                    'Creación de los elementos del listado del formulario
                    For Each objMovimiento As TipoMovimientos In objColección

                        CreaElementoListado(objMovimiento)

                    Next

                    'Seleccionar el primer elemento
                    ctrListado.Items(0).Selected = True
                    ' The handler is called directly so the editors hold the first movement before
                    ' it is focused.
                    ctrListado_SelectedIndexChanged(ctrListado, EventArgs.Empty)

                    'Asegurar que el elemento seleccionado es visible en el listado.
                    ctrListado.SelectedItems(0).EnsureVisible()
                    ctrListado.SelectedItems(0).Focused = True

                    Modificado = False

            End Select

        End Sub

#End Region

#Region "Elementos del listado del formulario"
        'Métodos usados para la creación y asignación de los elementos del listado del formulario.
        Private Function CreaElementoListado(ByVal objMovimiento As TipoMovimientos) As ListViewItem

            Dim newItem As ListViewItem = Nothing
            Dim arrElementoListado As String() = Nothing
            Dim strTipo As String = My.Resources.Generales.TerminoNa
            Dim strFolio As String = My.Resources.Generales.TerminoNa
            Dim strReporte As String = My.Resources.Generales.TerminoNa


            'Códigos inferiores a DefaultCódigo no pueden ser modificados ni borrados
            'y su tipo es Ninguno.
            If objMovimiento.Código <= DefaultCódigo AndAlso objMovimiento.Código <= 0 Then
                strTipo = My.Resources.Entidades.Configuración.Movimientos.TipoDefault
            ElseIf objMovimiento.Tipo = Nothing OrElse objMovimiento.Tipo = Enumeraciones.TipoMovimientosEnum.SumarAlSaldo Then
                strTipo = My.Resources.Entidades.Configuración.Movimientos.SumaEnElSaldo
            ElseIf objMovimiento.Tipo = Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo Then
                strTipo = My.Resources.Entidades.Configuración.Movimientos.RestaEnElSaldo
            End If

            ' Codes of zero or less show N/A for folio and report, whatever the object holds.
            If objMovimiento.Código <= 0 Then
                strFolio = My.Resources.Generales.TerminoNa
            Else
                strFolio = objMovimiento.Folio
            End If

            If objMovimiento.Código <= 0 Then
                strReporte = My.Resources.Generales.TerminoNa
            Else
                strReporte = objMovimiento.Reporte.ToString(My.Resources.Entidades.Configuración.Movimientos.Propiedades.Reporte.Formato)
            End If

            'Creación del elemento del listado del formulario
            arrElementoListado = New String() {objMovimiento.Código, objMovimiento.Nombre, objMovimiento.Abreviatura, strTipo, strFolio, strReporte}

            'Creación del elemento del listado del formulario
            newItem = New ListViewItem(arrElementoListado)

            'Asignación de propiedades al elemento del listado del formulario
            newItem.Tag = objMovimiento


            'Se agrega el elemento ListView al Listado del formulario
            ctrListado.Items.Add(newItem)


            Return newItem

        End Function

        Private Sub ActualizarElementoListado(objMovimiento As TipoMovimientos)
            Dim itmElementoActualizado As ListViewItem = ctrListado.SelectedItems(0)
            Dim strTipo As String = My.Resources.Generales.TerminoNa
            Dim strFolio As String = My.Resources.Generales.TerminoNa
            Dim strReporte As String = My.Resources.Generales.TerminoNa


            'Códigos inferiores a DefaultCódigo no pueden ser modificados ni borrados
            'y su tipo es Ninguno.
            If objMovimiento.Código <= DefaultCódigo AndAlso objMovimiento.Código <= 0 Then
                objMovimiento.Tipo = Enumeraciones.TipoMovimientosEnum.Ninguno
                strTipo = My.Resources.Entidades.Configuración.Movimientos.TipoDefault
            ElseIf objMovimiento.Tipo = Nothing OrElse objMovimiento.Tipo = Enumeraciones.TipoMovimientosEnum.SumarAlSaldo Then
                strTipo = My.Resources.Entidades.Configuración.Movimientos.SumaEnElSaldo
            ElseIf objMovimiento.Tipo = Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo Then
                strTipo = My.Resources.Entidades.Configuración.Movimientos.RestaEnElSaldo
            End If

            If objMovimiento.Código <= 0 Then
                strFolio = My.Resources.Generales.TerminoNa
            Else
                strFolio = objMovimiento.Folio
            End If

            If objMovimiento.Código <= 0 Then
                strReporte = My.Resources.Generales.TerminoNa
            Else
                strReporte = objMovimiento.Reporte.ToString(My.Resources.Entidades.Configuración.Movimientos.Propiedades.Reporte.Formato)
            End If

            'Se actualiza el Objeto asociado al elemento del listado
            itmElementoActualizado.Tag = objMovimiento

            'Se actualizan las propiedades del elemento a actualizar.
            itmElementoActualizado.Text = objMovimiento.Código
            itmElementoActualizado.SubItems(1).Text = objMovimiento.Nombre
            itmElementoActualizado.SubItems(2).Text = objMovimiento.Abreviatura
            itmElementoActualizado.SubItems(3).Text = strTipo
            itmElementoActualizado.SubItems(4).Text = strFolio
            ' The subitem order matches the columns: code, name, abbreviation, type, folio,
            ' report.
            itmElementoActualizado.SubItems(5).Text = strReporte

        End Sub

        ''' <summary>
        ''' Evita que el usuario pueda ejecutar cambios en el ancho de las columnas
        ''' del listado del formulario.
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        Private Sub ctrListado_ColumnWidthChanging(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnWidthChangingEventArgs) Handles ctrListado.ColumnWidthChanging

            ' Column widths are fixed. Any drag is cancelled and the current width is kept.
            e.Cancel = True
            e.NewWidth = ctrListado.Columns(e.ColumnIndex).Width

        End Sub

#End Region

#Region "Edición"

        Private Sub ctrListado_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrListado.SelectedIndexChanged

            ' Filling the editors below raises their TextChanged handlers, which can change
            ' Modificado. The saved value is restored at the end, so a plain selection change
            ' never counts as an edit.
            Dim bolModificado As Boolean = Modificado

            If ctrListado.SelectedItems.Count = 0 Then
                ctrCódigo.Text = My.Resources.Forms.Inventarios.Configuración.Movimientos.TextoSinDatosCódigo
                ctrNombre.Text = My.Resources.Generales.TerminoNa
                ctrAbreviatura.Text = My.Resources.Generales.TerminoNa
                ctrTipo.SelectedIndex = 0
                ctrFolio.Text = My.Resources.Generales.TerminoNa
                ctrReporte.Value = 0

                ctrNombre.Enabled = False
                ctrAbreviatura.Enabled = False
                ctrTipo.Enabled = False
                ctrFolio.Enabled = False
                ctrReporte.Enabled = False
                ' With no selection, every editor and the commit button are disabled, so nothing
                ' can be written to a missing item.
                ctrActualizar.Enabled = False
            Else

                Dim objMovimientos As TipoMovimientos = ctrListado.SelectedItems(0).Tag

                ctrCódigo.Text = objMovimientos.Código & My.Resources.Forms.Inventarios.Configuración.Movimientos.TextoSeleccionadoObsoletoCódigo
                ctrNombre.Text = objMovimientos.Nombre
                ctrAbreviatura.Text = objMovimientos.Abreviatura
                ' An unset type (Nothing) is shown as adding to the balance. It is written back as
                ' SelectedIndex + 1 on the next update.
                If objMovimientos.Tipo = Enumeraciones.TipoMovimientosEnum.SumarAlSaldo OrElse objMovimientos.Tipo = Nothing Then
                    ctrTipo.SelectedIndex = 0
                ElseIf objMovimientos.Tipo = Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo Then
                    ctrTipo.SelectedIndex = 1
                End If
                ctrFolio.Text = objMovimientos.Folio
                ' The report number goes through the resource format and back through CInt. That
                ' format must produce digits only, or the conversion throws.
                ctrReporte.Value = CInt(objMovimientos.Reporte.ToString(My.Resources.Entidades.Configuración.Movimientos.Propiedades.Reporte.Formato))

                ctrNombre.Enabled = True
                ctrAbreviatura.Enabled = True
                ' The type can only be changed for codes above DefaultCódigo. Folio and report can
                ' only be changed for codes above zero.
                ctrTipo.Visible = objMovimientos.Código > DefaultCódigo
                ctrTipo.Enabled = ctrTipo.Visible
                ctrFolio.Visible = objMovimientos.Código > 0
                ctrFolio.Enabled = ctrFolio.Visible
                ctrReporte.Visible = objMovimientos.Código > 0
                ctrReporte.Enabled = ctrReporte.Visible
                ctrActualizar.Enabled = True
            End If

            Modificado = bolModificado

        End Sub

#End Region

#Region "Modificación de elementos"

        Private Sub Movimientos_DatabaseActionChanged() Handles Me.DatabaseActionChanged

        End Sub

        Private Sub ChangeNotification(pStrMessage As String) Handles Me.ToolBarItemActionChange

        End Sub

        Private Sub SetStateToolItems(Optional enabledSave As Boolean = True, Optional enabledSaveAs As Boolean = True, Optional enabledNew As Boolean = True, Optional enabledEdit As Boolean = True, Optional enabledDelete As Boolean = True, Optional enabledSearch As Boolean = True, Optional enabledPrint As Boolean = True)

            ctrToolItemSave.Enabled = enabledSave
            ' The bottom buttons mirror the toolbar state so both stay in step.
            ctrGuardar.Enabled = ctrToolItemSave.Enabled
            ' enabledSaveAs drives both Close and Cancel. Callers that omit it leave Cancel
            ' enabled.
            ctrToolItemClose.Enabled = enabledSaveAs
            ctrCancelar.Enabled = ctrToolItemClose.Enabled
            ' A hidden toolbar item always stays disabled, whatever argument is passed.
            ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, enabledNew)
            ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, enabledEdit)
            ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, enabledDelete)
            ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, enabledSearch)
            ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, enabledPrint)

        End Sub

        Private Sub ctrControles_GotFocus(sender As Object, e As EventArgs) Handles ctrNombre.GotFocus, ctrAbreviatura.GotFocus, ctrFolio.GotFocus

            Select Case True

                Case TypeOf sender Is TextBoxX, TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX

                    ' Shows the used and maximum lengths. For example, three letters in Nombre
                    ' (MaxLength 25) show 3 and 25 around the resource text.
                    ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & My.Resources.Generales.TextoCaracteresDisponibles & FormatNumber(sender.MaxLength, 0)

                    'Si es la primera vez que el control es Enter, se muestra el control de caracteres disponibles.
                    If ctrStatusBarCaracteresDisponibles.Visible = False Then

                        ctrStatusBarCaracteresDisponibles.Visible = True
                        ctrStatusBar.RecalcLayout()

                    End If
            End Select

        End Sub

        Private Sub ctrControles_LostFocus(sender As Object, e As EventArgs) Handles ctrNombre.LostFocus, ctrAbreviatura.LostFocus, ctrFolio.LostFocus

            If ctrStatusBarCaracteresDisponibles.Visible = True Then

                ctrStatusBarCaracteresDisponibles.Visible = False
                ctrStatusBar.RecalcLayout()

            End If

        End Sub

        Private Sub ctrControles_TextChanged(sender As Object, e As EventArgs) Handles ctrNombre.TextChanged, ctrAbreviatura.TextChanged, ctrFolio.TextChanged

            If sender.Readonly Then Exit Sub

            Modificado = True

            Select Case True

                Case TypeOf sender Is TextBoxX, TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX

                    ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & My.Resources.Generales.TextoCaracteresDisponibles & FormatNumber(sender.MaxLength, 0)

            End Select

            ChangeNotificación(My.Resources.Generales.Modificado)

            ' Save becomes available only in Edición mode and only for users who may edit.
            CanSave = (CanEdit AndAlso FormularioAcción = FormularioAcciónEnum.Edición)

            ctrGuardar.Enabled = CanSave

        End Sub

        ''' <summary>
        ''' Guarda los datos en memoria del objeto depositado en el elemento del listado.
        ''' </summary>
        ''' <param name="sender">Los objetos centinela que identifican el objeto que ejecuta el evento.</param>
        ''' <param name="e">Los datos de los argumentos del evento.</param>
        Private Sub ctrActualizar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrActualizar.Click

            ' A selected item is required. ctrActualizar is disabled whenever the list has no
            ' selection.
            Dim objMovimiento As TipoMovimientos = CType(ctrListado.SelectedItems(0).Tag, TipoMovimientos)

            Dim objMovimientoOriginal As TipoMovimientos

            'Se almacena el objeto original
            objMovimientoOriginal = objMovimiento

            'Se verifica si los controles tienen cambios respecto al objeto original
            If objMovimientoOriginal.Nombre <> ctrNombre.Text OrElse objMovimientoOriginal.Abreviatura <> ctrAbreviatura.Text OrElse objMovimientoOriginal.Tipo <> ctrTipo.SelectedIndex + 1 OrElse objMovimientoOriginal.Folio <> ctrFolio.Text OrElse objMovimientoOriginal.Reporte <> ctrReporte.Value Then Modificado = True

            objMovimientoOriginal = Nothing

            'Se asignan las propiedades del control a la clase Movimientos
            With objMovimiento

                'Nombre
                .Nombre = ctrNombre.Text

                'Abreviatura
                .Abreviatura = ctrAbreviatura.Text

                'Tipo
                .Tipo = ctrTipo.SelectedIndex + 1

                'Folio
                If IsNumeric(ctrFolio.Text) Then ctrFolio.Text = Strings.Right(New String("0"c, ctrFolio.MaxLength) & ctrFolio.Text.Trim, ctrFolio.MaxLength)

                .Folio = ctrFolio.Text

                'Reporte
                .Reporte = ctrReporte.Value

                'Se actualiza el elemento de la lista con las propiedades del objeto Movimientos.
                ActualizarElementoListado(objMovimiento)
                ' With 5 items, updating index 3 moves the selection to index 4, while updating
                ' index 4 returns it to index 0. A name equal to the N/A term also returns to the
                ' first item.
                If ctrListado.SelectedIndices(0) + 1 >= ctrListado.Items.Count OrElse .Nombre = My.Resources.Generales.TerminoNa Then
                    ctrListado.Items(0).Selected = True
                Else
                    ctrListado.Items(CInt(ctrListado.SelectedIndices(0) + 1)).Selected = True
                End If
                ctrListado.SelectedItems(0).EnsureVisible()
                ctrListado.SelectedItems(0).Focused = True
                ctrListado.Focus()
            End With

        End Sub

#End Region

#Region "Guardar"

        Private Sub ctrCancelar_GuardarGuardarComo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click

            ' Clicks on a hidden button are ignored.
            If sender.Visible = False Then Exit Sub

            ' Identifica el botón que disparó el evento.
            Select Case True

                Case sender Is ctrGuardar

                    ' The pending editor values are first committed into the selected movement, so
                    ' UpdateRecords includes them.
                    ctrActualizar.PerformClick()

                    BloquearControles(True)

                    ' Se inicia el progreso del control.
                    ChangeProgresoControl(True, True)

                    ' Cambia el texto del mensaje.
                    ChangeNotificación(Constantes.MensajeGrabandoInformación)

                    ' Se actualiza la forma.
                    Me.Refresh()

                    Dim objParams As New Argumentos

                    objParams.Operación = OperacionesEnum.GrabandoInformación

                    ' Graba la información de los movimientos.
                    If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objParams)

                Case sender Is ctrCancelar

                    ' Setting DialogResult closes the form, and FormClosing still asks if there
                    ' are unsaved edits.
                    DialogResult = Windows.Forms.DialogResult.Cancel

            End Select

        End Sub

#End Region

#End Region

#Region "Background Worker"

        ''' <summary>
        ''' Inicia el proceso de consulta y modificación en el hilo secundario.
        ''' </summary>
        ''' <param name="sender">Los objetos centinela que identifican el objeto que ejecuta el evento.</param>
        ''' <param name="e">Los datos de los argumentos del evento.</param>
        Private Sub DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

            Dim objParams As Argumentos = CType(e.Argument, Argumentos)

            Try
                Select Case objParams.Operación

                    Case OperacionesEnum.CargandoInformación

                        'Obtención de la colección de Movimientos
                        objColección = New Colección
                        ' This rebuilds the collection from the database.
                        objColección.FillRecords(Nothing)

                    Case OperacionesEnum.GrabandoInformación

                        'Actualización de la colección de Movimientos
                        objColección.UpdateRecords()

                End Select
                ' Every path sets e.Result, so RunWorkerCompleted can always read the operation
                ' and its outcome. Exceptions are carried in objParams instead of escaping DoWork.
                objParams.OperaciónCorrecta = True
                e.Result = objParams
            Catch ex As Exception
                objParams.Excepción = ex
                objParams.HasExcepción = True
                objParams.OperaciónCorrecta = False
                e.Result = objParams
            End Try

        End Sub

        Private Sub RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

            Dim objParams As Argumentos = CType(e.Result, Argumentos)

            If objParams.OperaciónCorrecta Then
                ' Modificado is cleared before a successful save sets DialogResult. Otherwise the
                ' close it triggers would ask about unsaved changes.
                Modificado = False
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)

                Select Case objParams.Operación

                    Case OperacionesEnum.CargandoInformación

                        FormularioAcción = FormularioAcciónEnum.Listado

                        InicializaControlesPorFormularioAcción()

                        ' The editors are enabled only for users who may edit, and only when the
                        ' database action is Edición. Otherwise the form stays in Listado.
                        If CanEdit AndAlso DatabaseAcción = DatabaseAcciónEnum.Edición Then

                            FormularioAcción = FormularioAcciónEnum.Edición

                            InicializaControlesPorFormularioAcción()

                            ' Switching to Edición does not reset Modificado itself, so it is
                            ' cleared again after the list is built.
                            Modificado = False

                            ctrListado.Focus()
                        End If

                        ChangeNotificación(Constantes.MensajeCamposObligatoriosNuevo)

                        Me.Cursor = Cursors.Default
                        Exit Sub

                    Case OperacionesEnum.GrabandoInformación

                        ' Yes tells the caller that the movements were written.
                        DialogResult = Windows.Forms.DialogResult.Yes

                End Select
            Else
                If objParams.HasExcepción Then
                    ' A MySQL exception shows its details. Other failures restore the controls and
                    ' cursor and show their message.
                    If TypeOf objParams.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                        ChangeNotificación(Constantes.MensajeCamposObligatoriosNuevo)
                        ChangeProgresoControl(False, True)
                        DesbloquearControles(True)
                        Me.Cursor = Cursors.Default
                        Mensajes.ShowErrorMessage(CType(objParams.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, My.Resources.Forms.IDZenriTor, True, Nothing, 0)
                    Else
                        ChangeNotificación(Constantes.MensajeCamposObligatoriosNuevo)
                        ChangeProgresoControl(False, True)
                        DesbloquearControles(True)
                        Me.Cursor = Cursors.Default
                        Mensajes.ShowErrorMessage(objParams.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, My.Resources.Forms.IDZenriTor, True, Nothing, 0)
                    End If
                End If
            End If

            ' Reached for a load only when it failed (CargandoInformación is 0, Nothing): the database action is reset and the
            ' form closes.
            If objParams.Operación = Nothing Then
                DatabaseAcción = Nothing
                Me.Close()
            End If

        End Sub

#End Region

    End Class

End Namespace
