Imports System.ComponentModel
Imports ZenriTor.Core.Funciones.WhatsApp
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Funciones.WhatsApp.UltraMSG
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Formularios.Herramientas
Public Class WhatsAppMasivo

#Region "VARIABLES"

#Region "ESTILO"

    ''' <summary>
    ''' Default step colours, kept when the constructor's style lookup returns Nothing for a key.
    ''' The fill colour goes on step items, the text colour marks the label of the current step and
    ''' the normal colour marks every other label.
    ''' </summary>
    Dim ColorFondoStep As Color = Color.FromArgb(0, 192, 0)
    Dim ColorTextoStep As Color = Color.White
    Dim ColorStepNormal As Color = Color.Black

#End Region

    ''' <summary>
    ''' Backing field for the 1-based wizard step. It starts at 1, and ActualizarProgreso compares
    ''' it with each step item's Tag to decide which step is highlighted.
    ''' </summary>
    Private _ProgresoActual As Integer = 1

#End Region

#Region "CONSTRUCTOR"

    Public Sub New()

        InitializeComponent()

        ' InicializaControles runs after InitializeComponent so the designer controls exist first.
        ' The colour lookups follow and finish before Load, where CrearControl and
        ' ActualizarProgreso read these fields.
        InicializaControles()

        '//ESTABLECER LOS COLORES DE LOS STEP ITEM
        Dim Valor As Object = Nothing

        ' Each lookup reads one named value of the step-item style. A non-Nothing result is cast
        ' to Color, and a Nothing result keeps the default declared above.
        Valor = Core.Forms.ImagenCorporativa.GetEstiloValue(Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_ProgressSteps_StepItem, "ColorFondo")
        If Valor IsNot Nothing Then ColorFondoStep = CType(Valor, Color)

        Valor = Nothing
        Valor = Core.Forms.ImagenCorporativa.GetEstiloValue(Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_ProgressSteps_StepItem, "ColorTexto")
        If Valor IsNot Nothing Then ColorTextoStep = CType(Valor, Color)

        Valor = Nothing
        Valor = Core.Forms.ImagenCorporativa.GetEstiloValue(Global.ZenriTor.JALRINIX.My.Resources.ColoresServicio.ZenriTor_JALRINIX_ProgressSteps_StepItem, "ColorNormal")
        If Valor IsNot Nothing Then ColorStepNormal = CType(Valor, Color)

    End Sub

#End Region

#Region "PROPIEDADES"

    Property ProgresoActual() As Integer
        Get
            Return _ProgresoActual
        End Get
        Set
            ' The setter ignores unchanged values and values below 1. ProgresoActual -= 1 at step
            ' 1 assigns 0, which is rejected, so the step stays at 1. Only a real change repaints
            ' through ActualizarProgreso. There is no upper bound here.
            If _ProgresoActual <> Value Then
                If Value > 0 Then
                    _ProgresoActual = Value
                    ActualizarProgreso()
                End If
            End If
        End Set
    End Property

#End Region

#Region "MÉTODOS"

    ''' <summary>
    ''' Load handler. It reads the user's permissions for the authorized key, adds the work area and
    ''' button bar to ControlesABloquear, and paints every step in the normal colour. It then fills
    ''' the template and filter lists and sets default dates before the form is shown.
    ''' </summary>
    Private Sub CrearControl(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load

        Cursor = Cursors.WaitCursor
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' Each flag negates Contains on the action parameters. When the list contains the add,
        ' edit or delete parameter, that capability is turned off.
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        '//ESTABLECER EL ESTILO DE LOS STEP ITEM
        For Each Item As DevComponents.DotNetBar.StepItem In ctrProgreso.Items
            ' Only the first ProgressColors entry is set here. Every label starts in the normal
            ' colour until ActualizarProgreso highlights the current step.
            Item.ProgressColors(0) = ColorFondoStep
            Item.TextColor() = ColorStepNormal
        Next

        ' Loads stored message templates filtered by the WhatsApp category clause. Each record is
        ' added as the item itself, so later code reads .Mensaje straight from SelectedItem.
        Dim coleccion As New Database.Módulos.Comunes.Mensajes.Colección

        coleccion.FillRecords(New Core.Database.Parámetros With {
                  .Where = Recursos.CatCorreoClaveWhatsApp})

        For Each Registro As Database.Módulos.Comunes.Mensajes.Registro In coleccion
            ctrMensajes.Items.Add(Registro)
        Next

        ctrMensajes.ValueMember = "Mensaje"
        ctrMensajes.DisplayMember = Recursos.Nombre

        ' With at least one template, the first is selected so ValidarTextos and the send steps
        ' have a SelectedItem. With none, ActualizarProgreso hides Next because the item count is
        ' 0.
        If ctrMensajes.Items.Count > 0 Then
            ctrMensajes.SelectedIndex = 0
        End If

        '//LA FUENTE DE DATOS DE LA LISTA
        ctrFiltro.Items.Add(Recursos.OpciónFiltrarPorListado)
        ' Item order matters: index 0 filters by the client listing and index 1 by registration
        ' date. ValidarTextos and the step-3 query both branch on these indices. Setting
        ' SelectedIndex raises SelectedIndexChanged, which runs ValidarTextos and sets CanSave.
        ctrFiltro.Items.Add(Recursos.OpciónFiltrarPorFechaRegistro)
        '------------------------------------------------------------------------------------------------
        ctrFiltro.SelectedIndex = 0

        ' The default range runs from January 1 of the current year to the current moment; for any
        ' day in year Y it gives Y-01-01 to now.
        ctrDelFecha.Value = DateSerial(CDate(Now).Year, 1, 1)
        ctrAlFecha.Value = Now

        ' Show and Refresh paint the filled form while the wait cursor is still set.
        ' MostrarFormulario restores the default cursor afterwards.
        Show()
        Refresh()

    End Sub


    Private Sub MostrarFormulario(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        ChangeNotificación(Recursos.ListoStatusBar)
        Cursor = Cursors.Default

        ' Assigning 1 does nothing while the field is already 1, so ActualizarProgreso is also
        ' called directly. That paints the first step and selects the first tab.
        ProgresoActual = 1
        ActualizarProgreso()

        ' If either the licence instance or the token still equals NORMAL_BASEDATOS, an error is
        ' shown. Modificado is cleared, and DialogResult is set to Cancel, which closes a modal
        ' form.
        If EstructuraGlobal.Licencia.WhatsAppInstancia = Constantes.NORMAL_BASEDATOS OrElse EstructuraGlobal.Licencia.WhatsAppToken = Constantes.NORMAL_BASEDATOS Then
            Mensajes.ShowErrorMessage(New Exception(Recursos.MensajeNoParametrizadoWhatsApp), Me, Recursos.MensajeNoParametrizadoWhatsAppTitulo, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Constantes.ImágenGeneral, True, Nothing, 0)

            Modificado = False
            DialogResult = DialogResult.Cancel
        End If

    End Sub

    Private Sub TeclaPresionada(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress

        ' Character 13 is Enter. Marking it handled stops it at the form level, and other keys
        ' pass through.
        If e.KeyChar = Convert.ToChar(13) Then
            e.Handled = True
        End If

    End Sub

    Private Sub CerrandoFormulario(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

        ' Closing is refused while the worker runs, so RunWorkerCompleted never runs against a
        ' closed form. Closing works again once the worker finishes.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
        End If

    End Sub

    Private Sub CambioAcciónDatabase() Handles MyBase.DatabaseActionChanged

    End Sub

    Private Sub EjecutarAcciónEspecial(ByVal Acción As String)

    End Sub

    ''' <summary>
    ''' Maps the base form's toolbar-state event onto the buttons. Next follows Save's enabled state
    ''' and Cancel follows Close's. Every other tool item is enabled only when it is visible and its
    ''' flag is True.
    ''' </summary>
    Private Sub CambioAcciónToolBar(Optional ByVal Guardar As Boolean = True, Optional ByVal Cerrar As Boolean = True, Optional ByVal Nuevo As Boolean = True, Optional ByVal Editar As Boolean = True, Optional ByVal Eliminar As Boolean = True, Optional ByVal Buscar As Boolean = True, Optional ByVal Imprimir As Boolean = True) Handles MyBase.ToolBarItemActionChange

        ctrToolItemSave.Enabled = Guardar
        ctrSiguiente.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = Cerrar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = ctrToolItemNew.Visible AndAlso Nuevo
        ctrToolItemEdit.Enabled = ctrToolItemEdit.Visible AndAlso Editar
        ctrToolItemDelete.Enabled = ctrToolItemDelete.Visible AndAlso Eliminar
        ctrToolItemSearch.Enabled = ctrToolItemSearch.Visible AndAlso Buscar
        ctrToolItemPrint.Enabled = ctrToolItemPrint.Visible AndAlso Imprimir

    End Sub

    Private Sub ActualizarProgreso()

        '//ESTABLECER EL ESTILO DE LOS STEP ITEM
        For Each Item As DevComponents.DotNetBar.StepItem In ctrProgreso.Items
            ' Each step item's Tag must be the 1-based step number. The matching item gets Value 1
            ' and the highlight text colour, and every other item gets Value 0.
            If CInt(Item.Tag) = ProgresoActual Then
                Item.Value = 1
                Item.TextColor() = ColorTextoStep
                ' Tabs are 0-based, so step 2 selects Tabs(1). Tab order must therefore match step
                ' order.
                ctrTabControl.SelectedTab = ctrTabControl.Tabs(ProgresoActual - 1)
            Else
                Item.Value = 0
                Item.TextColor() = ColorStepNormal
            End If
        Next

        ' Back is visible only strictly between the first and the last step. With three items, it
        ' is hidden at step 1, shown at step 2 and hidden at step 3.
        ctrAtrás.Visible = ProgresoActual > 1 AndAlso ProgresoActual < ctrProgreso.Items.Count
        ctrAtrás.Enabled = ProgresoActual < ctrProgreso.Items.Count

        ' Next shows on every step before the last, and only if at least one template was loaded.
        ctrSiguiente.Visible = ProgresoActual < ctrProgreso.Items.Count AndAlso ctrMensajes.Items.Count > 0

        ' On the last step only the status text is reset. The step before last gives Next the send
        ' caption, and earlier steps get the plain next caption. With three items, step 2 shows
        ' the send caption.
        If _ProgresoActual = ctrProgreso.Items.Count Then
            ChangeNotificación(Recursos.ListoStatusBar)
        ElseIf _ProgresoActual = ctrProgreso.Items.Count - 1 Then
            ctrSiguiente.Text = Recursos.EnviarMensajesBoton
        Else
            ctrSiguiente.Text = Recursos.SiguienteBoton
        End If

    End Sub

    Private Sub SelectedTabChanged(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.TabStripTabChangedEventArgs) Handles ctrTabControl.SelectedTabChanged

        Select Case True
            Case ctrTabControl.SelectedTab Is ctrTabItemProgreso1

            Case ctrTabControl.SelectedTab Is ctrTabItemProgreso2

            Case ctrTabControl.SelectedTab Is ctrTabItemProgreso3

        End Select

    End Sub

    Private Sub Cancelar(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    Private Sub Siguiente(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

#Region "ElementosPreparadoresDeForms"

    Private Sub ActivaValidacion(ByVal sender As Object)

        ' Lets code request validation for a given control without a real event.
        ValidarTextos(sender, EventArgs.Empty)

    End Sub


    Private Sub ValidarTextos(ByVal sender As Object, ByVal e As EventArgs) Handles ctrFiltro.SelectedIndexChanged

        ' ReadOnly, Text and MaxLength are read late-bound, so the sender must expose ReadOnly.
        ' For text boxes, the status bar shows the current length, the separator text and
        ' MaxLength, for example 12, separator, 255.
        If Not CBool(sender.ReadOnly) Then

            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Recursos.FormatoDeLongitudtexto & FormatNumber(sender.MaxLength, 0)
            End If

            ChangeNotificación(Recursos.ListoStatusBar)

            ' The date pickers and their labels are visible only for filter index 1, the
            ' registration-date filter.
            ctrlblDel.Visible = ctrFiltro.SelectedIndex = 1
            ctrDelFecha.Visible = ctrFiltro.SelectedIndex = 1
            ctrlblAl.Visible = ctrFiltro.SelectedIndex = 1
            ctrAlFecha.Visible = ctrFiltro.SelectedIndex = 1

            ' CanSave, and with it Next, needs a template whose trimmed text differs from
            ' NORMAL_BASEDATOS. AndAlso keeps SelectedItem from being read when the list is empty.
            CanSave = ctrMensajes.Items.Count > 0 AndAlso ctrMensajes.SelectedItem.Mensaje.Trim <> Constantes.NORMAL_BASEDATOS
            ctrSiguiente.Enabled = CanSave

        End If

    End Sub

    Private Sub MarkupLinkClick(ByVal sender As Object, ByVal e As DevComponents.DotNetBar.MarkupLinkClickEventArgs) Handles ctrGenerarCSV.MarkupLinkClick
        Select Case e.Name
            Case Recursos.etiquetaGenerarCSVLink

                ' When the clicked markup link's name matches the CSV link, the wizard advances
                ' one step. Focus then goes to Next if it is usable, otherwise to Cancel.
                ProgresoActual += 1

                If ctrSiguiente.Enabled AndAlso ctrSiguiente.Visible Then ctrSiguiente.Focus() Else ctrCancelar.Focus()

        End Select
    End Sub

#End Region

    Private Sub ControlesSinc(ByVal sender As Object, ByVal e As EventArgs) Handles ctrAtrás.Click, ctrSiguiente.Click, ctrCancelar.Click

        ' Shared handler for Back, Next and Cancel. It acts only when the clicking control reports
        ' Enabled as True, read late-bound.
        If Not CBool(Not sender.Enabled) Then

            If CBool(sender Is ctrAtrás) Then

                ProgresoActual -= 1

                If ctrAtrás.Enabled AndAlso ctrAtrás.Visible Then ctrAtrás.Focus() Else ctrSiguiente.Focus()

            ElseIf CBool(sender Is ctrSiguiente) Then

                ' Step 2 sends on the background worker after locking the controls and starting
                ' the progress display. The step advances only in RunWorkerCompleted on success.
                ' The IsBusy check avoids a second RunWorkerAsync, which would throw while the
                ' worker runs.
                If ProgresoActual = 2 Then
                    BloquearControles()
                    ChangeProgresoControl(True)
                    ChangeNotificación(Constantes.MensajeEnviandoWhatsApp)
                    Refresh()

                    Dim Argumento As New Clases.BackgroundWorker.Argumentos With {
                        .Operación = Clases.BackgroundWorker.OperacionesEnum.OtrosUsos1
                    }

                    If Not ctrBackgroundWorker.IsBusy Then
                        ctrBackgroundWorker.RunWorkerAsync(Argumento)
                    End If

                ElseIf ProgresoActual = 3 Then
                    ' Step 3 runs the bulk send on the UI thread. DoEvents inside the loop lets
                    ' the label repaint between sends.
                    Dim totalRegistros As Integer = 0, Avance As Integer = 0
                    BloquearControles()
                    ChangeProgresoControl(True)
                    ChangeNotificación(Constantes.MensajeCargandoInformación)
                    ctrImportarMensaje.Text = Constantes.MensajeCargandoInformación
                    Refresh()

                    Dim coleccion As New Database.Módulos.Ventas.Clientes.Colección

                    ' Index 0 loads clients through the inactive-excluding clause. Index 1
                    ' concatenates both picker dates, in the MySQL date format, between fixed
                    ' clause fragments. Both order by fiscal name. Any other index leaves the
                    ' collection unfilled.
                    Select Case ctrFiltro.SelectedIndex
                        Case 0
                            coleccion.FillRecords(New Core.Database.Parámetros With {
                                                  .Where = Recursos.etiquetaClientesSinInactivoWhere,
                                                  .OrderBy = Recursos.NombreFiscal}, False)
                        Case 1
                            coleccion.FillRecords(New Core.Database.Parámetros With {
                                  .Modificador = Core.Database.Enumeraciones.ModificadoresSqlEnum.EntreLasFechas,
                                  .Where = Recursos.FechaRegistro2Where & ctrDelFecha.Value.ToString(Constantes.FormatoFechaMySQL) & Recursos.FechaRegistroWhere & ctrAlFecha.Value.ToString(Constantes.FormatoFechaMySQL) & Recursos.FechaRegistro3Where,
                                  .OrderBy = Recursos.NombreFiscal}, False)
                    End Select

                    totalRegistros = coleccion.Count
                    Avance = 0

                    ChangeNotificación(Constantes.MensajeEnviandoWhatsApp)

                    For Each Registro As Database.Módulos.Ventas.Clientes.Registro In coleccion
                        Avance += 1
                        ' Progress text for the third of forty clients reads: send prefix, 3,
                        ' separator, 40, the recipient text, then the client's fiscal name.
                        ctrImportarMensaje.Text = Recursos.MensajeEnviandoWhatsApp & Avance & Recursos.FormatoDeLongitudtexto & totalRegistros & Recursos.MensajeEnviandoWhatsAppPara & Registro.NombreFiscal

                        ctrImportarMensaje.Refresh()
                        Application.DoEvents()

                        ' Each client gets the selected template after placeholder replacement for
                        ' the AlGenerarCFDI template type. The replacement uses a document record
                        ' whose Cliente is this client. The message goes to Teléfono1 with the
                        ' licence instance and token, and each call's result is not read here.
                        ZenriTor.Core.Funciones.WhatsApp.UltraMSG.EnviarMensaje(EstructuraGlobal.Licencia.WhatsAppInstancia, EstructuraGlobal.Licencia.WhatsAppToken, Registro.Teléfono1, Módulos.Templates.Replace(CStr(ctrMensajes.SelectedItem.Mensaje), Módulos.Enumeraciones.TipoPlantillasEnum.AlGenerarCFDI, New Database.Módulos.Ventas.Documentos.Registro With {.Cliente = Registro}))
                    Next

                    ' After the loop the controls are unlocked and the wizard advances to the
                    ' final step, where Back and Next are hidden.
                    ChangeProgresoControl(False)

                    DesbloquearControles()

                    ChangeNotificación(Recursos.ListoStatusBar)
                    Cursor = Cursors.Default

                    ProgresoActual += 1
                    If ctrSiguiente.Enabled AndAlso ctrSiguiente.Visible Then ctrSiguiente.Focus() Else ctrCancelar.Focus()
                Else
                    ' Any other step, such as step 1, simply advances.
                    ProgresoActual += 1

                    If ctrSiguiente.Enabled AndAlso ctrSiguiente.Visible Then ctrSiguiente.Focus() Else ctrCancelar.Focus()
                End If

            ElseIf CBool(sender Is ctrCancelar) Then
                ' Setting DialogResult closes a modal form, unless FormClosing cancels it while
                ' the worker is busy.
                DialogResult = DialogResult.Cancel

            End If

        End If

    End Sub

    Private Sub WorkDobackGround(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        ' Worker body, running off the UI thread. Both the success and catch paths put the same
        ' Argumentos object in e.Result, so the completion handler can cast it.
        Dim Argumento As Clases.BackgroundWorker.Argumentos = e.Argument

        Try

            Dim Operación As Clases.BackgroundWorker.OperacionesEnum = Argumento.Operación

            Select Case Operación
                Case Clases.BackgroundWorker.OperacionesEnum.OtrosUsos1
                    Dim response As String

                    ' GetMe queries the configured instance. A reply equal to the CatTextoJson
                    ' text is treated as unparseable, and the operation fails with that message.
                    Argumento.Resultado = ZenriTor.Core.Funciones.WhatsApp.UltraMSG.GetMe(EstructuraGlobal.Licencia.WhatsAppInstancia, EstructuraGlobal.Licencia.WhatsAppToken)

                    If Argumento.Resultado = Recursos.CatTextoJson Then
                        Argumento.Excepción = New Exception(Recursos.MensajeNoParseableWhatsApp)
                        Argumento.HasExcepción = True
                        Argumento.OperaciónCorrecta = False
                    Else
                        Dim jobj As Stimulsoft.Base.Json.Linq.JObject

                        jobj = Stimulsoft.Base.Json.JsonConvert.DeserializeObject(Argumento.Resultado)

                        ' Otherwise the reply is parsed as JSON. When the property named by
                        ' EstiloTextoStandar exists, its value becomes the recipient of the
                        ' selected template's raw text, sent without placeholder replacement.
                        If jobj.Item(Recursos.EstiloTextoStandar) IsNot Nothing Then
                            response = jobj.Item(Recursos.EstiloTextoStandar).ToString()

                            Argumento.Resultado = ZenriTor.Core.Funciones.WhatsApp.UltraMSG.EnviarMensaje(EstructuraGlobal.Licencia.WhatsAppInstancia, EstructuraGlobal.Licencia.WhatsAppToken, response, CStr(ctrMensajes.SelectedItem.Mensaje))

                            Dim jobJResult As Stimulsoft.Base.Json.Linq.JObject = Stimulsoft.Base.Json.JsonConvert.DeserializeObject(Argumento.Resultado)
                        End If

                        ' Success is set even when that property is absent and nothing was sent.
                        ' Only the CatTextoJson reply or a thrown exception counts as failure.
                        Argumento.OperaciónCorrecta = True
                    End If


            End Select

            e.Result = Argumento
        Catch ex As Exception

            ' An exception thrown inside the Try is stored in the argument instead of escaping.
            ' The completion handler then gets it through e.Result.
            Argumento.Excepción = ex
            Argumento.HasExcepción = True
            Argumento.OperaciónCorrecta = False
            e.Result = Argumento ' devuelve el mismo objeto Argumentos, con excepción lanzada o no

        End Try

    End Sub


    ''' <summary>
    ''' Runs on the UI thread once the worker ends. On success it unlocks the form, and for
    ''' OtrosUsos1 it advances one step and moves focus. On failure it restores the status text,
    ''' progress display, lock and cursor, then shows the stored exception. A MySqlException gets
    ''' the unexpected-error caption and any other exception the load-error caption.
    ''' </summary>
    Private Sub WorkDobackGroundCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        Dim Argumento As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)

        If Argumento.OperaciónCorrecta Then

            Modificado = False
            ChangeProgresoControl(False)
            DesbloquearControles()

            Select Case Argumento.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.OtrosUsos1

                    ChangeNotificación(Recursos.ListoStatusBar)
                    Cursor = Cursors.Default

                    ProgresoActual += 1
                    If ctrSiguiente.Enabled AndAlso ctrSiguiente.Visible Then ctrSiguiente.Focus() Else ctrCancelar.Focus()
            End Select

        Else

            If Argumento.HasExcepción Then
                If TypeOf Argumento.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    ChangeNotificación(Recursos.ListoStatusBar)
                    ChangeProgresoControl(False)
                    DesbloquearControles()
                    Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(CType(Argumento.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Constantes.ImágenGeneral, True, Nothing, 0)
                Else
                    ChangeNotificación(Recursos.ListoStatusBar)
                    ChangeProgresoControl(False)
                    DesbloquearControles()
                    Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(Argumento.Excepción, Me, Recursos.MensajeErrorCargarInformación, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Constantes.ImágenGeneral, True, Nothing, 0)
                End If

                ' The failure text also goes into the send label so the message area shows what
                ' happened.
                ctrImportarMensaje.Text = Recursos.MensajeErrorCargarInformación

                ctrImportarMensaje.Refresh()

            End If

        End If

        ' Checked regardless of success. A GuardarCFecha operation sets the action to Modificar
        ' and closes the form. The step-2 run starts OtrosUsos1, so it does not take this branch.
        If Argumento.Operación = Clases.BackgroundWorker.OperacionesEnum.GuardarCFecha Then
            DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Modificar
            Close()
        End If

    End Sub

#End Region

End Class
End Namespace
