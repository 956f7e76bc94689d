Imports System.ComponentModel
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms.Clases
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Módulos.Clases
Imports ZenriTor.JALRINIX.Módulos.Enumeraciones
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Módulos.Mensajes
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes.Consultas
Imports Registro = ZenriTor.JALRINIX.Database.Módulos.Comunes.Consultas.Registro
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.Core.Funciones.Enumeraciones
Imports ZenriTor.JALRINIX.Database.Módulos.Configuraciones

Namespace Formularios.Consultas
''' <summary>
''' Lists the saved queries of one module and lets the user run one, or create, edit and delete
''' queries as permissions allow. Every database read and delete runs in ctrBackgroundWorker with
''' the form locked, and the results are applied in RunWorkerCompleted.
''' </summary>
Public Class Seleccionar
    Inherits CatalogForm

#Region " Declaraciones "

#Region " Propiedades "

    ''' <summary>
    ''' Filled on the worker thread during the initial load and read on the UI thread only after
    ''' that load completes.
    ''' </summary>
    Public WithEvents objColección As Colección

#End Region

#Region " Declaraciones generales "

    ''' <summary>
    ''' Filters the queries loaded and picks the enumeration that names each query's Tipo. It is
    ''' read when loading starts on Shown, so a caller can change it after construction and before
    ''' the form is shown.
    ''' </summary>
    Public Módulo As String = Me.Name
    ''' <summary>
    ''' Holds only the Código of the chosen query until the worker reads the full row into it. Edit,
    ''' Accept and Delete each replace it before starting the worker, and the completion handler
    ''' reads it afterwards, so it must not be reassigned while the worker is busy.
    ''' </summary>
    Dim objRegistroAGuardar As Registro
    ''' <summary>
    ''' True from the start of an Edit until it finishes; see the GetRegistro branch of
    ''' RunWorkerCompleted.
    ''' </summary>
    Dim blnModificarRegistro As Boolean = False

#End Region

#Region " Declaraciones generales para visualizar "
#End Region

#End Region

#Region " Constructores "

    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Inicializamos los valores del control
        InicializaControles()

    End Sub

#End Region

#Region " Métodos "

    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub Consultas_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        '---------------------------------------------------------------------------------------------------
        '   Evento Load del control
        '---------------------------------------------------------------------------------------------------

        'Poner el cursor en modo de pocesando datos
        Me.Cursor = Cursors.WaitCursor

        ' Asignamos el código de la acción con que abrió la ventana
        AccionesEspeciales = UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        ' Asignamos las acciones globales del formulario
        CanAddNew = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroAgregar)
        ' A right is granted when its parameter is absent from the action's parameter list. The
        ' presence of the add, edit or delete parameter removes that right.
        CanEdit = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEditar)
        CanDelete = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEliminar)

        ' Agregamos los controles que se bloquearan cuando se este procesando
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        ' Sin agrupador: cada botón de acción es un botón simple que la plantilla anuncia por ToolBarItemActionChange.
        ctrToolItemNew.OptionGroup = String.Empty
        ctrToolItemEdit.OptionGroup = String.Empty
        ctrToolItemDelete.OptionGroup = String.Empty

        ' Desactivamos los botones para las acciones de la barra de botones
        ctrToolItemNew.Checked = False
        ctrToolItemEdit.Checked = False
        ctrToolItemDelete.Checked = False

        Me.Show()
        Me.Refresh()

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub Consultas_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Shown
        '---------------------------------------------------------------------------------------------------
        'Evento Shown del control
        '---------------------------------------------------------------------------------------------------

        ' Bloquemos los controles para que no se puedan utilizar mientras se procesa la petición
        BloquearControles()

        ' Cambiamos la presentación de la barra de progreso
        ChangeProgresoControl(True)
        ChangeNotificación(Constantes.MensajeCargandoInformación)

        'Refrescamos el formulario
        Me.Refresh()

        ' Loading starts on Shown rather than Load, so the form is already visible, with its
        ' controls locked, while the list is read.
        Dim objArgumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}

        ' Ejecutamos la operación en segundo plano
        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objArgumentos)

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub Consultas_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        '-------------------------------------------------------------------------------------------
        '   Evento KeyPress del formulario
        '-------------------------------------------------------------------------------------------

        Select Case e.KeyChar

            ' Enter acts as Aceptar. The click handler ignores it when Aceptar is disabled, which
            ' it is while nothing is selected.
            Case Convert.ToChar(Keys.Enter)

                ' Indicamos que el evento lo vamos a manejar aquí
                e.Handled = True

                ' Aceptamos la consulta seleccionada
                ctrAceptar.PerformClick()

        End Select

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub Consultas_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        '----------------------------------------------------------------------------------------------------------------
        'Evento FormClosing del control
        '-----------------------------------------------------------------------------------------------------------------------

        ' Si el BackgroundWorker se esta ejecutando no nos salimos de la pantalla
        If ctrBackgroundWorker.IsBusy Then

            ' Indicamos que no se cierre la pantalla
            e.Cancel = True

            ' Closing is refused while the worker runs, so its completion handler never runs
            ' against a closed form.
            Exit Sub

        End If

        ' Cuando se cancela el registro preguntamos si se quiere salir
        If Modificado AndAlso ShowNotSaveMessage(Me).Resultado <> DialogResult.Yes Then e.Cancel = True

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub DespliegaControles()
        '-------------------------------------------------------------------------------------------
        '   Nos servirá para desplegar la información en los controles
        '-------------------------------------------------------------------------------------------

        Select Case FormularioAcción

            ' The list is emptied and disabled, and only Close stays enabled.
            Case FormularioAcciónEnum.Nuevo

                ' Cambiamos los botones que estan habilitados
                CambiarEstadoBotones(False, True, False, False, False, False, False)

                ' Desactivamos los controles para el acceso a la información
                ctrListado.Enabled = False

                ' Quitamos toda la información del listado
                ctrListado.Nodes.Clear()

                ' Indicamos que no estamos modificando nada
                Modificado = False

            ' Nodes are appended without clearing, so this branch expects an empty list; it is
            ' called only after the initial load. Each node's Tag holds its Registro, which the
            ' other handlers cast back. Selecting the first node fills the description. With no
            ' queries the description stays hidden and Aceptar stays disabled.
            Case FormularioAcciónEnum.Leer

                ' Cambiamos los botones que estan habilitados
                CambiarEstadoBotones(False, True, CanAddNew, CanEdit, CanDelete, False, False)

                ' Cargamos la lista con las consultas
                For Each catConsultas In objColección

                    ' Creamos el nodo
                    Dim objNuevoRegistro = New DevComponents.AdvTree.Node With {.Text = catConsultas.Nombre, .Tag = catConsultas}

                    ' Lo agregamos al listado
                    ctrListado.Nodes.Add(objNuevoRegistro)

                Next

                ' Nos posicionamos sobre el primer nodo
                If ctrListado.Nodes.Count > 0 Then

                    ' Mostramos la descripción
                    ctrDescripción.Visible = True

                    ' Seleccionamos el primer nodo de la lista
                    ctrListado.SelectedNode = ctrListado.Nodes(0)

                End If

                ' Indicamos que no estamos modificando nada
                Modificado = False

        End Select

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub Consultas_DatabaseActionChanged() Handles Me.DatabaseActionChanged
        '-------------------------------------------------------------------------------------------
        '   Evento DatabaseActionChanged
        '-------------------------------------------------------------------------------------------

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub ActualizaVista(ByVal Acción As String) Handles Me.ToolBarItemActionChange
        '-------------------------------------------------------------------------------------------
        '   Nos servirá para atender las acciones de la barra de botones
        '-------------------------------------------------------------------------------------------

        Select Case True

            ' CrearConsulta returns Nothing when nothing was created. A new node goes at the end
            ' of the list rather than in the load order, and the description is refreshed by
            ' calling the selection handler directly.
            Case Acción = ctrToolItemNew.Tag

                ' Seleccionamos la nueva consulta a crear
                Dim objNuevaConsulta As Registro = Nothing

                'Creamos una nueva consulta
                objNuevaConsulta = Módulos.Consultas.CrearConsulta(Módulo, Me)

                ' Si no se dio de alta entonces no creamos un nuevo nodo
                If objNuevaConsulta IsNot Nothing Then

                    ' Preparamos los datos para el nodo a agregar
                    Dim objNuevoRegistro = New DevComponents.AdvTree.Node With {.Text = objNuevaConsulta.Nombre, .Tag = objNuevaConsulta}

                    ' Agregamos el nodo al listado
                    ctrListado.Nodes.Add(objNuevoRegistro)

                    ' Posicionamos el nuevo nodo dado de alta
                    ctrListado.SelectedNode = objNuevoRegistro

                    ' Actualizamos la descripción de la consulta
                    ctrListado_SelectedIndexChanged(ctrListado, EventArgs.Empty)

                End If

                ' Mandamos un mensaje en la barra de estado
                ChangeNotificación(Constantes.MensajeDesbloqueandoControles)

                ' Cambiamos el cursor a seleccionar
                Me.Cursor = Cursors.Default

                ' Posicionamos el cursor en el listado
                ctrListado.Focus()

            ' Edit is enabled only with a selected node, so SelectedNode is not Nothing here. The
            ' row is read again in the worker, and the editor opens once that read completes.
            Case Acción = ctrToolItemEdit.Tag

                ' Bloquemos los controles para que no se puedan utilizar mientras se procesa la petición
                BloquearControles()

                ' Cambiamos la presentación de la barra de progreso
                ChangeProgresoControl(True)
                ChangeNotificación(Constantes.MensajeCargandoInformación)

                'Refrescamos el formulario
                Me.Refresh()

                ' Preparamos el objeto del registro a guardar
                Dim objRegistro As Registro = CType(ctrListado.SelectedNode.Tag, Registro)
                ' Only Código is copied, so the editor receives the row as read again from the
                ' database, not the copy kept in the node.
                objRegistroAGuardar = New Registro() With {.Código = objRegistro.Código}

                ' Es un registro que se debe modificar, asignamos los valores
                blnModificarRegistro = True

                Dim objArgumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro}

                ' Ejecutamos la operación en segundo plano
                If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objArgumentos)

            ' Confirmation comes before any locking, so declining leaves the form untouched. The
            ' node is removed only after the worker has deleted the row.
            Case Acción = ctrToolItemDelete.Tag

                ' Obtenemos la instancia del nodo seleccionado
                Dim objConsultaEliminar = CType(ctrListado.SelectedNode.Tag, Registro)
                objRegistroAGuardar = New Registro() With {.Código = objConsultaEliminar.Código}

                ' Preguntamos si se quiere eliminar el registro
                Dim msgRespuesta = ShowEliminarRegistro(objConsultaEliminar, Me)

                ' Si se desea eliminar el registro hacemos el trabajo
                If msgRespuesta.Resultado = DialogResult.Yes Then

                    ' Bloquemos los controles para que no se puedan utilizar mientras se procesa la petición
                    BloquearControles()

                    ' Cambiamos la presentación de la barra de progreso
                    ChangeProgresoControl(True)
                    ChangeNotificación(Constantes.MensajeEliminandoInformación)

                    'Refrescamos el formulario
                    Me.Refresh()

                    Dim objArgumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación}

                    ' Ejecutamos la operación en segundo plano
                    If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objArgumentos)

                End If

        End Select

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub CambiarEstadoBotones(Optional Save As Boolean = True,
                                     Optional Close As Boolean = True,
                                     Optional Add As Boolean = True,
                                     Optional Edit As Boolean = True,
                                     Optional [Erase] As Boolean = True,
                                     Optional Search As Boolean = True,
                                     Optional Print As Boolean = True)
        '-------------------------------------------------------------------------------------------
        '   Nos servirá para habilitar o deshabilitar los botones
        '-------------------------------------------------------------------------------------------

        ' Cambiamos los botones que estan habilitados
        ctrToolItemSave.Enabled = Save
        ' Aceptar follows Save and Cancelar follows Close. In the Leer state Save is False, so
        ' Aceptar starts disabled and only the selection handler enables it.
        ctrAceptar.Enabled = ctrToolItemSave.Enabled

        ctrToolItemClose.Enabled = Close
        ctrCancelar.Enabled = ctrToolItemClose.Enabled

        ' An item hidden in the designer is never enabled. Search and Print are hidden, so they
        ' stay disabled whatever is passed.
        ctrToolItemNew.Enabled = ctrToolItemNew.Visible AndAlso Add
        ctrToolItemEdit.Enabled = ctrToolItemEdit.Visible AndAlso Edit AndAlso ctrListado.SelectedNode IsNot Nothing
        ctrToolItemDelete.Enabled = ctrToolItemDelete.Visible AndAlso [Erase] AndAlso ctrListado.SelectedNode IsNot Nothing
        ctrToolItemSearch.Enabled = ctrToolItemSearch.Visible AndAlso Search
        ctrToolItemPrint.Enabled = ctrToolItemPrint.Visible AndAlso Print

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub ctrListado_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctrListado.SelectedIndexChanged

        ' Validamos si ya hay regitros en el arbol
        If ctrListado.Nodes.Count = 0 Then

            ctrDescripción.Visible = False

        Else

            ' Mostramos la descripción
            ctrDescripción.Visible = True
            ' The resource text is a template whose placeholders are replaced below with the code,
            ' type and description of the selected query. With no selection the template is shown
            ' unchanged.
            Dim Descripción = My.Resources.Seleccionar_Descripción

            If ctrListado.SelectedNode IsNot Nothing Then

                Dim objRegistro = CType(ctrListado.SelectedNode.Tag, Registro)

                ' Personalizamos la descripción con el código de la consulta
                Descripción = Descripción.Replace(My.Resources.Seleccionar_DescripciónParámetroCódigo, objRegistro.Código.ToString(My.Resources.Seleccionar_FormatoCódigo))

                ' Obtenemos el enumerador del tipo de formulario a generar
                Dim EnumeradorClase As Type = Nothing

                ' The module picks the enumeration whose item matches Tipo, and only these five
                ' modules have one. The item text is shown with "&" replaced by "And" and in upper
                ' case, so "Sales & Returns" becomes "SALES AND RETURNS".
                Select Case Módulo

                    Case Constantes.MóduloBancos
                        EnumeradorClase = GetType(TipoReportesYConsultasBancosEnum)

                    Case Constantes.MóduloInventarios
                        EnumeradorClase = GetType(TipoReportesYConsultasInventariosEnum)

                    Case Constantes.MóduloCompras
                        EnumeradorClase = GetType(TipoReportesYConsultasComprasEnum)

                    Case Constantes.MóduloVentas
                        EnumeradorClase = GetType(TipoReportesYConsultasVentasEnum)

                    Case Constantes.MóduloPuntoDeVenta
                        EnumeradorClase = GetType(TipoReportesYConsultasPuntoDeVentaEnum)

                End Select

                ' Personalizamos la descripción del reporte con la configurada en la base de datos
                Descripción = Descripción.Replace(My.Resources.Seleccionar_DescripciónParámetroTipo, GetItemByValue(EnumeradorClase, objRegistro.Tipo).ToString.Replace("&", "And").ToUpper)
                Descripción = Descripción.Replace(My.Resources.Seleccionar_DescripciónParámetroDescripción, objRegistro.Descripción)

                objRegistro = Nothing

            End If

            ctrDescripción.Text = Descripción

        End If

        ' Habilitamos la barra de botones
        ctrToolItemEdit.Enabled = CanEdit AndAlso ctrListado.SelectedNode IsNot Nothing
        ctrToolItemDelete.Enabled = CanDelete AndAlso ctrListado.SelectedNode IsNot Nothing

        ' Habilitamos los botones de selección
        ctrAceptar.Enabled = ctrListado.SelectedNode IsNot Nothing

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub ctrListado_NodeDoubleClick(ByVal sender As Object, ByVal e As DevComponents.AdvTree.TreeNodeMouseEventArgs) Handles ctrListado.NodeDoubleClick
        '-----------------------------------------------------------------------------------------------
        '   Evento de doble click del usuario en el listado
        '-----------------------------------------------------------------------------------------------

        ' Disparamos el evento click de la acción de regresar registro
        ctrAceptar.PerformClick()

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub AcciónBotones(sender As Object, ByVal e As System.EventArgs) Handles ctrCancelar.Click, ctrAceptar.Click
        '---------------------------------------------------------------------------------------------------
        'Evento Click de los botones
        '---------------------------------------------------------------------------------------------------

        ' No hacemos la acción si no esta habilitado el botón
        If Not sender.Enabled Then Exit Sub

        Select Case True

            ' The full row is read in the worker. blnModificarRegistro stays False, so completion
            ' runs the query instead of editing it. The Enabled check above stops a double-click
            ' or Enter from reaching here with no selected node.
            Case sender Is ctrAceptar

                ' Bloquemos los controles para que no se puedan utilizar mientras se procesa la petición
                BloquearControles()

                ' Cambiamos la presentación de la barra de progreso
                ChangeProgresoControl(True)
                ChangeNotificación(Constantes.MensajeCargandoInformación)

                'Refrescamos el formulario
                Me.Refresh()

                ' Preparamos el objeto del registro a guardar
                Dim objConsulta As Registro = CType(ctrListado.SelectedNode.Tag, Registro)
                objRegistroAGuardar = New Registro() With {.Código = objConsulta.Código}

                Dim objArgumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro}

                ' Ejecutamos la operación en segundo plano
                If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objArgumentos)

            Case sender Is ctrCancelar
                ' Closing still passes through FormClosing, which refuses while the worker runs
                ' and asks for confirmation when Modificado is set.
                DialogResult = DialogResult.Cancel

        End Select

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub BackgroundWorker_DoWork(ByVal sender As Object, ByVal e As DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        '-------------------------------------------------------------------------------------------------------------------
        ' EVENTO DoWork
        '-------------------------------------------------------------------------------------------------------------------

        Dim objArgumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)

        ' Every exception is caught and stored in the arguments, so e.Result is always set.
        ' RunWorkerCompleted reads e.Result directly, and a BackgroundWorker throws on reading
        ' Result when DoWork let an exception escape.
        Try

            Select Case objArgumentos.Operación

                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                    ' Obtenemos las consultas del módulo
                    objColección = New Colección
                    ' The module name is escaped before it is joined into the WHERE text, so a
                    ' quote in it cannot end the string literal early. The surrounding text and
                    ' the closing quote come from the resources. A Nothing module appends nothing.
                    objColección.FillRecords(False, New Parámetros With {.Where = My.Resources.SeleccionarComprasVentas_Where & If(Módulo Is Nothing, Nothing, MySqlHelper.EscapeString(Módulo)) & My.Resources.Comillas, .OrderBy = My.Resources.Seleccionar_Orden})

                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro

                    ' Obtenemos el registro seleccionado
                    objRegistroAGuardar.FillRecord(True, New Parámetros With {.Where = My.Resources.Seleccionar_WhereCódigo & objRegistroAGuardar.Código})

                ' The row is deleted here, but the node stays in the list until the completion
                ' handler sees success.
                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación

                    ' Eliminamos el registro
                    objRegistroAGuardar.DeleteRecord()

            End Select

            ' Indicamos que la operación se realizo de manera correcta
            objArgumentos.OperaciónCorrecta = True
            e.Result = objArgumentos

        Catch ex As Exception

            ' Guardamos la excepción para que se procese en el evento RunWorkerCompleted
            objArgumentos.Excepción = ex
            objArgumentos.HasExcepción = True
            objArgumentos.OperaciónCorrecta = False
            e.Result = objArgumentos

        End Try

    End Sub

    '-----------------------------------------------------------------------------------------------------------------------
    Private Sub BackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        '-------------------------------------------------------------------------------------------------------------------
        ' EVENTO RunWorkerCompleted
        ' Esta evento es llamado cuando el procedimiento termina por cancelación, excepción o terminación completa
        '-------------------------------------------------------------------------------------------------------------------

        ' Recuperamos los argumentos enviados al procedimiento
        Dim objArgumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)

        If objArgumentos.OperaciónCorrecta Then

            ' Indicamos que no hay modificaciones pendientes
            Modificado = False

            ' Cambiamos la presentación de la barra de progreso
            ChangeProgresoControl(False)

            ' Desbloqueamos los controles que se bloquearon
            DesbloquearControles()

            Select Case objArgumentos.Operación

                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                    ' DespliegaControles switches on FormularioAcción, so it must be set first.
                    FormularioAcción = FormularioAcciónEnum.Leer

                    DespliegaControles()

                    ' Mandamos un mensaje en la barra de estado
                    ChangeNotificación(Constantes.MensajeDesbloqueandoControles)

                    ' Cambiamos el cursor a seleccionar
                    Me.Cursor = Cursors.Default

                    ' Posicionamos el cursor en el listado
                    ctrListado.Focus()

                    Exit Sub

                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro

                    ' Accept and Edit both use the GetRegistro operation, and this flag is the
                    ' only thing telling them apart. Only Edit sets it, and it is cleared once the
                    ' edit finishes, so Accept runs the query and Edit opens the editor.
                    If Not blnModificarRegistro Then

                        ' Generamos el reporte
                        ChangeNotificación(Constantes.MensajeGenerandoReporte)
                        IniciaConsulta(objRegistroAGuardar, Me.Name, Me)

                    Else

                        ' Es un registro que se debe modificar
                        objRegistroAGuardar = ModificaConsulta(objRegistroAGuardar, Me.Name, Me)

                        ' ModificaConsulta returns Nothing when the edit is not saved, and the
                        ' node then keeps its previous name and record.
                        If objRegistroAGuardar IsNot Nothing Then

                            ' Actualizamos el registro
                            ctrListado.SelectedNode.Text = objRegistroAGuardar.Nombre
                            ' The Tag is replaced so later descriptions and edits use the edited
                            ' record.
                            ctrListado.SelectedNode.Tag = objRegistroAGuardar

                        End If

                        ' Cambiamos el cursor a seleccionar
                        Me.Cursor = Cursors.Default

                        ' Indicamos que ya no se modifica el registro
                        blnModificarRegistro = False

                        ' Posicionamos el evento SelectedIndexChanged para regresar la descripción de la consulta
                        ctrListado_SelectedIndexChanged(ctrListado, EventArgs.Empty)

                    End If

                    ' Mandamos un mensaje en la barra de estado
                    ChangeNotificación(Constantes.MensajeDesbloqueandoControles)

                    ' Cambiamos el cursor a seleccionar
                    Me.Cursor = Cursors.Default

                    ' Posicionamos el cursor en el listado
                    ctrListado.Focus()

                    Exit Sub

                ' The index is taken before removal, so after removal it points to the next node.
                ' Example: with 5 nodes, deleting index 2 leaves 4 nodes and selects the new index
                ' 2. Deleting index 4 leaves 4 nodes, which is not greater than 4, so the last
                ' node, index 3, is selected. When the list becomes empty nothing is selected.
                Case Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación

                    ' Guardamos la posicion del elemento a eliminar en el arbol
                    Dim intIndice = ctrListado.SelectedNode.Index

                    ' Eliminamos el nodo del listado
                    ctrListado.Nodes.Remove(ctrListado.SelectedNode)

                    ' Nos posicionamos en el nuevo elemento del arbol
                    If ctrListado.Nodes.Count > intIndice Then

                        ' Nos posicionamos sobre el registro siguiente
                        ctrListado.SelectedIndex = intIndice

                    ElseIf ctrListado.Nodes.Count > 0 Then

                        ' Nos posicionamos directo sobre el ultimo registro
                        ctrListado.SelectedNode = ctrListado.Nodes(ctrListado.Nodes.Count - 1)

                    End If

                    ' Mandamos un mensaje en la barra de estado
                    ChangeNotificación(Constantes.MensajeDesbloqueandoControles)

                    ' Cambiamos el cursor a seleccionar
                    Me.Cursor = Cursors.Default

                    ' Posicionamos el cursor en el listado
                    ctrListado.Focus()

                    Exit Sub

            End Select

        ElseIf objArgumentos.HasExcepción Then

            ' Si hubo alguna excepcion de Mysql entonces desplegamos el mensaje en la barra de estado y un mensaje
            If TypeOf objArgumentos.Excepción Is MySqlException Then

                ' MySQL errors are reported with their own message and any other failure with a
                ' plain message box. Both cases then reach the check below.
                ChangeNotificación(Constantes.MensajeDesbloqueandoControles)
                ChangeProgresoControl(False)
                DesbloquearControles()

                ' Cambiamos el cursor a seleccionar
                Me.Cursor = Cursors.Default

                ShowErrorMessage(CType(objArgumentos.Excepción, MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK,
                                 MessageBoxDefaultButton.Button1, , , True, , 0)

            Else
                ' Si no se cumple ninguna de las condiciones es que fue un error desconocido.

                ChangeNotificación(Constantes.MensajeDesbloqueandoControles)
                ChangeProgresoControl(False)
                DesbloquearControles()

                ' Cambiamos el cursor a seleccionar
                Me.Cursor = Cursors.Default

                MessageBox.Show(Me, objArgumentos.Excepción.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)

            End If

        End If

        ' Every successful branch above ends with Exit Sub, so this point is reached only after a
        ' failure. A failed initial load closes the form, since there is no list to work with. A
        ' failed read or delete leaves the form open with the list as it was.
        blnModificarRegistro = False

        Select Case objArgumentos.Operación

            Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                ' Cerramos la ventana
                DatabaseAcción = DatabaseAcciónEnum.Select

                Me.Close()

        End Select

    End Sub

#End Region

End Class
End Namespace
