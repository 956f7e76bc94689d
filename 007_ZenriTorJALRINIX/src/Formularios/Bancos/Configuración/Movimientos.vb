Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Movimientos
Imports ZenriTor.JALRINIX.Módulos
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports MySql.Data.MySqlClient

Namespace Formularios.Bancos.Configuración
''' <summary>
''' Catalog of bank movement types. Each list row keeps its record in Tag; the editor fields above
''' the list read from that record and write back to it, and the whole collection is loaded and
''' saved on the background worker.
''' </summary>
Public Class Movimientos

#Region " Structure "

#End Region

#Region " Declarations "

    'Declaramos la colección que se va a utilizar en la edición
    Public WithEvents objColección As Colección

    'Declaramos los valores predeterminados si los hay
    Private Const CódigoPredeterminado As Integer = 3
    Private Const NombrePredeterminado As Integer = 1
    Private Const AbreviaturaPredeterminado As Integer = 0
    Private Const TipoPredeterminado As Integer = 1
    Private Const FolioPredeterminado As Integer = 1

#End Region

#Region " Constructor "

    Public Sub New()

        MyBase.New()

        'Inicializamos todos los controles del formulario
        Call InitializeComponent()
        ' Runs after InitializeComponent because it works on the controls that call creates.
        Call InicializaControles()

    End Sub

#End Region

#Region " Form Actions "

    Private Sub Form_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        Me.Cursor = Cursors.WaitCursor

        'Barremos la colección para obtener las acciones especiales que podemos utilizar
        AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        'Verificamos los parámetros de autorización para las operaciones de grabado
        CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        ' As with adding, the presence of the parameter withdraws the right, so an empty parameter
        ' list grants add, edit and delete.
        CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        'Agregamos los controles que vamos a utilizar para el desbloqueo de controles
        ControlesABloquear.Add(ctrPanelWorkArea)
        ' These are the containers locked while a background operation runs and unlocked when it
        ' completes.
        ControlesABloquear.Add(ctrButtonsBar)

        'Agregamos los elementos al combo de tipos
        ctrTipo.Items.Add(ag.imt)
        ctrTipo.Items.Add(ag.imu)
        ' Order matters: the record's Tipo is stored as SelectedIndex + 1, and
        ' ListView_SelectedIndexChanged maps SumarAlSaldo to index 0 and DescontarDelSaldo to
        ' index 1.
        ctrTipo.SelectedIndex = 0

        'Inicializamos la variable que nos determina el estado de operación
        FormularioAcción = CatalogForm.FormularioAcciónEnum.Exploración

        'Cargamos la información del formulario
        Call CargaInformaciónFormulario()

        Me.Show()
        Me.Refresh()

    End Sub

    Private Sub Form_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Call BloquearControles(True)

        Call ChangeProgresoControl(True, True)
        Call ChangeNotificación(Constantes.MensajeCargandoInformación)

        Me.Refresh()

        Dim IOParams As New Argumentos With {.Operación = OperacionesEnum.CargandoInformación}

        ' If a job is already running, this request is dropped; the completion of that job is what
        ' unlocks the controls.
        If Not ctrBackgroundWorker.IsBusy Then
            'Obtenemos el objeto 
            ctrBackgroundWorker.RunWorkerAsync(IOParams)
        End If

    End Sub

    ''' <summary>
    ''' Enter moves to the next visible field, and on the last visible one it commits the row
    ''' through ctrActualizar.
    ''' </summary>
    Private Sub Form_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress

        Dim Cambiar As Boolean = True

        If e.KeyChar = Convert.ToChar(13) Then

            e.Handled = True

            'Cancelamos el comportamiento predeterminado
            Select Case True
                Case ctrListado Is ActiveControl
                    ctrNombre.Focus()
                Case ctrNombre Is ActiveControl
                    Me.ProcessTabKey(True)
                Case ctrAbreviatura Is ActiveControl
                    Select Case True
                        Case ctrTipo.Visible, ctrFolio.Visible
                            'Pasamos al siguiente control
                            Me.ProcessTabKey(True)
                        Case Else
                            ctrActualizar.PerformClick()
                    End Select
                Case ctrTipo Is ActiveControl
                    Select Case True
                        Case ctrFolio.Visible, ctrReporte.Visible
                            'Pasamos al siguiente control
                            Me.ProcessTabKey(True)
                        Case Else
                            ctrActualizar.PerformClick()
                    End Select
                Case ctrFolio Is ActiveControl
                    ' Cambiar is always True, so this branch is taken exactly when ctrReporte is
                    ' visible.
                    Select Case Cambiar
                        Case ctrReporte.Visible
                            'Pasamos al siguiente control
                            Me.ProcessTabKey(True)
                        Case Else
                            ctrActualizar.PerformClick()
                    End Select
                Case ctrReporte Is ActiveControl
                    Call ctrActualizar.PerformClick()
                Case Else
                    'Do Nothing
            End Select

        End If

    End Sub

    ''' <summary>
    ''' While the worker runs, closing is refused without a prompt. Otherwise unsaved changes need
    ''' an explicit Yes.
    ''' </summary>
    Private Sub Form_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        'Verificamos que no se esté ejerciendo alguna acción antes de cerrar
        If ctrBackgroundWorker.IsBusy Then
            'No permitimos el cierre
            e.Cancel = True
        Else
            'Verificamos que no existan modificaciones pendientes de grabar para cerrar
            If Modificado Then
                'Preguntamos al usuario si está seguro de cerrar sin grabar
                If Mensajes.ShowNotSaveMessage(Me, ag.ijd, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, ag.het, True, Nothing, 0).Resultado <> DialogResult.Yes Then
                    'Cancelamos el cierre
                    e.Cancel = True
                End If
            End If
        End If

    End Sub

#End Region

#Region " Form Methods "

    Private Sub CargaInformaciónFormulario()

        'Dependiendo de la acción que se vaya a atender conformamos la información del despliegue
        Select Case FormularioAcción

            Case CatalogForm.FormularioAcciónEnum.Exploración

                'Ajustamos las acciones de la barra de herramientas
                ChangeToolBarActions(False, True, False, False, False, False, False)

                'Deshabilitamos el ingreso de información
                ctrNombre.Enabled = False
                ctrAbreviatura.Enabled = False
                ctrTipo.Enabled = False
                ctrFolio.Enabled = False
                ctrReporte.Enabled = False
                ctrActualizar.Enabled = False
                ctrListado.Enabled = False

                'Limpiamos los controles de captura
                ctrNombre.Text = Constantes.EnBlanco
                ctrAbreviatura.Text = Constantes.EnBlanco
                ctrTipo.SelectedIndex = 0
                ctrFolio.Text = Constantes.EnBlanco
                ctrReporte.Value = 0

                'Limpiamos el listado de movimientos
                ctrListado.Items.Clear()

                'Reestablecemos las variables de control
                Modificado = False

            Case CatalogForm.FormularioAcciónEnum.Edición

                'Ajustamos las acciones de la barra de herramientas
                ChangeToolBarActions(CanEdit, True, False, False, False, False, False)

                'Habilitamos el ingreso de información
                ctrNombre.Enabled = True
                ctrAbreviatura.Enabled = True
                ctrTipo.Enabled = True
                ctrFolio.Enabled = True
                ctrReporte.Enabled = True
                ctrActualizar.Enabled = True
                ctrListado.Enabled = True

            ' Precondition: the collection holds at least one record, because item 0 is selected
            ' below.
            Case CatalogForm.FormularioAcciónEnum.FinalDeLoteAutorizado

                ChangeToolBarActions(False, True, False, False, False, False, False)

                'Barremos los campos y desplegamos los valores
                For Each Registro As ZenriTor.JALRINIX.Bases.Templates.Movimientos In objColección
                    Call AddItemList(Registro)
                Next

                'Seleccionamos el primer elemento del listview
                ctrListado.Items(0).Selected = True
                Call ListView_SelectedIndexChanged(ctrListado, EventArgs.Empty)

                'Pasamos el foco al listado
                ctrListado.SelectedItems(0).EnsureVisible()
                ctrListado.SelectedItems(0).Focused = True

                'Reestablecemos las variables de control
                Modificado = False

        End Select

    End Sub

    Private Function AddItemList(ByVal é As ZenriTor.JALRINIX.Bases.Templates.Movimientos) As ListViewItem

        AddItemList = Nothing

        'Declaramos las variables a utilizar
        Dim SubItems() As String = Nothing
        Dim Tipo As String = Constantes.EnBlanco
        Dim Folio As String = Constantes.EnBlanco
        Dim Reporte As String = Constantes.EnBlanco

        'Determinamos el tipo
        If é.Código <= CódigoPredeterminado AndAlso é.Código <= 0 Then
            Tipo = ag.imv
        ElseIf é.Tipo = Nothing OrElse é.Tipo = Enumeraciones.TipoMovimientosEnum.SumarAlSaldo Then
            Tipo = ag.imt
        ElseIf é.Tipo = Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo Then
            Tipo = ag.imu
        End If

        'Determinamos el folio
        If é.Código <= 1 Then
            Folio = ag.imw
        Else
            Folio = é.Folio
        End If

        'Determinamos el reporte
        If é.Código <= 1 Then
            Reporte = ag.imw
        Else
            ' Uses the same format string as ctrReporte.DisplayFormat.
            Reporte = é.Reporte.ToString(ag.imf)
        End If

        'Llenamos el bloque de elementos
        SubItems = New String() {CStr(é.Código), é.Nombre, é.Abreviatura, Tipo, Folio, Reporte}

        'Creamos el nuevo elemento y lo agregamos a la lista
        AddItemList = New ListViewItem(SubItems)
        AddItemList.Tag = é

        'Agregamos el elemento a la lista
        Call ctrListado.Items.Add(AddItemList)

    End Function

    ''' <summary>
    ''' Same display rules as AddItemList, but codes 0 and below also get Tipo set to Ninguno. This
    ''' overrides the SelectedIndex + 1 the caller assigned. Precondition: a row is selected.
    ''' </summary>
    Private Sub UpdateItemList(ByVal é As ZenriTor.JALRINIX.Bases.Templates.Movimientos)

        'Obtenemos la referencia del registro actual
        Dim itmMovimiento As ListViewItem = ctrListado.SelectedItems(0)

        'Declaramos las variables a utilizar
        Dim Tipo As String = Constantes.EnBlanco
        Dim Folio As String = Constantes.EnBlanco
        Dim Reporte As String = Constantes.EnBlanco

        'Determinamos el tipo
        If é.Código <= CódigoPredeterminado AndAlso é.Código <= 0 Then
            é.Tipo = Enumeraciones.TipoMovimientosEnum.Ninguno
            Tipo = ag.imv
        ElseIf é.Tipo = Nothing OrElse é.Tipo = Enumeraciones.TipoMovimientosEnum.SumarAlSaldo Then
            Tipo = ag.imt
        ElseIf é.Tipo = Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo Then
            Tipo = ag.imu
        End If

        'Determinamos el folio
        If é.Código <= 1 Then
            Folio = ag.imw
        Else
            Folio = é.Folio
        End If

        'Determinamos el reporte
        If é.Código <= 1 Then
            Reporte = ag.imw
        Else
            Reporte = é.Reporte.ToString(ag.imf)
        End If

        'Llenamos los datos con la información desplegada
        itmMovimiento.Tag = é
        itmMovimiento.Text = CStr(é.Código)
        itmMovimiento.SubItems(1).Text = é.Nombre
        itmMovimiento.SubItems(2).Text = é.Abreviatura
        itmMovimiento.SubItems(3).Text = Tipo
        itmMovimiento.SubItems(4).Text = Folio
        itmMovimiento.SubItems(5).Text = Reporte

    End Sub

    ''' <summary>
    ''' Column widths are fixed. The change is cancelled and the current width is put back.
    ''' </summary>
    Private Sub ListView_ColumnWidthChanging(sender As Object, e As ColumnWidthChangingEventArgs) Handles ctrListado.ColumnWidthChanging

        'Ignoramos los cambios de tamaño
        e.Cancel = True
        e.NewWidth = ctrListado.Columns(e.ColumnIndex).Width

    End Sub

    Private Sub ListView_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ctrListado.SelectedIndexChanged

        ' Loading the fields below fires TextChanged, which sets Modificado. The value is saved
        ' here and restored at the end so that only browsing does not count as a change.
        Dim blnModificado = Modificado

        'Obtenemos la referencia del Tag
        If ctrListado.SelectedItems.Count = 0 Then
            ctrCódigo.Text = ag.imx
            ctrNombre.Text = Constantes.EnBlanco
            ctrAbreviatura.Text = Constantes.EnBlanco
            ctrTipo.SelectedIndex = 0
            ctrFolio.Text = Constantes.EnBlanco
            ctrReporte.Value = 0
            'Deshabilitamos el ingreso de información
            ctrNombre.Enabled = False
            ctrAbreviatura.Enabled = False
            ctrTipo.Enabled = False
            ctrFolio.Enabled = False
            ctrReporte.Enabled = False
            ctrActualizar.Enabled = False
        Else
            Dim Movimiento As ZenriTor.JALRINIX.Bases.Templates.Movimientos = ctrListado.SelectedItems(0).Tag
            'Desplegamos la información
            ctrCódigo.Text = Movimiento.Código & ag.imy
            ctrNombre.Text = Movimiento.Nombre
            ctrAbreviatura.Text = Movimiento.Abreviatura
            ' Any other Tipo value leaves the combo on its previous selection.
            If Movimiento.Tipo = Enumeraciones.TipoMovimientosEnum.SumarAlSaldo OrElse Movimiento.Tipo = Nothing Then
                ctrTipo.SelectedIndex = 0
            ElseIf Movimiento.Tipo = Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo Then
                ctrTipo.SelectedIndex = 1
            End If
            ctrFolio.Text = Movimiento.Folio
            ' Round-trips through the display format, so that format must produce text CInt can
            ' read back.
            ctrReporte.Value = CInt(Movimiento.Reporte.ToString(ag.imf))
            'Habilitamos el ingreso de información
            ctrNombre.Enabled = True
            ctrAbreviatura.Enabled = True
            ' Type is editable only for codes above 3, and folio and report only above 1. Codes 2
            ' and 3 still show their type in the list.
            ctrTipo.Visible = (Movimiento.Código > 3)
            ctrTipo.Enabled = ctrTipo.Visible
            ctrFolio.Visible = (Movimiento.Código > 1)
            ctrFolio.Enabled = ctrFolio.Visible
            ctrReporte.Visible = (Movimiento.Código > 1)
            ctrReporte.Enabled = ctrReporte.Visible
            ctrActualizar.Enabled = True
        End If

        Modificado = blnModificado

    End Sub

#End Region

#Region " Document Actions "

    Private Sub DatabaseActonChanged() Handles Me.DatabaseActionChanged

    End Sub

    Private Sub FormularioAcciónChanged(NewAcción As String) Handles Me.ToolBarItemActionChange

    End Sub

#End Region

#Region " ToolBar "

    ''' <summary>
    ''' These parameters shadow the form's CanAddNew, CanEdit and CanDelete inside this method.
    ''' </summary>
    Private Sub ChangeToolBarActions(Optional ByVal CanSave As Boolean = True,
                                     Optional ByVal CanClose As Boolean = True,
                                     Optional ByVal CanAddNew As Boolean = True,
                                     Optional ByVal CanEdit As Boolean = True,
                                     Optional ByVal CanDelete As Boolean = True,
                                     Optional ByVal CanSearch As Boolean = True,
                                     Optional ByVal CanPrint As Boolean = True)

        'Ajustamos las acciones en la barra de herramientas
        ctrToolItemSave.Enabled = CanSave : ctrGuardar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = CanClose : ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ' Hidden toolbar items are always disabled, whatever is passed.
        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible, CanAddNew, False)
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible, CanEdit, False)
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible, CanDelete, False)
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible, CanSearch, False)
        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible, CanPrint, False)

    End Sub

#End Region

#Region " Controles Comunes "

    ''' <summary>
    ''' The status-bar text is built from properties read by name through CallByName. Renaming those
    ''' properties breaks it only at run time.
    ''' </summary>
    Private Sub Control_GotFocus(sender As Object, e As EventArgs) Handles ctrNombre.GotFocus, ctrAbreviatura.GotFocus, ctrFolio.GotFocus

        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then

            ctrStatusBarCaracteresDisponibles.Text = _
                    FormatNumber(CallByName(CallByName(sender, ag.hlh, CallType.Get), ag.hub, CallType.Get), 0) & ag.huc &
                    FormatNumber(CallByName(sender, ag.hud, CallType.Get), 0)

            'Ajustamos la visibilidad del último controldel estatus bar
            With ctrStatusBarCaracteresDisponibles
                ' RecalcLayout runs only when visibility actually flips, which avoids relayout on
                ' every focus change.
                If Not .Visible Then
                    .Visible = True
                    ctrStatusBar.RecalcLayout()
                End If
            End With


        End If

    End Sub

    Private Sub Control_LostFocus(sender As Object, e As EventArgs) Handles ctrNombre.LostFocus, ctrAbreviatura.LostFocus, ctrFolio.LostFocus

        'Ajustamos la visibilidad del último controldel estatus bar
        With ctrStatusBarCaracteresDisponibles
            If .Visible Then
                .Visible = False
                ctrStatusBar.RecalcLayout()
            End If
        End With

    End Sub

    Private Sub Control_TextChanged(sender As Object, e As EventArgs) Handles ctrNombre.TextChanged, ctrAbreviatura.TextChanged, ctrFolio.TextChanged

        ' For a Boolean property, Not followed by the comparison with True means the body runs
        ' only when the property read by name is True.
        If CBool(Not CallByName(sender, ag.hlm, CallType.Get)) <> True Then
            'Ajustamos el estado de modificación
            Modificado = True

            If TypeOf sender Is TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then

                ctrStatusBarCaracteresDisponibles.Text =
                    FormatNumber(CallByName(CallByName(sender, ag.hlh, CallType.Get), ag.hub, CallType.Get), 0) & ag.huc &
                    FormatNumber(CallByName(sender, ag.hud, CallType.Get), 0)

            End If

            ChangeNotificación(ag.hts)

            'Ajustamos la acción de grabado
            CanSave = If(CanEdit, FormularioAcción = CatalogForm.FormularioAcciónEnum.Edición, False)
            ctrGuardar.Enabled = CanSave
        End If

    End Sub

    ''' <summary>
    ''' Commits the editor values into the selected record, then moves to another row. Precondition:
    ''' a row is selected.
    ''' </summary>
    Private Sub Click_ImginateButton(sender As Object, e As EventArgs) Handles ctrActualizar.Click

        'Declaramos las variables a utilizar
        Dim TMovimiento As ZenriTor.JALRINIX.Bases.Templates.Movimientos = ctrListado.SelectedItems(0).Tag
        Dim Movimiento As ZenriTor.JALRINIX.Bases.Templates.Movimientos = TMovimiento

        'Verificamos si tenemos modificaciones para marcar como modificado
        If Movimiento.Nombre <> ctrNombre.Text OrElse Movimiento.Abreviatura <> ctrAbreviatura.Text OrElse Movimiento.Tipo <> ctrTipo.SelectedIndex + 1 OrElse Movimiento.Folio <> ctrFolio.Text OrElse Movimiento.Reporte <> ctrReporte.Value Then
            Modificado = True
        End If

        'Cargamos la información en el objeto
        Movimiento = Nothing 'Liberamos la referencia del módulo seleccionado
        TMovimiento.Nombre = ctrNombre.Text
        TMovimiento.Abreviatura = ctrAbreviatura.Text
        TMovimiento.Tipo = ctrTipo.SelectedIndex + 1

        With TMovimiento
            ' A numeric folio is left-padded with zeros to MaxLength, for example "42" becomes
            ' "0000000042". Non-numeric text is kept as typed. Setting Text here fires TextChanged
            ' again.
            If IsNumeric(ctrFolio.Text) Then
                ctrFolio.Text = Microsoft.VisualBasic.Right(New String("0", ctrFolio.MaxLength) & ctrFolio.Text.Trim, ctrFolio.MaxLength)
            End If

            .Folio = ctrFolio.Text
            .Reporte = ctrReporte.Value
        End With

        'Actualizamos la información desplegada
        Call UpdateItemList(TMovimiento)

        'Verificamos el siguiente elemento para seleccionarlo
        If ctrListado.SelectedIndices(0) + 1 >= ctrListado.Items.Count OrElse TMovimiento.Nombre = Constantes.EnBlanco Then
            ' MultiSelect is False, so setting Selected replaces the current selection.
            ctrListado.Items(0).Selected = True
        Else
            ctrListado.Items(ctrListado.SelectedIndices(0) + 1).Selected = True
        End If

        ctrListado.SelectedItems(0).EnsureVisible()
        ctrListado.SelectedItems(0).Focused = True
        ctrListado.Focus()

    End Sub

#End Region


#Region " Buttons "

    Private Sub Click_Button(sender As Object, e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click

        ' Same late-bound gate as Control_TextChanged: the body runs only when the property read
        ' by name is True.
        If CBool(Not CallByName(sender, ag.hfw, CallType.Get)) <> True Then
            Select Case True

                Case sender Is ctrGuardar

                    ' Commits the fields still in the editor into the selected record first, so
                    ' they are part of the saved collection.
                    Call ctrActualizar.PerformClick()

                    'Deshabilitamos los controles
                    Call BloquearControles(True)

                    'Desplegamos los mensajes adecuados
                    Call ChangeProgresoControl(True, True)
                    Call ChangeNotificación(Constantes.MensajeGrabandoInformación)

                    Me.Refresh()

                    'Preparamos los argumentos de la operación de grabado
                    Dim IOParams As New Argumentos With {.Operación = OperacionesEnum.GrabandoInformación}

                    ' If busy, the controls stay locked until the running job completes.
                    If Not ctrBackgroundWorker.IsBusy Then
                        'Obtenemos el objeto 
                        ctrBackgroundWorker.RunWorkerAsync(IOParams)
                    End If

                Case sender Is ctrCancelar

                    ' For a modal form this closes it, passing through Form_FormClosing and its
                    ' unsaved-changes prompt.
                    Me.DialogResult = DialogResult.Cancel


            End Select
        End If

    End Sub

#End Region

#Region " Background Worker "

    ''' <summary>
    ''' Runs off the UI thread, so it touches no controls. Success or failure is returned in
    ''' IOParams through e.Result instead of being thrown.
    ''' </summary>
    Private Sub BackgroundWorkerDoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) _
    Handles ctrBackgroundWorker.DoWork

        'Obtengo los argumentos de la operación asíncrona
        Dim IOParams As Argumentos = e.Argument

        Try
            'Verificamos que operación se está solicitando
            Select Case IOParams.Operación

                Case OperacionesEnum.CargandoInformación

                    ' Each load builds a new collection, replacing any earlier one, including
                    ' records the list still references.
                    objColección = New Colección

                    'Obtenemos la información de la tabla en modo colección
                    objColección.FillRecords(Nothing)

                Case OperacionesEnum.GrabandoInformación

                    'Grabamos los cambios
                    objColección.UpdateRecords()


            End Select

            'Asignamos los argumentos de salida
            IOParams.OperaciónCorrecta = True
            e.Result = IOParams

        Catch ex As Exception

            IOParams.Excepción = ex
            IOParams.HasExcepción = True

            'Asignamos los argumentos de salida
            IOParams.OperaciónCorrecta = False
            e.Result = IOParams

        End Try

    End Sub

    ''' <summary>
    ''' On success, a load fills the list and a save closes with Yes. The failure paths restore the
    ''' controls.
    ''' </summary>
    Private Sub BackgroundWorkerRunWorkerCompleted(sender As Object,
                                                   e As System.ComponentModel.RunWorkerCompletedEventArgs) _
    Handles ctrBackgroundWorker.RunWorkerCompleted


        'Obtenemos el resultado de la operación asíncrona
        Dim IOParams As Argumentos = e.Result

        If IOParams.OperaciónCorrecta Then

            Modificado = False

            'Reestablecemos la barra de progeso
            Call ChangeProgresoControl(False, True)

            Call DesbloquearControles(True)

            'Verificamos que operación se realizo
            Select Case IOParams.Operación
                Case OperacionesEnum.CargandoInformación

                    'Cargamos la forma de acuerdo a los parámetros
                    FormularioAcción = CatalogForm.FormularioAcciónEnum.FinalDeLoteAutorizado

                    ' FinalDeLoteAutorizado fills the list. Edición, below, then enables editing
                    ' only with edit rights and when DatabaseAcción is Edición.
                    Call CargaInformaciónFormulario()

                    'Verificamos si tiene acceso a despliegue
                    If CanEdit AndAlso DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Edición Then
                        'Desbloqueamos los controles
                        FormularioAcción = CatalogForm.FormularioAcciónEnum.Edición
                        Call CargaInformaciónFormulario()
                        'Reestablecemos las variables de control
                        Modificado = False
                        ctrListado.Focus()
                    End If

                    'Reestablecemos el mensaje predeterminado
                    Call ChangeNotificación(ag.hts)
                    'Ajustamos el cursor a su estado original
                    Me.Cursor = Cursors.Default
                    ' Success paths exit here and skip the trailing check on Operación.
                    Exit Sub

                Case OperacionesEnum.GrabandoInformación

                    With Me
                        ' Modificado was cleared above, so this close does not raise the
                        ' unsaved-changes prompt.
                        .DialogResult = DialogResult.Yes
                    End With
                    Exit Sub

            End Select

        ElseIf IOParams.HasExcepción Then

            'Verificamos que no hayan surgido complicaciones
            If TypeOf IOParams.Excepción Is MySqlException Then

                'Habilitamos los controles
                Call ChangeNotificación(ag.hts)
                Call ChangeProgresoControl(False, True)
                Call DesbloquearControles(True)

                'Ajustamos el cursor a su estado original
                Me.Cursor = Cursors.Default

                'Desplegamos el mensaje al usuario
                Call Mensajes.ShowErrorMessage(CType(IOParams.Excepción, MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, ag.het, True, Nothing, 0)

            Else
                'Reestablecemos cualquier mensaje
                Call ChangeNotificación(ag.hts)
                ' Exceptions other than MySqlException restore the controls and show their own
                ' message.
                Call ChangeProgresoControl(False, True)
                Call DesbloquearControles(True)
                'Ajustamos el cursor a su estado original
                Me.Cursor = Cursors.Default
                Call Mensajes.ShowErrorMessage(IOParams.Excepción, Me, Constantes.MensajeErrorInesperado)
            End If
        End If

        ' Reached only on failure or an unmatched operation. The form closes when Operación still
        ' holds its default value.
        If IOParams.Operación = Nothing Then

            DatabaseAcción = CatalogForm.DatabaseAcciónEnum.Ninguna

            'Cerramos el formulario
            Call Me.Close()

        End If

    End Sub

#End Region

#Region " Commit Changes "


#End Region

End Class
End Namespace
