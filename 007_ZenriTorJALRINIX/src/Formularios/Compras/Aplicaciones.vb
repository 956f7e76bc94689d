Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms.Templates.CatalogForm
Imports ZenriTor.JALRINIX.Database.Módulos.Compras
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes

Namespace Formularios.Compras
    ''' <summary>
    ''' Dialog that spreads one supplier payment over that supplier's pending documents at the
    ''' working branch. The caller sets _CódigoReferencia and, optionally, _SaldoDisponible before
    ''' showing it. On DialogResult.Yes, objColección holds one application per row with an amount
    ''' above zero.
    ''' </summary>
    Public Class Aplicaciones

#Region "Declaraciones"

        ' Colección de documentos
        Public WithEvents objColección As ZenriTor.JALRINIX.Database.Módulos.Compras.Aplicaciones.Colección

        ' Guarda temporalrmente la información
        Public _CódigoReferencia As String = Strings.General
        ''' <summary>
        ''' A value of -1 means no limit. Any value of 0 or more caps the total, and 0 blocks saving
        ''' entirely because the total must also be above zero.
        ''' </summary>
        Public _SaldoDisponible As Decimal = -1

#End Region

#Region "Constructores"

        Public Sub New()
            ' Llamada necesaria para el diseñador.
            InitializeComponent()
            ' Inicializar los controles
            Call InicializaControles()
        End Sub

#End Region

#Region "Acciones sobre el formulario"

#Region "Eventos Load y Shown"

        ''' <summary>
        ''' Form load event. Init private structures and format controls.
        ''' </summary>
        Private Sub Aplicaciones_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load

            ' Cambia el cursor
            Me.Cursor = Cursors.WaitCursor

            ' Identifica las Acciones Especiales para el formulario
            Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)

            '' Diferencía lo que el usuario puede hacer a capa de datos
            Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
            ' A listed parameter revokes the permission, so an empty parameter list grants add,
            ' edit and delete.
            Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
            Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)
            ' Aplica bloqueos a los controles que nopuede accesar
            Me.ctrToolItemNew.Enabled = Me.CanAddNew
            Me.ctrToolItemEdit.Enabled = Me.CanEdit
            Me.ctrToolItemDelete.Enabled = Me.CanDelete

            ' Lista de controles a bloquear
            ' Barra de Herramientas
            Me.ControlesABloquear.Add(Me.ctrToolBar)
            ' Area de trabajo
            Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
            ' Buttons bar
            Me.ControlesABloquear.Add(Me.ctrButtonsBar)

            ' Controles iniciales y visualizalros
            Me.ctrTotal.Text = Strings.Dinero
            ' Showing and refreshing here paints the form before Shown starts the background load.
            Me.Show()
            Me.Refresh()

        End Sub

        ''' <summary>
        ''' The Shown event is raised the first time a form is displayed; it is not raised if the form is made invisible and then visible again.
        ''' </summary>
        Private Sub Aplicaciones_Shown(sender As System.Object, e As System.EventArgs) Handles MyBase.Shown
            ' Bloquea controles
            Call BloquearControles(True)
            ' Muestra el progreso de carga
            Call ChangeProgresoControl(True, True)
            ' Cambia Mensaje
            Call ChangeNotificación(Constantes.MensajeCargandoInformación)
            ' Refresh
            Me.Refresh()
            ' Indica que trabajo se va a realizar
            Dim oArgs As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}
            ' If the worker is already busy, the load is skipped and the panel stays empty.
            If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(oArgs)
        End Sub

#End Region

#Region "Eventos del Control"

#Region "Eventos Click"

        ''' <summary>
        ''' Guarda las aplicaciones capturadas o cancela la operación
        ''' </summary>
        Private Sub ctrBotones_Click(sender As Object, e As System.EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click
            ' Solo botones habilitados
            If Not sender.Enabled Then Exit Sub
            Select Case True
                Case sender Is Me.ctrGuardar
                    '---------------------------------------------------------------------------------------
                    ' Todos los documentos con importe deben ser del mismo tipo
                    Dim oTipo As Database.Módulos.Compras.Configuración.Movimientos.Registro = Nothing
                    ' Every child of the panel is cast to AplicaciónPagos. Any other control
                    ' placed there would raise InvalidCastException here and in
                    ' CalculaMontoSeleccionado.
                    For Each oControlAplicación As Controles.AplicaciónPagos In Me.ctrPanelAplicación.Controls
                        If oControlAplicación.ctrImporteAPagar.Value > 0 Then
                            Dim oDocumento As Database.Módulos.Compras.Documentos.Registro = CType(oControlAplicación.Tag, Database.Módulos.Compras.Documentos.Registro)
                            ' The first row with an amount fixes the type, and every later row
                            ' with an amount must match its Código. Rows left at zero are ignored.
                            If oTipo Is Nothing Then oTipo = oDocumento.Tipo
                            If oDocumento.Tipo.Código <> oTipo.Código Then
                                Mensajes.ShowAplicacionesDiversas(Me, 0)
                                Exit Sub
                            End If
                        End If
                    Next
                    '---------------------------------------------------------------------------------------
                    ' Muestra el progreso
                    Call ChangeProgresoControl(True, True)
                    Call ChangeNotificación(Constantes.MensajeGrabandoInformación)
                    Me.Refresh()
                    ' Genera las aplicaciones
                    If objColección Is Nothing Then objColección = New Database.Módulos.Compras.Aplicaciones.Colección
                    For Each oControlAplicación As Controles.AplicaciónPagos In Me.ctrPanelAplicación.Controls
                        If oControlAplicación.ctrImporteAPagar.Value > 0 Then
                            Dim oDocumento As Database.Módulos.Compras.Documentos.Registro = CType(oControlAplicación.Tag, Database.Módulos.Compras.Documentos.Registro)
                            Dim oAplicación As New Database.Módulos.Compras.Aplicaciones.Registro
                            ' The branch comes from the working branch, which the load query also
                            ' uses as its filter, so it matches every listed document.
                            oAplicación.Sucursal = EstructuraGlobal.SucursalDeTrabajo.Código
                            oAplicación.ReferenciaFolio = oDocumento.Folio
                            oAplicación.ReferenciaProveedor = _CódigoReferencia
                            ' CShort throws OverflowException if the type code falls outside the
                            ' Int16 range.
                            oAplicación.ReferenciaTipo = CShort(oDocumento.Tipo.Código)
                            oAplicación.ReferenciaTipoAbreviatura = oDocumento.Tipo.Abreviatura
                            oAplicación.Importe = CDec(oControlAplicación.ctrImporteAPagar.Value)
                            oAplicación.DocumentoRelacionado = oDocumento
                            objColección.Add(oAplicación)
                        End If
                    Next
                    ' Callers must test for Yes, not OK. Setting DialogResult also closes the
                    ' modal form.
                    Me.DialogResult = DialogResult.Yes
                Case sender Is Me.ctrCancelar
                    Me.DialogResult = DialogResult.Cancel
            End Select
        End Sub

#End Region

#Region "Eventos KeyPress"

#Region "Bloqueo del Enter y Escape"

        ''' <summary>
        ''' Debido a que este objeto ocupa el 90% de la ventana, 
        ''' se desea que también  se controle la tecla Enter para su operación
        ''' </summary>
        Private Sub Aplicaciones_KeyPress(sender As System.Object, e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
            ' Bloquea a Enter
            If e.KeyChar = Convert.ToChar(Keys.Enter) Then
                ' Enter is consumed and turned into tab navigation. From the first field of a row
                ' it jumps straight to the amount to pay, skipping the fields in between.
                e.Handled = True
                '---------------------------------------------------------------------------------------
                ' Verifica si el control activo es de tipo AplicaciónPagos
                If TypeOf Me.ActiveControl Is Controles.AplicaciónPagos Then
                    Dim oControlActivo As Controles.AplicaciónPagos = CType(Me.ActiveControl, Controles.AplicaciónPagos)
                    ' Si está en el primer control, pasa al importe a pagar
                    If oControlActivo.ActiveControl Is oControlActivo.ctrSucursal Then
                        oControlActivo.ctrImporteAPagar.Focus()
                    Else
                        ' Avanza normalmente
                        MyBase.ProcessTabKey(True)
                    End If
                Else
                    MyBase.ProcessTabKey(True)
                End If
            End If
        End Sub

#End Region

#End Region

#Region "Eventos KeyDown"

#Region "Acciones Acciones Especiales"

        ''' <summary>
        ''' Eventos para el reconocimiento de la pulsación de las teclas F2, arriba y abajo
        ''' </summary>
        Private Sub Aplicaciones_KeyDown(sender As System.Object, e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
            Select Case e.KeyCode
                ' F2 copies the row's balance into its amount, meaning full payment of that
                ' document. The total is then recalculated and focus moves on.
                Case Keys.F2
                    '---------------------------------------------------------------------------------------
                    ' F2 = Solo el elemento seleccionado
                    e.Handled = True
                    ' Suppressing the key stops it from reaching the focused child control.
                    e.SuppressKeyPress = True
                    '---------------------------------------------------------------------------------------
                    ' Puede existir algún control selccionado
                    If TypeOf Me.ActiveControl Is Controles.AplicaciónPagos Then
                        ' Obtiene el control
                        Dim oControlActivo As Controles.AplicaciónPagos = CType(Me.ActiveControl, Controles.AplicaciónPagos)
                        ' Establece el total como el saldo
                        oControlActivo.ctrImporteAPagar.Value = oControlActivo.ctrSaldo.Value
                        ' Calcula el total seleccionado
                        Call CalculaMontoSeleccionado()
                        ' El foco se mueve al siguiente control
                        Me.ProcessTabKey(True)
                    End If
                Case Keys.Up
                    '---------------------------------------------------------------------------------------
                    ' Arriba = Regresa al control anterior
                    e.Handled = True
                    ' Up and Down are swallowed in every control, including the amount editor.
                    ' They only move focus when the first field of a row is active.
                    e.SuppressKeyPress = True
                    '---------------------------------------------------------------------------------------
                    ' Puede existir algún control selccionado
                    If TypeOf Me.ActiveControl Is Controles.AplicaciónPagos Then
                        ' Obtiene el control
                        Dim oControlActivo As Controles.AplicaciónPagos = CType(Me.ActiveControl, Controles.AplicaciónPagos)
                        ' Si está en el primer control
                        If oControlActivo.ActiveControl Is oControlActivo.ctrSucursal Then
                            ' Shift+Tab is queued, so focus moves back only after this handler
                            ' returns.
                            SendKeys.Send("+{TAB}")
                        End If
                    End If
                Case Keys.Down
                    '---------------------------------------------------------------------------------------
                    ' Abajo = Avanza al siguiente control
                    e.Handled = True
                    e.SuppressKeyPress = True
                    '---------------------------------------------------------------------------------------
                    ' Puede existir algún control selccionado
                    If TypeOf Me.ActiveControl Is Controles.AplicaciónPagos Then
                        ' Obtiene el control
                        Dim oControlActivo As Controles.AplicaciónPagos = CType(Me.ActiveControl, Controles.AplicaciónPagos)
                        ' Si está en el primer control
                        If oControlActivo.ActiveControl Is oControlActivo.ctrSucursal Then
                            ' El foco se mueve al siguiente control
                            Me.ProcessTabKey(True)
                        End If
                    End If

            End Select
        End Sub

#End Region

#End Region

#End Region

#Region "Closing and Closed Events"

        ''' <summary>
        ''' El evento Closing ocurre después de haber iniciado el cierre de un formulario, pero antes 
        ''' de que el formulario se cierre. Puede cancelar el cierre del formulario.
        ''' </summary>
        Private Sub Aplicaciones_FormClosing(sender As System.Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing

        End Sub

#End Region

#End Region

#Region "Funciones y subrutinas"

        ''' <summary>
        ''' Calcula el importe total seleccionado
        ''' </summary>
        Private Sub CalculaMontoSeleccionado()
            '---------------------------------------------------------------------------------------
            Dim ldcTotal As Decimal = 0
            For Each oControlAplicación As Controles.AplicaciónPagos In Me.ctrPanelAplicación.Controls
                ' The editor's Double value is converted to Decimal on each addition. For example,
                ' rows of 100.50 and 49.50 give a total of 150.00.
                ldcTotal += oControlAplicación.ctrImporteAPagar.Value
            Next
            Me.ctrTotal.Text = FormatNumber(ldcTotal, 2)
            '---------------------------------------------------------------------------------------
            ' El botón guardar se habilita
            Dim lbHabilitada As Boolean = False
            ' A total of zero keeps Guardar disabled. With _SaldoDisponible at 1000, a total of
            ' 1000 enables it and 1000.01 does not.
            lbHabilitada = ldcTotal > 0
            If _SaldoDisponible >= 0 Then
                lbHabilitada = (lbHabilitada AndAlso Not ldcTotal > _SaldoDisponible)
            End If
            Me.ctrGuardar.Enabled = lbHabilitada
        End Sub

        ''' <summary>
        ''' Provee un método para cargar la información secundaria de la colección.
        ''' </summary>
        ''' <param name="e"></param>
        Private Sub oSecondary_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

            ' Se obtienen los argumentos de la operación
            Dim oArgs As Clases.BackgroundWorker.Argumentos = e.Argument

            ' Realiza operaciones
            Try
                ' Obtiene el elemento
                Select Case oArgs.Operación
                    ' The query reads _CódigoReferencia on the worker thread, so it must be set
                    ' before the form is shown.
                    Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                        ' Carga la información de documentos seleccionado
                        Dim _Collection As Database.Módulos.Compras.Documentos.Colección = New Database.Módulos.Compras.Documentos.Colección
                        ' Backslashes are doubled because MySQL treats them as escapes inside
                        ' string literals, and single quotes are doubled to stay inside the
                        ' literal. Ordering by Tipo groups rows of the same document type
                        ' together.
                        _Collection.FillRecords(New Parámetros With {.Where = "ClaveReceptor = '" & Replace(Replace(_CódigoReferencia, "\", "\\"), "'", "''") & "' AND Sucursal = '" & Replace(Replace(EstructuraGlobal.SucursalDeTrabajo.Código, "\", "\\"), "'", "''") & "' AND DAT_clave_pres = " & 1, .OrderBy = "Tipo ASC"}, False)
                        oArgs.Resultado = _Collection
                End Select
                ' Establece quetodo ha salido bien
                oArgs.OperaciónCorrecta = True
                ' Define el resultado de la operación
                e.Result = oArgs
            Catch eEx As Exception
                ' Si hubo un error, establece la opción
                oArgs.Excepción = eEx
                oArgs.HasExcepción = True
                oArgs.OperaciónCorrecta = False
                ' Define el resultado de la operación
                e.Result = oArgs
            End Try
        End Sub

        ''' <summary>
        ''' Se llama al finalizar el proceso de carga
        ''' </summary>
        ''' <param name="sender"></param>
        ''' <param name="e"></param>
        Private Sub oSecondary_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
            '------------------------------------------------------------------
            ' Obtiene el resultado del proceso
            Dim oArgs As Clases.BackgroundWorker.Argumentos = e.Result
            '------------------------------------------------------------------
            ' Si la operación salio bien
            If oArgs.OperaciónCorrecta Then
                ' Indica que el registro no ha sido modificado
                Me.Modificado = False
                ' Oculta el progreso de ctrToolBar
                Call ChangeProgresoControl(False, True)
                ' Desbloquea 
                Call DesbloquearControles(True)
                ' Dependiendo de la operación
                Select Case oArgs.Operación
                    Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                        Dim oColección As Database.Módulos.Compras.Documentos.Colección = oArgs.Resultado
                        ' Limpia Criterios
                        Me.ctrPanelAplicación.Visible = False
                        ' Hiding the panel and suspending layout avoids a relayout and repaint for
                        ' every row added.
                        Me.ctrPanelAplicación.SuspendLayout()
                        ' Each document becomes one row. Its record is kept in Tag, which saving
                        ' reads back for the folio and type.
                        For Each oDocumento As Database.Módulos.Compras.Documentos.Registro In oColección
                            ' Crea el control
                            Dim oCtrl As New Controles.AplicaciónPagos With {.Tag = oDocumento}
                            ' Actualiza valores
                            oCtrl.ctrSucursal.Text = oDocumento.Sucursal.Código
                            oCtrl.ctrTipoDocumento.Text = oDocumento.Tipo.Nombre
                            oCtrl.ctrFolio.Text = oDocumento.Folio
                            oCtrl.ctrFechaDocumento.Text = oDocumento.Fecha.ToString(Strings.Fechahora)
                            oCtrl.ctrFechaVencimiento.Text = oDocumento.FechaDeVencimiento.ToString(Strings.Fechahora)
                            oCtrl.ctrSaldo.Value = oDocumento.Saldo
                            ' Rows start unapplied, so nothing is saved until an amount is
                            ' entered.
                            oCtrl.ctrImporteAPagar.Value = 0.0
                            Call Me.ctrEstiloProvider.SetEstilo(oCtrl, "Control")
                            ' Inicializa el control
                            MyBase.InicializaControl(oCtrl)
                            ' Cambio de Valor
                            AddHandler oCtrl.ImporteChanged, Sub(Importe As Object)
                                                                 ' Calcula el total seleccionado
                                                                 Call CalculaMontoSeleccionado()
                                                             End Sub
                            ' Inserta el control al panel de contenido de la aplicación de pagos
                            Me.ctrPanelAplicación.Controls.Add(oCtrl)
                            ' Acomoda
                            oCtrl.Dock = Windows.Forms.DockStyle.Top
                            ' Docked-top controls are laid out from the back of the z-order.
                            ' Bringing each new row to the front puts it below the earlier ones,
                            ' so the rows appear top to bottom in query order.
                            oCtrl.BringToFront()
                        Next
                        ' Agrega todos los controles
                        Me.ctrPanelAplicación.ResumeLayout(False)
                        Me.ctrPanelAplicación.PerformLayout()
                        ' Carga de controles
                        Me.ctrPanelAplicación.Visible = True
                        ' The last index is the first row added, which is the top row on screen.
                        If Me.ctrPanelAplicación.Controls.Count > 0 Then Me.ctrPanelAplicación.Controls(Me.ctrPanelAplicación.Controls.Count - 1).Focus()
                        ' Cambio de Mensaje
                        Call ChangeNotificación(Constantes.MensajeInformaciónCargada)
                        ' Cursor
                        Me.Cursor = Cursors.Default
                        ' This exit is what keeps a successful load open. Without it, the block
                        ' below would close the form right after filling the panel.
                        Exit Sub
                End Select
                ' Si no tubo una buena operación
            ElseIf oArgs.HasExcepción Then
                ' Excepción de MySQL
                If TypeOf oArgs.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    ' Cambio de Mensaje
                    Call ChangeNotificación(Constantes.MensajeInformaciónCargada)
                    ' After a database error the message is shown, and the form still closes
                    ' below.
                    Call ChangeProgresoControl(False, True)
                    Call DesbloquearControles(True)
                    ' Cursor
                    Me.Cursor = Cursors.Default
                    ' Mensaje de error al conectar a la base de datos
                    Mensajes.ShowErrorMessage(CType(oArgs.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True)
                Else
                    Call ChangeProgresoControl(False, True)
                    Call DesbloquearControles(True)
                    ' Cambio de Mensaje
                    Call ChangeNotificación(Constantes.MensajeInformaciónCargada)
                    ' Cursor
                    Me.Cursor = Cursors.Default
                    ' Mensaje de error inesperado
                    MessageBox.Show(Me, oArgs.Excepción.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End If
            '------------------------------------------------------------------
            ' Si la carga de información no se completó, la forma se cierra
            If oArgs.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
                ' Reached only when the load did not succeed, whether it failed with an exception
                ' or without one. The form closes instead of staying open with an empty panel.
                Me.DatabaseAcción = ZenriTor.Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.None
                Me.Close()
            End If
            '------------------------------------------------------------------
        End Sub

#End Region

    End Class
End Namespace
