' Loads a catalog of movement records into a list, lets the user edit the selected one in side
' fields, and saves the whole collection in one pass. Loading and saving run on a
' BackgroundWorker: Me_Shown starts the load, DoWork fills or updates objColección, and
' RunWorkerCompleted moves the form from Consulta to NuevoRegistro and, with edit rights and an
' Editar action, to Modificación. Edits go first into the element held in the selected
' ListViewItem's Tag and the row text, and reach the database only when Guardar runs
' UpdateRecords. The Modificado flag, shared by every handler, decides whether closing asks for
' confirmation.
Namespace Formularios.Compras.Configuración
Public Class Movimientos
  Inherits Core.Forms.Templates.CatalogForm

  ''' <summary>
  ''' These codes are compared with each element's Código to pick which fields apply and what the
  ''' grid shows, e.g. only codes above 6 show the Tipo selector, and codes 3 and 4 get no folio.
  ''' </summary>
  Private Const cIntOperaciónAgregarSaldoProveedores As Integer = 6
  Private Const cIntOperaciónAgregarSaldoBancos As Integer = 0
  Private Const cIntOperaciónEntrada As Integer = 2
  Private Const cIntOperacionesGrupo1 As Integer = 0
  Private Const cIntOperacionesGrupo2 As Integer = 0
  Private Const cIntOperaciónSinFolio1 As Integer = 3
  Private Const cIntOperaciónSinFolio2 As Integer = 4

  ''' <summary>
  ''' Holds the loaded records; it is created in DoWork during the load, read on the UI thread to
  ''' fill the list, and written back by the save operation, so its elements are the same objects
  ''' stored in the ListViewItem tags.
  ''' </summary>
  Public WithEvents objColección As ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Movimientos.Colección

  Public Sub New()
    ' Necesario para el Diseñador de Windows Forms
    InitializeComponent()

    ' Agregue la inicialización después de la llamada a InitializeComponent().
    InicializaControles()
  End Sub

#Region "Control_Events"

  ''' <summary>
  ''' Sets permissions and starts in Consulta with everything disabled and empty; the data itself is
  ''' loaded later from Me_Shown.
  ''' </summary>
  Private Sub Me_Load() Handles Me.Load
    Me.Cursor = Cursors.WaitCursor

    ' Cargar los permisos / privilegios del formulario
    AccionesEspeciales = Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
    ' A right is granted when its parameter is absent from the user's action list, so the Contains
    ' result is negated for adding, editing and deleting.
    CanAddNew = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
    CanEdit = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
    CanDelete = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)

    ' Agregar los botones a bloquear en el progreso del backgroundworker
    ControlesABloquear.Add(ctrPanelWorkArea)
    ControlesABloquear.Add(ctrButtonsBar)

    ' Cargar el tipo de movimientos
    ctrTipo.Items.Add(My.Resources.Etiquetas.MovimientosTipoSumarAlSaldo)
    ctrTipo.Items.Add(My.Resources.Etiquetas.MovimientosTipoDescontarDelSaldo)
    ' Index 0 is the add-to-balance label and index 1 the subtract label; the selection handler
    ' and ctrActualizar_Click rely on this order.
    ctrTipo.SelectedIndex = 0

    ' Consulta makes HabilitaControles disable and clear all fields until the background load
    ' finishes.
    FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Consulta

    ' Limpiar controles
    HabilitaControles()

    ' Refrescar la forma
    Me.Show()
    Me.Refresh()

  End Sub

  ''' <summary>
  ''' Locks the work area and buttons, shows progress, and starts the load on the worker; the rest
  ''' happens in RunWorkerCompleted.
  ''' </summary>
  Private Sub Me_Shown() Handles Me.Shown

    ' Cargar la lista de formularios
    BloquearControles(True)
    ChangeProgresoControl(True, True)
    ChangeNotificación(Módulos.Constantes.MensajeCargandoInformación)
    Me.Refresh()

    ' Agregar los argumentos para el background worker
    Dim objArguments As New JALRINIX.Clases.BackgroundWorker.Argumentos
    objArguments.Operación = JALRINIX.Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

    ' Iniciar el thread para el background worker
    If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objArguments)

  End Sub

  ''' <summary>
  ''' Enter moves through the fields in order but skips hidden ones; when no visible field follows,
  ''' it clicks ctrActualizar so the edit is applied to the list.
  ''' </summary>
  Private Sub Me_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
    Dim blnTabEnabled As Boolean = True

    ' Validar si fue presionada la tecla "Enter" (equivale con la tabulación)
    If e.KeyChar = Convert.ToChar(Keys.Enter) Then
      e.Handled = True

      Select Case True
        Case Me.ActiveControl Is ctrListado
          ctrNombre.Focus()
          Exit Sub
        Case Me.ActiveControl Is ctrNombre
          Me.ProcessTabKey(True)
          Exit Sub
        Case Me.ActiveControl Is ctrAbreviatura
          Select Case True
            ' From Abreviatura, tabbing continues if any later field is visible; e.g. for code 2
            ' Tipo, Folio and Reporte are all hidden, so Enter applies the edit right away.
            Case ctrTipo.Visible, ctrFolio.Visible, ctrReporte.Visible
              Me.ProcessTabKey(True)
            Case Else
              ctrActualizar.PerformClick()
          End Select
          Exit Sub
        Case Me.ActiveControl Is ctrTipo
          Select Case True
            Case ctrFolio.Visible, ctrReporte.Visible
              Me.ProcessTabKey(True)
            Case Else
              ctrActualizar.PerformClick()
          End Select
          Exit Sub
        Case Me.ActiveControl Is ctrFolio
          Select Case True
            Case ctrReporte.Visible
              Me.ProcessTabKey(True)
            Case Else
              ctrActualizar.PerformClick()
          End Select
          Exit Sub
        Case Me.ActiveControl Is ctrReporte
          ctrActualizar.PerformClick()
          Exit Sub
      End Select

    End If

  End Sub

  ''' <summary>
  ''' Closing is refused while the worker runs, since the worker would still touch the form and
  ''' objColección.
  ''' </summary>
  Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    ' Validar que el backgroundworker no esté ejecutando ninguna accíón.
    If ctrBackgroundWorker.IsBusy Then
      e.Cancel = True
      Exit Sub
    End If

    ' Validar si el formulario esta modificado
    If Modificado Then
      ' Unsaved changes close the form only if the user answers Yes; any other answer cancels the
      ' close.
      If Módulos.Mensajes.ShowNotSaveMessage(Me, My.Resources.Mensajes.MensajeConfirmarSaldosRoles, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, My.Resources.Etiquetas.PalabraGracias, True, Nothing, 0).Resultado <> DialogResult.Yes Then
        e.Cancel = True
        Exit Sub
      End If
    End If

  End Sub

#End Region

#Region "Functiones_Base"

  ''' <summary>
  ''' Applies the current FormularioAcción: Consulta clears and disables, NuevoRegistro fills the
  ''' list from objColección, and Modificación enables editing.
  ''' </summary>
  Private Sub HabilitaControles()

    ' Limpiar el control antes de cargar elementos
    Select Case FormularioAcción
      Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Consulta
        AdministrarControles(False, True, False, False, False, False, False)

        ctrNombre.Enabled = False
        ctrAbreviatura.Enabled = False
        ctrTipo.Enabled = False
        ctrFolio.Enabled = False
        ctrReporte.Enabled = False

        ctrActualizar.Enabled = False
        ctrListado.Enabled = False

        ctrNombre.Text = My.Resources.Constantes.cStrCadenaVacía
        ctrAbreviatura.Text = My.Resources.Constantes.cStrCadenaVacía
        ctrTipo.SelectedIndex = 0
        ctrFolio.Text = My.Resources.Constantes.cStrCadenaVacía
        ctrReporte.Value = 0
        ctrListado.Items.Clear()

        ' Clearing the text fields fires ctrControles_TextChanged, which sets Modificado, so it is
        ' reset after the clearing.
        Modificado = False

      Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Modificación

        AdministrarControles(CanEdit, True, False, False, False, False, False)

        ctrNombre.Enabled = True
        ctrAbreviatura.Enabled = True
        ctrTipo.Enabled = True
        ctrFolio.Enabled = True
        ctrReporte.Enabled = True

        ctrActualizar.Enabled = True
        ctrListado.Enabled = True

      Case Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.NuevoRegistro
        ' Cargar los elementos
        AdministrarControles(False, True, False, False, False, False, False)
        ' Each element becomes one row whose Tag keeps the element, so later edits change the
        ' collection objects directly.
        For Each objElemento As Bases.Templates.Movimientos In objColección
          CargarElementoListado(objElemento)
        Next

        ' Seleccionar el primer elemento del listview y cargarlo
        ctrListado.Items.Item(0).Selected = True
        ctrListado_SelectedIndexChanged(ctrListado, EventArgs.Empty)
        ctrListado.SelectedItems.Item(0).EnsureVisible()
        ctrListado.SelectedItems.Item(0).Focused = True
        Modificado = False

    End Select

  End Sub

  ''' <summary>
  ''' Builds a row with six columns (Código, Nombre, Abreviatura, Tipo, Folio, Reporte), adds it to
  ''' the list and returns it.
  ''' </summary>
  Private Function CargarElementoListado(objElemento As Bases.Templates.Movimientos) As ListViewItem
    Dim objItem As ListViewItem = Nothing
    Dim strElementos As String() = Nothing

    Dim strTipo As String = My.Resources.Constantes.cStrCadenaVacía
    Dim strFolio As String = My.Resources.Constantes.cStrCadenaVacía
    Dim strReporte As String = My.Resources.Constantes.cStrCadenaVacía

    ' Validar si se es el movimiento de agregar saldo para los proveedores, la cuenta de bancos o si es un movimiento de entrada
    If objElemento.Código <= cIntOperaciónAgregarSaldoProveedores AndAlso objElemento.Código <= cIntOperaciónEntrada Then
      strTipo = My.Resources.Etiquetas.MovimientosTipoNinguno
    Else
      ' An element whose Tipo is Ninguno but whose code is above 2 is shown as adding to the
      ' balance, which matches combo index 0.
      If objElemento.Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.Ninguno OrElse objElemento.Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.SumarAlSaldo Then
        strTipo = My.Resources.Etiquetas.MovimientosTipoSumarAlSaldo
      ElseIf objElemento.Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo Then
        strTipo = My.Resources.Etiquetas.MovimientosTipoDescontarDelSaldo
      End If
    End If

    ' Validar que no sea el movimiento de entrada $0.00
    If objElemento.Código <= cIntOperacionesGrupo1 OrElse objElemento.Código = cIntOperaciónSinFolio1 OrElse objElemento.Código = cIntOperaciónSinFolio2 Then
      strFolio = My.Resources.Constantes.cStr_Guión
    Else
      strFolio = objElemento.Folio
    End If

    ' Validar que no sea un registro nuevo.
    If objElemento.Código <= 0 Then
      strReporte = My.Resources.Constantes.cStr_Guión
    Else
      ' The report number is shown through the format resource only for codes above 0.
      strReporte = objElemento.Reporte.ToString(My.Resources.Constantes.cStrFormatoCódigoReporte)
    End If

    ' Agregar el elemento al listview
    strElementos = {objElemento.Código, objElemento.Nombre, objElemento.Abreviatura, strTipo, strFolio, strReporte}
    ' The Tag is what the selection handler, ctrActualizar_Click and ActualizarElementoListado
    ' read the element back from.
    objItem = New ListViewItem(strElementos) With {.Tag = objElemento}
    ctrListado.Items.Add(objItem)

    ' Regresar el objeto con el listview item
    Return objItem

  End Function

  ''' <summary>
  ''' Redraws the selected row after an edit using the same column rules as CargarElementoListado,
  ''' and always works on the first selected item.
  ''' </summary>
  Private Sub ActualizarElementoListado(objElemento As Bases.Templates.Movimientos)
    ' Obtener el elemento seleccionado
    Dim objItem As ListViewItem = ctrListado.SelectedItems.Item(0)
    Dim strTipo As String = My.Resources.Constantes.cStrCadenaVacía
    Dim strFolio As String = My.Resources.Constantes.cStrCadenaVacía
    Dim strReporte As String = My.Resources.Constantes.cStrCadenaVacía

    ' Validar si se es el movimiento de agregar saldo para los proveedores, la cuenta de bancos o si es un movimiento de entrada
    If objElemento.Código <= cIntOperaciónAgregarSaldoProveedores AndAlso objElemento.Código <= cIntOperaciónEntrada Then
      ' For codes up to 2 the element's Tipo is reset to Ninguno, overwriting what
      ' ctrActualizar_Click set from the combo; e.g. code 2 with index 1 selected is saved as
      ' Ninguno.
      objElemento.Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.Ninguno
      strTipo = My.Resources.Etiquetas.MovimientosTipoNinguno
    Else
      If objElemento.Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.Ninguno OrElse objElemento.Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.SumarAlSaldo Then
        strTipo = My.Resources.Etiquetas.MovimientosTipoSumarAlSaldo
      ElseIf objElemento.Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo Then
        strTipo = My.Resources.Etiquetas.MovimientosTipoDescontarDelSaldo
      End If
    End If

    ' Validar que no sea el movimiento de entrada $0.00
    If objElemento.Código <= cIntOperacionesGrupo1 OrElse objElemento.Código = cIntOperaciónSinFolio1 OrElse objElemento.Código = cIntOperaciónSinFolio2 Then
      strFolio = My.Resources.Constantes.cStr_Guión
    Else
      strFolio = objElemento.Folio
    End If

    ' Validar que no sea un registro nuevo.
    If objElemento.Código <= 0 Then
      strReporte = My.Resources.Constantes.cStr_Guión
    Else
      strReporte = objElemento.Reporte.ToString(My.Resources.Constantes.cStrFormatoCódigoReporte)
    End If

    ' Actualizar el elemento al listview
    objItem.Tag = objElemento
    ' Subitem indexes 1 to 5 follow the column order built in CargarElementoListado.
    objItem.Text = objElemento.Código
    objItem.SubItems.Item(1).Text = objElemento.Nombre
    objItem.SubItems.Item(2).Text = objElemento.Abreviatura
    objItem.SubItems.Item(3).Text = strTipo
    objItem.SubItems.Item(4).Text = strFolio
    objItem.SubItems.Item(5).Text = strReporte

  End Sub

  ''' <summary>
  ''' Cancelling every resize keeps the column widths fixed.
  ''' </summary>
  Private Sub ctrListado_ColumnWidthChanging(sender As Object, e As ColumnWidthChangingEventArgs) Handles ctrListado.ColumnWidthChanging
    e.Cancel = True
    e.NewWidth = ctrListado.Columns.Item(e.ColumnIndex).Width
  End Sub

  ''' <summary>
  ''' Copies the selected element into the side fields and shows only the fields its code uses;
  ''' writing the text fires TextChanged, so the Modificado value from before is restored at the
  ''' end.
  ''' </summary>
  Private Sub ctrListado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ctrListado.SelectedIndexChanged
    ' Obtener el estado actual de si el formulario esta modificado
    Dim blnModificado As Boolean = Modificado

    ' Obtener el objeto que tiene guardado el listview
    If ctrListado.SelectedItems.Count = 0 Then
      ' With no selection the fields are cleared and disabled, so ctrActualizar cannot be clicked
      ' without an element.
      ctrCódigo.Text = My.Resources.Acciones.NuevoMovimiento

      ctrNombre.Text = My.Resources.Constantes.cStrCadenaVacía
      ctrAbreviatura.Text = My.Resources.Constantes.cStrCadenaVacía
      ctrTipo.SelectedIndex = 0
      ctrFolio.Text = My.Resources.Constantes.cStrCadenaVacía
      ctrReporte.Value = 0

      ctrNombre.Enabled = False
      ctrAbreviatura.Enabled = False
      ctrTipo.Enabled = False
      ctrFolio.Enabled = False
      ctrReporte.Enabled = False
      ctrActualizar.Enabled = False
    Else
      Dim objElemento As Bases.Templates.Movimientos = ctrListado.SelectedItems.Item(0).Tag

      ctrCódigo.Text = objElemento.Código & My.Resources.Etiquetas.MontosSeparadorDecimales
      ctrNombre.Text = objElemento.Nombre
      ctrAbreviatura.Text = objElemento.Abreviatura

      If objElemento.Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.SumarAlSaldo OrElse objElemento.Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.Ninguno Then
        ctrTipo.SelectedIndex = 0
      ElseIf objElemento.Tipo = Módulos.Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo Then
        ctrTipo.SelectedIndex = 1
      End If

      ctrFolio.Text = objElemento.Folio
      ' The report number is formatted to text and parsed back to an integer for the numeric
      ' control.
      ctrReporte.Value = CInt(objElemento.Reporte.ToString(My.Resources.Constantes.cStrFormatoCódigoReporte))

      ' Validar si es un agregar saldo, cuenta de bancos o entrada para no solicitar información extra
      ctrNombre.Enabled = True
      ctrAbreviatura.Enabled = True
      ' Tipo appears only above code 6, Folio for positive codes other than 3 and 4, and Reporte
      ' for any positive code; e.g. code 3 shows only Reporte.
      ctrTipo.Visible = objElemento.Código > cIntOperaciónAgregarSaldoProveedores
      ctrTipo.Enabled = ctrTipo.Visible
      ctrFolio.Visible = objElemento.Código > 0 AndAlso objElemento.Código <> cIntOperaciónSinFolio1 AndAlso Not objElemento.Código = cIntOperaciónSinFolio2
      ctrFolio.Enabled = ctrFolio.Visible
      ctrReporte.Visible = objElemento.Código > 0
      ctrReporte.Enabled = ctrReporte.Visible

      ctrActualizar.Enabled = True

    End If

    ' Regresar el valor del estatus modificado (no modificar los controles)
    Modificado = blnModificado

  End Sub

  Private Sub ControlesFormulario_DatabaseActionChanged() Handles Me.DatabaseActionChanged

  End Sub

  Private Sub ControlesFormulario_ToolBarItemActionChange(strAction As String) Handles Me.ToolBarItemActionChange

  End Sub

  ''' <summary>
  ''' Sets the toolbar buttons; Save and Close are mirrored to ctrGuardar and ctrCancelar so both
  ''' stay in step.
  ''' </summary>
  Private Sub AdministrarControles(Optional blnGuardar As Boolean = True, Optional blnCerrar As Boolean = True, Optional blnCrearNuevo As Boolean = True, Optional blnEditar As Boolean = True, Optional blnEliminar As Boolean = True, Optional blnBuscar As Boolean = True, Optional blnImprimir As Boolean = True)

    ctrToolItemSave.Enabled = blnGuardar
    ctrGuardar.Enabled = ctrToolItemSave.Enabled

    ctrToolItemClose.Enabled = blnCerrar
    ctrCancelar.Enabled = ctrToolItemClose.Enabled

    ' A hidden toolbar item is always disabled, whatever argument is passed.
    ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, blnCrearNuevo)

    ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, blnEditar)
    ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, blnEliminar)
    ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, blnBuscar)
    ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, blnImprimir)

  End Sub

#End Region

#Region "Generic_Events"

  ''' <summary>
  ''' Shows a character counter in the status bar as current length, separator, then MaxLength, e.g.
  ''' 12 and 50 for a 50-character field holding 12 characters.
  ''' </summary>
  Private Sub ctrControles_GotFocus(sender As Object, e As EventArgs) Handles ctrNombre.GotFocus, ctrFolio.GotFocus, ctrAbreviatura.GotFocus
    If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
      ' Mostrar el número de caracteres disponibles
      ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & My.Resources.Constantes.cStr_SeparadorDeCaracteresDisponibles & FormatNumber(sender.MaxLength, 0)
      ' The status bar layout is recalculated only when the panel's visibility actually changes.
      If Not ctrStatusBarCaracteresDisponibles.Visible Then
        ctrStatusBarCaracteresDisponibles.Visible = True
        ctrStatusBar.RecalcLayout()
      End If
    End If
  End Sub

  Private Sub ctrControles_LostFocus(sender As Object, e As EventArgs) Handles ctrNombre.LostFocus, ctrFolio.LostFocus, ctrAbreviatura.LostFocus
    If ctrStatusBarCaracteresDisponibles.Visible Then
      ctrStatusBarCaracteresDisponibles.Visible = False
      ctrStatusBar.RecalcLayout()
    End If
  End Sub

  ''' <summary>
  ''' Editable text changes mark the form modified, refresh the counter and offer saving; read-only
  ''' fields are ignored.
  ''' </summary>
  Private Sub ctrControles_TextChanged(sender As Object, e As EventArgs) Handles ctrNombre.TextChanged, ctrFolio.TextChanged, ctrAbreviatura.TextChanged
    If Not sender.ReadOnly Then
      Modificado = True
      If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
        ' Mostrar el número de caracteres disponibles
        ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & My.Resources.Constantes.cStr_SeparadorDeCaracteresDisponibles & FormatNumber(sender.MaxLength, 0)
      End If
      ChangeNotificación(My.Resources.Mensajes.MensajeGuardarConfirmar)
      ' Saving is offered only with edit rights and in Modificación, so text set during loading in
      ' other states cannot enable it.
      CanSave = CanEdit AndAlso FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Modificación
      ctrGuardar.Enabled = CanSave
    End If
  End Sub

  ''' <summary>
  ''' Copies the side fields into the selected element, redraws its row, and moves the selection on
  ''' to the next row.
  ''' </summary>
  Private Sub ctrActualizar_Click(sender As Object, e As EventArgs) Handles ctrActualizar.Click
    Dim objElemento As Bases.Templates.Movimientos = ctrListado.SelectedItems.Item(0).Tag

    ' Validar si el elemento sufrió cambios
    With objElemento
      ' The combo index plus one is compared with Tipo, so index 0 stands for the value 1 and
      ' index 1 for 2.
      If .Nombre <> ctrNombre.Text OrElse _
          .Abreviatura <> ctrAbreviatura.Text OrElse _
          .Tipo <> ctrTipo.SelectedIndex + 1 OrElse _
          .Folio <> ctrFolio.Text OrElse _
          .Reporte <> ctrReporte.Value Then
        Modificado = True
      End If
    End With

    ' Actualizar el elemento seleccionado
    With objElemento
      .Nombre = ctrNombre.Text
      .Abreviatura = ctrAbreviatura.Text
      .Tipo = ctrTipo.SelectedIndex + 1
      ' A numeric folio is left-padded with zeros to MaxLength, e.g. with MaxLength 5 the text 42
      ' becomes 00042; setting the text fires TextChanged and marks the form modified.
      If IsNumeric(ctrFolio.Text) Then ctrFolio.Text = Strings.Right(New String("0"c, ctrFolio.MaxLength) & ctrFolio.Text.Trim, ctrFolio.MaxLength)
      .Folio = ctrFolio.Text
      .Reporte = ctrReporte.Value
    End With

    ' Actualizar en el listview el elemento seleccionado
    ActualizarElementoListado(objElemento)

    ' Seleccionar el siguiente elemento del listview. Si no existe ningún elemento seleccionar el primero o el último
    If (ctrListado.SelectedIndices.Item(0) + 1 >= ctrListado.Items.Count) OrElse objElemento.Nombre = My.Resources.Constantes.cStrCadenaVacía Then
      ' Wraps to the first row when the edited row was last or its Nombre is empty; e.g. with 5
      ' rows, editing index 4 selects index 0.
      ctrListado.Items(0).Selected = True
    Else
      ctrListado.Items(ctrListado.SelectedIndices.Item(0) + 1).Selected = True
    End If
    ctrListado.SelectedItems.Item(0).EnsureVisible()
    ctrListado.SelectedItems.Item(0).Focused = True
    ctrListado.Focus()

  End Sub

  ''' <summary>
  ''' Guardar commits the current edit and saves on the worker; Cancelar sets DialogResult to
  ''' Cancel.
  ''' </summary>
  Private Sub ctrButtonsBar_Click(sender As Object, e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click
    ' The double negation means the action runs only when the clicked button is enabled.
    If Not CBool(Not sender.Enabled) Then
      Select Case True
        Case sender Is ctrGuardar
          ' The pending side-field edit is applied to the element first so that UpdateRecords
          ' writes it.
          ctrActualizar.PerformClick()
          BloquearControles(True)
          ChangeProgresoControl(True, True)
          ChangeNotificación(Módulos.Constantes.MensajeGrabandoInformación)
          Me.Refresh()

          ' Agregar los argumentos para el background worker
          Dim objArguments As New JALRINIX.Clases.BackgroundWorker.Argumentos
          objArguments.Operación = JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación

          ' Iniciar el thread para el background worker
          If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objArguments)
        Case sender Is ctrCancelar
          Me.DialogResult = Windows.Forms.DialogResult.Cancel
      End Select
    End If
  End Sub

  ''' <summary>
  ''' Runs the requested operation off the UI thread and always returns the arguments object in
  ''' e.Result, marking success or carrying the exception.
  ''' </summary>
  Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
    Dim objArgumentos As JALRINIX.Clases.BackgroundWorker.Argumentos = e.Argument

    Try
      With objArgumentos
        Select Case .Operación
          Case JALRINIX.Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
            ' Each load builds a new collection, replacing the one that the list tags refer to.
            objColección = New Database.Módulos.Compras.Configuración.Movimientos.Colección
            objColección.FillRecords(Nothing)
          Case JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
            objColección.UpdateRecords()
        End Select
        .OperaciónCorrecta = True
        e.Result = objArgumentos
      End With
    Catch ex As Exception
      ' Catching here keeps e.Result usable in RunWorkerCompleted; an exception escaping DoWork
      ' would make reading Result there throw.
      With objArgumentos
        .Excepción = ex
        .HasExcepción = True
        .OperaciónCorrecta = False
        e.Result = objArgumentos
      End With
    End Try

  End Sub

  ''' <summary>
  ''' Unlocks the form and continues on success, reports an error otherwise, and closes the form
  ''' after any save attempt.
  ''' </summary>
  Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
    Dim objArgumentos As JALRINIX.Clases.BackgroundWorker.Argumentos = e.Result

    ' Validar el resultado de la operación
    If objArgumentos.OperaciónCorrecta Then
      ' Actualizar el panel de progreso y rehabilitar los controles de la forma
      Modificado = False
      ChangeProgresoControl(False, True)
      DesbloquearControles(True)

      ' Validar que operación se realizó
      Select Case objArgumentos.Operación
        Case JALRINIX.Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

          ' NuevoRegistro fills the list; only with edit rights and an Editar action does the form
          ' move on to Modificación and allow editing.
          FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.NuevoRegistro
          HabilitaControles()

          If CanEdit AndAlso DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editar Then
            FormularioAcción = Core.Forms.Templates.CatalogForm.FormularioAcciónEnum.Modificación
            HabilitaControles()

            ' Deshabilitar el modificado para que no pida guardar la información del control
            Modificado = False

            ctrListado.Focus()
          End If

          ChangeNotificación(Módulos.Constantes.MensajeEstadoListo)

          Me.Cursor = Cursors.Default

        Case JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
          ' A finished save returns Yes as the dialog result before the close below.
          Me.DialogResult = Windows.Forms.DialogResult.Yes
      End Select

    ElseIf objArgumentos.HasExcepción Then
      ' Database errors and any other exception restore the controls and are reported to the
      ' user.
      If TypeOf objArgumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
        ChangeNotificación(Módulos.Constantes.MensajeEstadoListo)
        ChangeProgresoControl(False, True)
        DesbloquearControles(True)
        Me.Cursor = Cursors.Default
        Módulos.Mensajes.ShowErrorMessage(objArgumentos.Excepción, Me, Módulos.Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, My.Resources.Etiquetas.PalabraGracias, True, Nothing, 0)
      Else
        ChangeNotificación(Módulos.Constantes.MensajeEstadoListo)
        ChangeProgresoControl(False, True)
        DesbloquearControles(True)
        Me.Cursor = Cursors.Default
        Módulos.Mensajes.ShowErrorMessage(objArgumentos.Excepción, Me, Módulos.Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, My.Resources.Etiquetas.PalabraGracias, True, Nothing, 0)
      End If
    End If

    ' The close runs after a save whether or not it succeeded; after a failure Modificado stays as
    ' it was, so FormClosing may ask for confirmation.
    If objArgumentos.Operación = JALRINIX.Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación Then
      DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Sin_Acción
      Me.Close()
    End If

  End Sub

#End Region


End Class
End Namespace
