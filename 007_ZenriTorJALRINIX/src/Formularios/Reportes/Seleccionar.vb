Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes.Reportes
Imports Registro = ZenriTor.JALRINIX.Database.Módulos.Comunes.Reportes.Registro
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
Imports ZenriTor.Core.Funciones.Enumeraciones
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Módulos.Enumeraciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Formularios.Reportes
''' <summary>
''' Lists the saved reports of one module; opens, edits, creates and deletes them through the
''' background worker.
''' </summary>
Public Class Seleccionar
#Region " Declaraciones "
    '''<summary>Obtiene o establece la colección de datos del objeto</summary>
    Public WithEvents objColección As Colección
    '''<summary>Nombre del módulo al que se le aplicará la consulta.</summary>
    Public Módulo As String

    ''' <summary>
    ''' objRegistro holds the record for the current worker operation and is read by DoWork on the
    ''' worker thread.
    ''' </summary>
    Dim objRegistro As Database.Módulos.Comunes.Reportes.Registro
    Dim blnEdit As Boolean
#End Region

#Region " Constructores "
    Public Sub New()
        MyBase.New()
        ' Módulo is public and is read only when the worker loads data after Shown. A caller can
        ' therefore replace it between construction and showing the form.
        Me.Módulo = HelpId
        Me.blnEdit = False

        'Inicialización de control(es) del componente de Windows Forms
        InitializeComponent()

        'Inicializaciones del CatalogForm
        MyBase.InicializaControles()
    End Sub
#End Region

#Region " Eventos "
    Private Sub Seleccionar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Se indica que se empezara con la inicialización de controles, se pondra el cursor en modo ocupado
        Cursor = Cursors.WaitCursor

        'Obtiene la lista de acciones especiales disponibles para este formulario.
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        'Permisos para este formulario
        CanAddNew = Not (EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar))
        ' The permission lists hold denied actions: a parameter being present means the action is
        ' not allowed.
        CanEdit = Not (EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar))
        CanDelete = Not (EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar))

        'Agrega controles que requieren bloqueo de acuerdo a los permisos
        ControlesABloquear.Add(ctrPanelWorkArea)
        ' These containers are blocked during background work so no second operation can start
        ' from them.
        ControlesABloquear.Add(ctrButtonsBar)

        'Configuración de las opciones del menú
        ctrToolItemNew.OptionGroup = HelpId
        ctrToolItemEdit.OptionGroup = HelpId
        ctrToolItemDelete.OptionGroup = HelpId

        ctrToolItemNew.Checked = False
        ctrToolItemEdit.Checked = False
        ctrToolItemDelete.Checked = False

        'Se visualiza el formulario
        Show()
        ' Show and Refresh paint the form before Shown starts the background load.
        Refresh()
    End Sub

    Private Sub Seleccionar_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        'Bloquea los controles
        BloquearControles()

        'Cambia el modo de información de la barra de progreso 
        ChangeProgresoControl(True)

        'La barra de estado mostrará un mensaje 
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Refresh()

        'Ejecución de las tareas en segundo plano
        Dim objArgumentos As BackgroundWorker.Argumentos = Nothing
        objArgumentos = New BackgroundWorker.Argumentos
        objArgumentos.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación

        ' When a previous operation is still running, this request is not started.
        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
    End Sub

    Private Sub Seleccionar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter acts as Aceptar and is consumed so it is not processed further.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            ctrAceptar.PerformClick()
        End If
    End Sub

    Private Sub Seleccionar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing is refused while the worker runs, so RunWorkerCompleted never acts on a closed
        ' form.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        Else
            If Modificado Then
                'Consulta si el usuario desea guardar las modificaciones
                Select Case Mensajes.ShowNotSaveMessage(Me, Constantes.MensajeModificacionesPendientesDeGuardar, True).Resultado
                    ' Only Yes lets the close proceed; any other answer cancels it.
                    Case Windows.Forms.DialogResult.Yes
                    Case Else
                        e.Cancel = True
                        Exit Sub
                End Select
            End If
        End If
    End Sub

    ''' <summary>
    ''' This is not bound to an event; RunWorkerCompleted calls it after setting FormularioAcción.
    ''' </summary>
    Private Sub Seleccionar_FormularioAcciónChanged()
        Select Case FormularioAcción
            Case FormularioAcciónEnum.Inicio

                'Desactivación/Activación de las opciones del menú
                Me.EstadoDefault(False, True, False, False, False, False, False)
                ' In the initial state the list is empty and disabled until the load completes.
                ctrListado.Enabled = False
                ctrListado.Nodes.Clear()

                'No se permite guardar las modificaciones
                Modificado = False

            Case FormularioAcciónEnum.DisplayRecords
                'Desactivación/Activación de las opciones del menú
                Me.EstadoDefault(False, True, CanAddNew, CanEdit, CanDelete, False, False)

                'Muestra los datos del objeto
                For Each objCatálogo As Database.Módulos.Comunes.Reportes.Registro In Me.objColección
                    ' Tag carries the Registro; every handler casts SelectedNode.Tag back to
                    ' Registro.
                    Dim nodMódulo As New Node With {.Text = objCatálogo.Nombre, .Tag = objCatálogo}
                    ctrListado.Nodes.Add(nodMódulo)
                Next

                If ctrListado.Nodes.Count > 0 Then
                    ctrDescripción.Visible = True
                    ' Selecting the first node makes the description and buttons reflect a real
                    ' report right after loading.
                    ctrListado.SelectedNode = ctrListado.Nodes(0)
                End If

                Modificado = False
        End Select
    End Sub

    Private Sub Seleccionar_DatabaseAcciónChanged() Handles MyBase.DatabaseActionChanged
    End Sub
#End Region

#Region " Métodos Privados "


    ''' <summary>Cambia el estado actual de los controles</summary>
    ''' <remarks>Esto en base al modo de acciones activado</remarks>
    Private Sub Menu_Options(Opción As String) Handles MyBase.ToolBarItemActionChange
        Select Case True
            ' Select Case True matches the option string against each tool item's Tag.
            Case Opción = ctrToolItemNew.Tag
                Dim objReporte As Database.Módulos.Comunes.Reportes.Registro = Nothing

                objReporte = Módulos.Reportes.CrearReporte(Módulo, Me)

                If objReporte IsNot Nothing Then
                    Dim nodReporte As New Node With {.Text = objReporte.Nombre, .Tag = objReporte}
                    ctrListado.Nodes.Add(nodReporte)
                    ctrListado.SelectedNode = nodReporte

                    ' Called directly so the description and button states follow the newly
                    ' created report.
                    Me.ctrListado_SelectedIndexChanged(Me.ctrListado, System.EventArgs.Empty)
                End If

                ctrListado.Focus()
            Case Opción = ctrToolItemEdit.Tag
                'Bloquea los controles
                BloquearControles()

                'Cambia el modo de información de la barra de progreso 
                ChangeProgresoControl(True)

                'La barra de estado mostrará un mensaje 
                ChangeNotificación(Constantes.MensajeCargandoInformación)
                Refresh()

                ' This assumes a selected node. Edit and Delete are enabled only when SelectedNode
                ' IsNot Nothing, in EstadoDefault and ctrListado_SelectedIndexChanged.
                Dim objReporte As Database.Módulos.Comunes.Reportes.Registro = ctrListado.SelectedNode.Tag

                ' A fresh Registro holding only Código is passed to the worker, which fills the
                ' rest. The node's Tag is replaced only after a successful edit.
                objRegistro = New Database.Módulos.Comunes.Reportes.Registro
                objRegistro.Código = objReporte.Código

                'Para indicar que es una modificación
                blnEdit = True

                'Ejecución de las tareas en segundo plano
                Dim objArgumentos As New BackgroundWorker.Argumentos
                objArgumentos.Operación = BackgroundWorker.OperacionesEnum.GetRegistro

                If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
            Case Opción = ctrToolItemDelete.Tag
                Dim objReporte As Database.Módulos.Comunes.Reportes.Registro = ctrListado.SelectedNode.Tag

                objRegistro = New Database.Módulos.Comunes.Reportes.Registro
                objRegistro.Código = objReporte.Código

                Select Case Mensajes.ShowEliminarRegistro(objReporte, Me).Resultado
                    Case Windows.Forms.DialogResult.Yes
                        'Bloquea los controles
                        BloquearControles()

                        'Cambia el modo de información de la barra de progreso 
                        ChangeProgresoControl(True)

                        'La barra de estado mostrará un mensaje 
                        ChangeNotificación(Constantes.MensajeEliminandoInformación)
                        Refresh()

                        'Ejecución de las tareas en segundo plano
                        Dim objArgumentos As New BackgroundWorker.Argumentos
                        objArgumentos.Operación = BackgroundWorker.OperacionesEnum.EliminandoInformación
                        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objArgumentos)
                    Case Else
                        Exit Sub
                End Select

        End Select
    End Sub

    ''' <summary>Configuración del estado de las opciones del menú</summary>
    Private Sub EstadoDefault(Optional ByVal blnSave As Boolean = True,
                              Optional ByVal blnClose As Boolean = True,
                              Optional ByVal blnNew As Boolean = True,
                              Optional ByVal blnEdit As Boolean = True,
                              Optional ByVal blnDelete As Boolean = True,
                              Optional ByVal blnSearch As Boolean = True,
                              Optional ByVal blnPrint As Boolean = True)

        ctrToolItemSave.Enabled = blnSave
        ' Aceptar always follows Save, and Cancelar follows Close.
        ctrAceptar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = blnClose
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ' A hidden item stays disabled whatever flag is passed; Edit and Delete also need a
        ' selected node.
        ctrToolItemNew.Enabled = (ctrToolItemNew.Visible AndAlso blnNew)
        ctrToolItemEdit.Enabled = (ctrToolItemEdit.Visible AndAlso blnEdit AndAlso Me.ctrListado.SelectedNode IsNot Nothing)
        ctrToolItemDelete.Enabled = (ctrToolItemDelete.Visible AndAlso blnDelete AndAlso ctrListado.SelectedNode IsNot Nothing)
        ctrToolItemSearch.Enabled = (ctrToolItemSearch.Visible AndAlso blnSearch)
        ctrToolItemPrint.Enabled = (ctrToolItemPrint.Visible AndAlso blnPrint)
    End Sub


#End Region

#Region " Métodos "

    ''' <summary>Cambia el estado actual de los controles de acuerdo a la selección hecha de los controles secundarios.</summary>
    Private Sub ctrListado_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrListado.SelectedIndexChanged
        If ctrListado.Nodes.Count = 0 Then
            ctrDescripción.Visible = False
        Else
            ctrDescripción.Visible = True

            'Actualiza la descripción del reporte
            Dim strDatosReporte As String = Constantes.MensajeDescripciónAuxiliarCreacionReporte

            If ctrListado.SelectedNode IsNot Nothing Then
                Dim objReporte As Database.Módulos.Comunes.Reportes.Registro = ctrListado.SelectedNode.Tag
                ' Código is shown using Constantes.FormatoCódigoUnico.
                strDatosReporte = strDatosReporte.Replace(Constantes.MensajeDescripciónAuxiliarCreacionReporteCódigo, objReporte.Código.ToString(Constantes.FormatoCódigoUnico))

                Dim objEnumeración As Type = Nothing
                'Tipo de reporte u consulta
                Select Case Módulo
                    Case Constantes.MóduloBancos
                        objEnumeración = GetType(TipoReportesYConsultasBancosEnum)
                    Case Constantes.MóduloInventarios
                        objEnumeración = GetType(TipoReportesYConsultasInventariosEnum)
                    Case Constantes.MóduloCompras
                        objEnumeración = GetType(TipoReportesYConsultasComprasEnum)
                    Case Constantes.MóduloVentas
                        objEnumeración = GetType(TipoReportesYConsultasVentasEnum)
                    Case Constantes.MóduloPuntoDeVenta
                        objEnumeración = GetType(TipoReportesYConsultasPuntoDeVentaEnum)
                    Case Constantes.MóduloCooperativas
                        objEnumeración = GetType(TipoReportesYConsultasCooperativasEnum)
                    Case Constantes.MóduloRestaurantes
                        objEnumeración = GetType(TipoReportesYConsultasRestaurantesEnum)
                    Case Constantes.MóduloGerenciales
                        objEnumeración = GetType(TipoReportesYConsultasGerencialesEnum)
                End Select

                ' The Tipo value is looked up in the module's enumeration. Constantes.Guion is
                ' stripped from the name and the result is upper-cased.
                strDatosReporte = strDatosReporte.Replace(Constantes.MensajeDescripciónAuxiliarCreacionReporteTipo, GetItemByValue(objEnumeración, objReporte.Tipo).ToString.Replace(Constantes.Guion, Constantes.Vacío).ToUpper)

                'Reporte creado
                strDatosReporte = strDatosReporte.Replace(Constantes.MensajeDescripciónAuxiliarCreacionReporteDescripción, objReporte.Descripción)
                objReporte = Nothing
            End If

            ctrDescripción.Text = strDatosReporte
        End If

        'Desactivación/Activación de las opciones del menú
        ctrToolItemEdit.Enabled = (CanEdit AndAlso ctrListado.SelectedNode IsNot Nothing)
        ctrToolItemDelete.Enabled = (CanDelete AndAlso ctrListado.SelectedNode IsNot Nothing)
        ' Aceptar depends only on having a selection, not on the edit or delete permissions.
        ctrAceptar.Enabled = (ctrListado.SelectedNode IsNot Nothing)
    End Sub

    Private Sub ctrListado_NodeDoubleClick(sender As Object, e As DevComponents.AdvTree.TreeNodeMouseEventArgs) Handles ctrListado.NodeDoubleClick
        ctrAceptar.PerformClick()
    End Sub

#End Region

#Region " Botonera "

    ''' <summary>
    ''' Both buttons share this handler. PerformClick from Enter or a double-click also arrives
    ''' here, and the late-bound Enabled check stops a disabled Aceptar from acting.
    ''' </summary>
    Private Sub ctrButtonsBar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click
        'Verifica que el botón no esté desactivado
        If Not sender.Enabled Then Exit Sub

        'Verifica el botón que desencadeno el evento
        Select Case True
            Case sender Is ctrAceptar 'Evalua Aceptar

                'Bloquea los controles
                BloquearControles()
                'Cambia el modo de información de la barra de progreso 
                ChangeProgresoControl(True)
                'La barra de estado mostrará un mensaje 
                ChangeNotificación(Constantes.MensajeCargandoInformación)
                Refresh()

                'Obtiene el registro
                Dim objReporte As Database.Módulos.Comunes.Reportes.Registro = ctrListado.SelectedNode.Tag

                objRegistro = New Database.Módulos.Comunes.Reportes.Registro
                objRegistro.Código = objReporte.Código

                'Ejecución de las tareas en segundo plano
                Dim objArgumentos As New BackgroundWorker.Argumentos
                objArgumentos.Operación = BackgroundWorker.OperacionesEnum.GetRegistro
                If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objArgumentos)

                Exit Sub

            Case sender Is ctrCancelar
                'Cierra la ventana
                DialogResult = System.Windows.Forms.DialogResult.Cancel
                Exit Sub
        End Select
    End Sub

#End Region

#Region " Background Worker "
    Private Sub ctrBackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim objArgumentos As BackgroundWorker.Argumentos = DirectCast(e.Argument, BackgroundWorker.Argumentos)

        Try
            Select Case objArgumentos.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    'Obtiene los registros
                    Me.objColección = New Colección()
                    ' Módulo is embedded as a MySQL string literal, so backslashes are doubled and
                    ' single quotes doubled first. For example, O'Neil\A becomes O''Neil\\A.
                    ' The list arrives sorted by name.
                    Me.objColección.FillRecords(False, New Parámetros() With {.Where = "rep_mod = '" & Strings.Replace(Strings.Replace(Me.Módulo, "\", "\\"), "'", "''") & "'", .OrderBy = "rep_nom"})
                Case BackgroundWorker.OperacionesEnum.GetRegistro
                    ' Código is concatenated as a number into the condition.
                    objRegistro.FillRecord(True, New Parámetros() With {.Where = "rep_cod=" & Me.objRegistro.Código})
                Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                    objRegistro.DeleteRecord()
            End Select

            ' Every exception is caught here and carried in Argumentos through e.Result.
            ' RunWorkerCompleted therefore always receives an Argumentos and reads
            ' OperaciónCorrecta and HasExcepción instead of e.Error.
            objArgumentos.OperaciónCorrecta = True
            e.Result = objArgumentos
        Catch ex As Exception
            objArgumentos.Excepción = ex
            objArgumentos.HasExcepción = True
            objArgumentos.OperaciónCorrecta = False
            e.Result = objArgumentos
        End Try
    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        'Obtiene los parámetros usados por el segundo plano
        Dim objArgumentos As BackgroundWorker.Argumentos = DirectCast(e.Result, BackgroundWorker.Argumentos)

        'Verifica si no hubo una excepción
        If objArgumentos.OperaciónCorrecta Then
            'Indica que los datos guardados se almacenaron en el objeto
            Modificado = False

            'Oculta el progreso ya que se espera la respuesta del servidor
            ChangeProgresoControl(False)

            'Desbloquea los controles
            DesbloquearControles()

            ' The list, the cursor and the controls were blocked before the worker started and are
            ' released before each operation's specific handling.
            Select Case objArgumentos.Operación
                Case BackgroundWorker.OperacionesEnum.CargandoInformación
                    'Se manda llamar al proceso que ejecuta el refresco de la información de la forma
                    FormularioAcción = FormularioAcciónEnum.DisplayRecords
                    Seleccionar_FormularioAcciónChanged()

                    'Visualiza el mensaje de operación realizada con éxito
                    ChangeNotificación(Constantes.MensajeOperaciónRealizadaConÉxito)

                    'El formulario se actualizará a modo de búsqueda
                    Cursor = Cursors.Default

                    'Se coloca el en control el Grid
                    ctrListado.Focus()
                Case BackgroundWorker.OperacionesEnum.GetRegistro
                    ' GetRegistro serves both Aceptar and Edit. blnEdit decides whether the
                    ' fetched record is opened for modification or run as a report.
                    If Not blnEdit Then
                        ChangeNotificación(Constantes.MensajeGenerandoReporte)

                        'Adiciona los parámetros al reporte ejecutar
                        IniciaReporte(objRegistro, HelpId, Me, HelpId, False, HelpId, Nothing)
                    Else
                        ' ModificaReporte can return Nothing; in that case the node keeps its
                        ' previous text and Registro.
                        objRegistro = ModificaReporte(objRegistro, HelpId, Me, Nothing, True)

                        If objRegistro IsNot Nothing Then
                            ctrListado.SelectedNode.Text = objRegistro.Nombre
                            ctrListado.SelectedNode.Tag = objRegistro
                        End If
                        'Coloca el cursor a default
                        Cursor = Cursors.Default
                        ' Reset here so the next GetRegistro, from Aceptar, runs the report
                        ' instead of editing it.
                        blnEdit = False
                        'Invoca al evento SelectIndexChanged para que se activen o desactiven los botones.
                        ctrListado_SelectedIndexChanged(ctrListado, System.EventArgs.Empty)
                    End If

                    'Visualiza el mensaje de operación realizada con éxito
                    ChangeNotificación(Constantes.MensajeOperaciónRealizadaConÉxito)
                    'El formulario se actualizará a modo de búsqueda
                    Cursor = Cursors.Default

                    'Se coloca el en control el Grid
                    ctrListado.Focus()

                Case BackgroundWorker.OperacionesEnum.EliminandoInformación
                    ' The index is saved before removal so the node that moves into the same
                    ' position gets selected. For example, with 3 nodes, deleting index 2 leaves 2
                    ' nodes, so Nodes(1), the new last one, is selected. With no nodes left,
                    ' nothing is selected.
                    Dim intIndiceSeleccionado As Integer = ctrListado.SelectedNode.Index
                    ctrListado.Nodes.Remove(ctrListado.SelectedNode)

                    If ctrListado.Nodes.Count > intIndiceSeleccionado Then
                        ctrListado.SelectedIndex = intIndiceSeleccionado
                    ElseIf ctrListado.Nodes.Count > 0 Then
                        ctrListado.SelectedNode = ctrListado.Nodes(ctrListado.Nodes.Count - 1)
                    End If

                    'Visualiza el mensaje de operación realizada con éxito
                    ChangeNotificación(Constantes.MensajeOperaciónRealizadaConÉxito)
                    'El formulario se actualizará a modo de búsqueda
                    Cursor = Cursors.Default
                    'Se coloca el en control el Grid
                    ctrListado.Focus()
            End Select

            Exit Sub
        End If

        ' MySQL errors are shown with their details; any other exception restores the controls
        ' and cursor and is shown with its message.
        If objArgumentos.HasExcepción Then
            'Dependiendo de la excepción
            If TypeOf objArgumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then

                'Visualiza el mensaje de error
                ChangeNotificación(Constantes.MensajeErrorInesperado)

                'Oculta el progreso ya que se espera la respuesta del servidor
                ChangeProgresoControl(False)

                'Desbloquea los controles
                DesbloquearControles()

                'El formulario se actualizará a modo de búsqueda
                Cursor = Cursors.Default

                'Si la hubo, Muestra el mensaje de error.
                Mensajes.ShowErrorMessage(CType(objArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado)
            Else

                'Visualiza el mensaje de error
                ChangeNotificación(Constantes.MensajeErrorInesperado)
                'Oculta el progreso ya que se espera la respuesta del servidor
                ChangeProgresoControl(False)
                'Desbloquea los controles
                DesbloquearControles()
                'El formulario se actualizará a modo de búsqueda
                Cursor = Cursors.Default

                Mensajes.ShowErrorMessage(objArgumentos.Excepción, Me, Constantes.MensajeErrorInesperado)
            End If
        End If

        ' This is reached only when the operation failed, because the success path exits earlier.
        ' If the initial load failed, the form closes because it has no list to work with; failed
        ' edits, runs and deletes leave it open.
        blnEdit = False
        If objArgumentos.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación Then
            DatabaseAcción = DatabaseAcciónEnum.Inicialización
            'Cerrar Forma
            Me.Close()
            Exit Sub
        End If
    End Sub

#End Region

End Class
End Namespace
