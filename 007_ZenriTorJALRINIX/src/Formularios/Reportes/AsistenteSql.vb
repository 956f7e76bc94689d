Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.JALRINIX.Clases.Tablas
Imports ZenriTor.JALRINIX.Negocio
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal

Namespace Formularios.Reportes
''' <summary>
''' Lists the predefined data operations and shows, read-only, the SQL that the matching query form
''' generates. The list is filled once the background load completes, and the window closes itself
''' if that load fails.
''' </summary>
Public Class AsistenteSql
    Inherits Core.Forms.Templates.CatalogForm

#Region " Constructores de Clase "

    ''' <summary>
    ''' CenterScreen set here overrides the CenterParent value assigned in InitializeComponent.
    ''' </summary>
    Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Centrar el formulario en la aplicación
        Me.StartPosition = FormStartPosition.CenterScreen
        ' Inicializa y carga los controles del formulario
        Me.InicializaControles()

    End Sub

#End Region

#Region " Eventos del Formulario "

    Private Sub AsistenteSql_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Establecer el cursor en modo espera
        Me.Cursor = Cursors.WaitCursor

        ' Obtener las acciones especiales permitidas para este formulario
        Me.AccionesEspeciales = UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)

        ' Determinar los permisos del usuario para agregar, editar o eliminar registros
        Me.CanAddNew = Not UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(ParámetroAgregar)
        ' Each right is granted only when its parameter is absent from the user's action list, so
        ' the list names withheld actions.
        Me.CanEdit = Not UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(ParámetroEditar)
        Me.CanDelete = Not UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(ParámetroEliminar)

        ' Configurar los controles que se bloquearan cuando se este consultando la información a la Base de datos
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ' These stay locked from Shown until DesbloquearControles runs in RunWorkerCompleted.
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ' Asignar grupos para barra de herramientas, para proveer el efecto de radiobutton
        ctrToolItemNew.OptionGroup = DirectCast(sender, AsistenteSql).HelpId
        ' Load is raised by the form itself, so sender is this AsistenteSql and its HelpId serves
        ' as the shared option group name.
        ctrToolItemEdit.OptionGroup = DirectCast(sender, AsistenteSql).HelpId
        ctrToolItemDelete.OptionGroup = DirectCast(sender, AsistenteSql).HelpId

        ' Consultar registros
        ctrToolItemNew.Checked = False
        ctrToolItemEdit.Checked = False
        ctrToolItemDelete.Checked = False

        ' Mostrar el formulario
        Me.Show()
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' The IsBusy guard keeps a second Shown from starting another load while one is running.
    ''' </summary>
    Private Sub AsistenteSql_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown

        ' Bloquear todos los controles del formulario
        Me.BloquearControles()
        ' Cambiar el modo del control de progreso, por el método antes implementado
        Me.ChangeProgresoControl(Visible:=True)
        ' Establecer el mensaje en el control de estado
        Me.ChangeNotificación(Constantes.MensajeCargandoInformación)

        ' Refrescar controles para mostrar los efectos de las instrucciones anteriores
        Me.Refresh()

        ' Crear instancia de argumentos para ejecutar en segundo plano
        Dim myArg As New ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos With {.Operación = ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}
        ' Ejecutar el proceso de carga de manera asíncrona
        If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(myArg)

    End Sub

    Private Sub AsistenteSql_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress

        ' Validación para el ingreso de caracteres
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then

            ' Se evita que se active el evento keydown del maskedtextbox activo y con foco. Es la mejor manera
            e.Handled = True

        End If

    End Sub

    ''' <summary>
    ''' Terminando el formulario no muy amigablemente.
    ''' </summary>
    Private Sub AsistenteSql_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing
        ' Evitar el cerrar el formulario, sin limpiar los procesos pendientes
        If Me.ctrBackgroundWorker.IsBusy Then e.Cancel = True : Exit Sub

        ' Determina si se deberán de salvar los cambios, antes de terminar. En caso de no ser "SI", se cancela el cierre
        If Me.Modificado AndAlso Mensajes.ShowNotSaveMessage(Me, Constantes.RegistroSaveChanges, True).Resultado <> DialogResult.Yes Then e.Cancel = True

    End Sub


#End Region

#Region " Implementaciones de Control "

    ''' <summary>
    ''' Configurar los botones para la navegación según el tipo de formulario
    ''' </summary>
    Private Sub ConfiguraBotonesToolBox()

        ' Asignando propiedades del control según el modo en que opera el control
        Select Case Me.FormularioAcción

            ' Clearing the nodes here means the Ninguno case cannot run again until the list is
            ' reloaded, because it reads Nodes(0).
            Case FormularioAcciónEnum.MostrandoRegistro

                ' Habilitar/Desabilitar Controles
                Me.SetStateBars(False, True, False, False, False, False, False)
                ' Bloquear el listado
                Me.ctrListado.Enabled = False
                ' Borrar la información del listado, para que el usuario pueda cargalo a su conveniencia
                Me.ctrListado.Nodes.Clear()
                ' Reiniciar el control Modificado
                Me.Modificado = False

            ' Reached only after the nodes are added; on an empty list Nodes(0) throws. Selecting
            ' the node raises SelectedIndexChanged, which loads the SQL for the first operation.
            Case FormularioAcciónEnum.Ninguno

                ' Habilitar/Desabilitar Controles
                Me.SetStateBars(False, True, Me.CanAddNew, Me.CanEdit, Me.CanDelete, False, False)
                ' Seleccionar el primer nodo
                Me.ctrListado.SelectedNode = Me.ctrListado.Nodes(0)
                ' Reiniciar el control Modificado
                Me.Modificado = False

        End Select

    End Sub

    Private Sub ctrAutorizaciónTextBox_DatabaseAcciónChanged() Handles MyBase.DatabaseActionChanged

    End Sub

    Private Sub ctrAutorizaciónTextBox_ToolBarItemActionChange(Value As String) Handles MyBase.ToolBarItemActionChange

    End Sub

    ''' <summary>
    ''' Establecer el estado de los botones de la barra de herramientas
    ''' </summary>
    Private Sub SetStateBars(Optional enBarrasControlPanel As Boolean = True, Optional enStatusControlPanel As Boolean = True, Optional RegistroNavegaciónHabilitado As Boolean = True,
                             Optional EditarHabilitado As Boolean = True, Optional EliminarHabilitado As Boolean = True, Optional BuscarHabilitado As Boolean = True,
                             Optional ImprimirHabilitado As Boolean = True)

        ' Cuando el modo = Editar, Nuevo, Eliminar, puede navegar entw registros
        Me.ctrToolItemSave.Enabled = enBarrasControlPanel
        ' Deshabilitar Borrar cuando se está editando.
        Me.ctrToolItemClose.Enabled = enStatusControlPanel
        ' Mientras esté en modo editar, no 
        Me.ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ' Consultar registros
        Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, RegistroNavegaciónHabilitado)
        ' Mientras esté en modo editar, no puede editar
        Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, EditarHabilitado AndAlso (Me.ctrListado.SelectedNode IsNot Nothing))
        ' Mientras esté en modo editar, no puede borrar
        Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, EliminarHabilitado AndAlso (Me.ctrListado.SelectedNode IsNot Nothing))
        ' Mientras esté en modo editar, no puede buscar
        Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, BuscarHabilitado)
        ' Mientras esté en modo editar, no puede imprimir
        Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, ImprimirHabilitado)

    End Sub

#End Region

#Region " Funciones y Procedimientos del Control "

    ''' <summary>
    ''' The text is cleared first, so an unknown operation leaves the box empty rather than showing
    ''' the previous statement.
    ''' </summary>
    Private Sub ctrListado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ctrListado.SelectedIndexChanged

        ' Limpiar el texto
        ctrInstrucciónSql.Text = Constantes.TextoVacio
        ' Asegurar que tiene un elemento seleccionado
        If Me.ctrListado.SelectedNode Is Nothing Then Exit Sub

        ' Suponer que existe el archivo
        Dim myClassName As String = "CargarQuery" & Me.ctrListado.SelectedNode.Text & "Form"
        ' Intentar crear la instancia del objeto
        Dim myForm = System.Reflection.Assembly.GetExecutingAssembly.CreateInstance(Core.Aplicación.Ensamblado.RootNameSpace & ".Formularios.Macros." & myClassName)
        ' CreateInstance returns Nothing when no type has that exact name. The node text must
        ' match the middle of a class name under Formularios.Macros, for example CargarQuery +
        ' text + Form. GetSQLQueryCode is then called late-bound, so a class without that member
        ' fails at run time.
        If myForm Is Nothing Then Exit Sub

        ' Cargar el query generado en la casilla correspondiente
        ctrInstrucciónSql.Text = myForm.GetSQLQueryCode
        ' Seleccionar todo el texto
        ctrInstrucciónSql.SelectAll()

    End Sub

    Private Sub ctrEvent_ClickBoton(sender As Object, e As EventArgs) Handles ctrCancelar.Click

        ' Evitar que pueda ser null el valor
        If sender Is Nothing Then Exit Sub

        ' Si no se le ha asignado un resultado, asignar el resultado del elemento, en caso de necesitarlo
        If sender Is Me.ctrCancelar Then Me.DialogResult = DialogResult.Cancel

    End Sub

#End Region

#Region " Implementaciones de BackgroundWorker "

    ''' <summary>
    ''' Se ejecuta el código que obtiene/escribe la información con la Base de Datos en segundo plano
    ''' </summary>
    Private Sub BackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        ' Realizar la operación
        Dim myArgument As Clases.BackgroundWorker.Argumentos = DirectCast(e.Argument, Clases.BackgroundWorker.Argumentos)

        ' e.Result is set on both the success and failure paths so RunWorkerCompleted can read it.
        ' If an exception escaped DoWork, reading e.Result there would rethrow it instead.
        Try

            ' Actualizamos la información del objeto
            With myArgument
                ' Asignar la operación
                Dim myOperación As ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum = .Operación
                ' Creación de las instrucciones correspondientes
                .OperaciónCorrecta = True

            End With

            ' Informar de la información del Realizar la operación
            e.Result = myArgument

        Catch ex As Exception

            ' Actualizamos la información del objeto
            With myArgument
                ' Asignar la excepción
                .Excepción = ex
                ' RunWorkerCompleted checks this flag only when OperaciónCorrecta is False, and
                ' uses it to choose the error handling.
                .HasExcepción = True
                ' No se realizo correctamente la operación
                .OperaciónCorrecta = False

            End With

            ' Informar de la información del Realizar la operación
            e.Result = myArgument

        End Try

    End Sub

    ''' <summary>
    ''' Cuando el procedimiento paralelo ha terminado, aparecerán los resultados en esta función.
    ''' </summary>
    Private Sub BackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        ' Extraer el valor que este dentro de los argumentos
        Dim myArgs As ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos = DirectCast(e.Result, ZenriTor.JALRINIX.Clases.BackgroundWorker.Argumentos)

        ' Asignar el proveedor a los controles
        If myArgs.OperaciónCorrecta Then

            ' Desbloquear el control
            Me.Modificado = False
            ' Volver a modo inicial la barra de progreso
            Me.ChangeProgresoControl(False)
            ' Habilitar/Desabilitar Controles
            Me.DesbloquearControles()

            ' Si fue creando, modificar la acción de la base de datos
            Select Case myArgs.Operación

                ' The list is built here, on the UI thread, because DoWork adds no nodes.
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                    ' The order added is the order shown, and the first entry becomes the initial
                    ' selection. The nodes must exist before ConfiguraBotonesToolBox runs, since
                    ' it selects Nodes(0).
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionFilter))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionRangeFilter))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionList))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionPagedList))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionSearch))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionSingleSearch))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionRows))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionExportDataSet))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionExportCsv))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionInsertFromCSV))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionInsertFromDataSet))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionInsertFromTable))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionInsert))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionUpdateByPrimaryKey))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionUpdateByCustomKey))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionUpdateByCustomKeyList))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionUpdate))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionDeleteByPrimaryKey))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionDeleteByCustomKey))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionDeleteByCustomKeyList))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionDelete))
                    Me.ctrListado.Nodes.Add(New Node(Constantes.ActionTotals))

                    ' Establecer el formulario
                    Me.FormularioAcción = FormularioAcciónEnum.Ninguno
                    ' Configurar los botones
                    Me.ConfiguraBotonesToolBox()

                    ' Establecer el mensaje en el control de estado
                    Me.ChangeNotificación(Constantes.TextoListo)
                    ' Cambiar el puntero para indicar que está ocioso
                    Me.Cursor = Cursors.Default

                    ' Refrescar los elementos, para mostrar la información 
                    Me.ctrListado.Focus()
                    ' Leaving here skips the closing Select below. Without it, a successful load
                    ' would close the window as soon as it opened.
                    Exit Sub

            End Select

        ElseIf myArgs.HasExcepción Then

            ' Informar del error que sucedio, e interrumpió el proceso normal
            If TypeOf myArgs.Excepción Is MySql.Data.MySqlClient.MySqlException Then

                ' Establecer el mensaje en el control de estado
                Me.ChangeNotificación(Constantes.TextoListo)
                ' Ocultar la barra de progreso y activar los controles
                Me.ChangeProgresoControl()
                ' Desbloquear el control
                Me.DesbloquearControles()
                ' Cambiar el puntero para indicar que está ocioso
                Me.Cursor = Cursors.Default

                ' Error al conectar con la base de datos
                Mensajes.ShowErrorMessage(Exception:=DirectCast(myArgs.Excepción, MySql.Data.MySqlClient.MySqlException),
                                          ParentForm:=Me,
                                          Encabezado:=Constantes.MensajeErrorInesperado)

            Else

                ' Establecer el mensaje en el control de estado
                Me.ChangeNotificación(Constantes.TextoListo)
                ' Ocultar la barra de progreso y activar los controles
                Me.ChangeProgresoControl()
                ' Desbloquear el control
                Me.DesbloquearControles()
                ' Cambiar el puntero para indicar que está ocioso
                Me.Cursor = Cursors.Default
                Mensajes.ShowErrorMessage(Exception:=myArgs.Excepción, ParentForm:=Me, Encabezado:=Constantes.MensajeErrorInesperado)

            End If

        End If

        ' En caso que haya terminado, se puede salir del control
        Select Case myArgs.Operación

            ' Only a failed load gets here, because a successful one exits earlier. The window
            ' therefore closes after the error has been reported.
            Case ZenriTor.JALRINIX.Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                ' No hay cambio en el modo de acción en base de datos
                Me.DatabaseAcción = DatabaseAcciónEnum.Ninguno

                ' Cerrar el control. El esperado cambio del "DialogResult", cerrará la pantalla
                Me.Close()

        End Select

    End Sub

#End Region

End Class
End Namespace
