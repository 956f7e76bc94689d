Option Explicit On
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
Imports ZenriTor.Core.Forms.Templates.CatalogForm
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes.Reportes
Imports ZenriTor.JALRINIX.Módulos
Imports Stimulsoft.Report.Design
Imports Stimulsoft.Report

Namespace Formularios.Reportes
''' <summary>
''' Formulario de diseño de reportes.
''' </summary>
Public Class Diseñador
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm
#Region "Atributos"
    ''' <summary>
    ''' Referencia al objeto de registro del reporte que se está administrando.
    ''' </summary>
    ''' <remarks></remarks>
    Public WithEvents objRegistro As Registro
    Public WithEvents ctrDiseñador As StiDesignerControl
    ''' <summary>
    ''' Bandera que determina si el servicio está siendo detenido.
    ''' </summary>
    ''' <remarks></remarks>
    Private Detener As Boolean = False
    ''' <summary>
    ''' Nombre de la referencia del estacionamiento.
    ''' </summary>
    ''' <remarks></remarks>
    Public NombreReferencia As String = Constantes.NINGUNO
    ''' <summary>
    ''' SQL personalizado a ejecutar en el reporte.
    ''' </summary>
    ''' <remarks></remarks>
    Private SQL As String = Constantes.NINGUNO
    ''' <summary>
    ''' Bandera que determina si la información ha sido cargada desde la base de datos.
    ''' </summary>
    ''' <remarks></remarks>
    Private Cargado As Boolean = False
#End Region
#Region "Constructor"
    ''' <summary>
    ''' Constructor de la clase 'Diseñador'.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el Diseñador de Windows Forms.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        ctrDiseñador = New StiDesignerControl
        Me.ctrDiseñador.Location = New Point(10, 10)
        ' A 10 pixel inset on each side; with the 615x274 shadow panel the designer starts at
        ' 595x254, and the anchors keep the inset when the window is resized.
        Me.ctrDiseñador.Size = New Size(Me.ctrShadowPanel.Width - 20, Me.ctrShadowPanel.Height - 20)
        Me.ctrDiseñador.ShowMainMenu = True
        Me.ctrDiseñador.ShowToolbarDockStyle = True
        Me.ctrDiseñador.ShowToolbarTextFormat = True
        Me.ctrDiseñador.ShowToolbarTools = True
        Me.ctrDiseñador.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

        ' Stimulsoft's own StyleManager is static, so copying the DotNetBar style and metro colors
        ' here changes every Stimulsoft control in the process.
        Stimulsoft.Controls.Win.DotNetBar.StyleManager.Style = DevComponents.DotNetBar.StyleManager.Style
        Stimulsoft.Controls.Win.DotNetBar.StyleManager.MetroColorGeneratorParameters = New Stimulsoft.Controls.Win.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(DevComponents.DotNetBar.StyleManager.MetroColorGeneratorParameters.CanvasColor, DevComponents.DotNetBar.StyleManager.MetroColorGeneratorParameters.BaseColor)
        ' The lookup by name returns Nothing when the designer control has no child called
        ' StiQatDiagramDesigner, and then this call throws inside the constructor.
        ctrDiseñador.Controls("StiQatDiagramDesigner").BringToFront()
        Me.ctrShadowPanel.Controls.Add(Me.ctrDiseñador)

        ' The window takes 95% of the working area of the screen that shows the MDI work area.
        ' Alto holds the scaled width and Ancho the scaled height, so a 1920x1040 working area
        ' gives a 1824x988 window.
        Dim Alto As Integer = CInt(Screen.FromControl(VariablesGlobales.FormularioDeTrabajo.MDIWorkArea).WorkingArea.Width * 0.95)
        Dim Ancho As Integer = CInt(Screen.FromControl(VariablesGlobales.FormularioDeTrabajo.MDIWorkArea).WorkingArea.Height * 0.95)
        Me.Size = New Size(Alto, Ancho)
        ' Overrides the CenterParent position set in InitializeComponent.
        Me.StartPosition = FormStartPosition.CenterScreen

        ' Inicializa los controles del formulario.
        Me.InicializaControles()
    End Sub
#End Region
#Region "Métodos y Funciones"
    ''' <summary>
    ''' Evento producido cuando falta un formulario por cargar.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Diseñador_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Only reports whose Tipo is 99 get the SQL button.
        Me.ctrSQL.Visible = (objRegistro.Tipo = 99)
        ' objRegistro must be assigned before the form loads, otherwise these lines throw.
        SQL = objRegistro.SQLPersonalizado
        Me.Cursor = Cursors.WaitCursor

        'Agrega las acciones especiales...
        Me.AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        'Establece los permisos a la ventana...
        Me.CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        ' A permission is granted when the action parameters do not contain the matching
        ' parameter.
        Me.CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)
        ' Identifica los controles a bloquear.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ' Both panels stay locked from the start of a save until RunWorkerCompleted unlocks them.
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ' Configura el título del formulario.
        If Me.NombreReferencia <> Constantes.NINGUNO Then
            ' Configura el nombre de la referencia del estacionamiento.
            If NombreReferencia.Length > 30 Then
                ' Long names are cut to 30 characters plus TresPuntos, so a 45 character name
                ' shows its first 30 characters followed by the marker.
                Me.ctrStatusBarRegistro.Text = Me.NombreReferencia.Substring(0, 30) + Constantes.TresPuntos
            Else
                Me.ctrStatusBarRegistro.Text = Me.NombreReferencia
            End If
            Me.ctrStatusBarRegistro.Visible = True
            'Actualiza el Layout.
            Me.ctrStatusBar.RecalcLayout()
        End If

        ' Despliega la ventana.
        Me.Show()
        Me.Refresh()
    End Sub
    ''' <summary>
    ''' Evento producido cuando falta un formulario por desplegarse.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Diseñador_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.ChangeProgresoControl(True, True)
        'Cargando la información...
        Me.ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()
        Me.ChangeProgresoControl(False, True)
        'Listo...
        Me.ChangeNotificación(My.Resources.Lenguaje.Mensaje_Listo)

        Me.Cursor = Cursors.Default

        Me.ctrDiseñador.Focus()
        ' Save is disabled in InitializeComponent and is enabled only once the window is on
        ' screen.
        Me.ctrGuardar.Enabled = True

        ' Cargado makes the SQL editor open automatically at most once per form instance, and only
        ' for reports that show the SQL button.
        If Me.ctrSQL.Visible AndAlso Not Cargado Then
            Me.Cargado = True
            Me.ctrSQL.PerformClick()
        End If

    End Sub
    ''' <summary>
    ''' Evento producido cuando se va a cerrar el formulario.
    ''' </summary>
    ''' <param name="sender">Control que lanza el evento.</param>
    ''' <param name="e">Argumentos del evento.</param>
    ''' <remarks></remarks>
    Private Sub Diseñador_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        'Si el proceso se está ejecutando, no cerrar.
        If ctrBackgroundWorker.IsBusy Then
            ' Closing is refused while the save runs, so the form cannot go away before
            ' RunWorkerCompleted unlocks it and clears Modificado.
            e.Cancel = True
        Else
            ' Pregunta si quiere guardar.
            If Me.Modificado Then
                ' Only a Yes answer lets the close go on; any other result keeps the window open.
                If Mensajes.ShowNotSaveMessage(Me, My.Resources.Lenguaje.Mensaje_GuardarReporte, True).Resultado = DialogResult.Yes Then

                Else
                    e.Cancel = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Evento procudico cuando se cambia la acción de la base de datos.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub accion_changed() Handles MyBase.DatabaseActionChanged
    End Sub
    ''' <summary>
    ''' Evento producido cuando se lanza el evento de cambio de acción.
    ''' </summary>
    ''' <param name="Key">Clave de la acción autorizada que lanza el evento.</param>
    ''' <remarks></remarks>
    Private Sub Diseñador_ToolBarItemActionChange(ByVal Key As String) Handles Me.ToolBarItemActionChange
        '.. sin uso
    End Sub
    ''' <summary>
    ''' Evento producido para habilitar o deshabilitar botones.
    ''' </summary>
    ''' <param name="Save">Indica si se habilita o no el botón de 'Guardar'.</param>
    ''' <param name="Close">Indica si se habilita o no el botñon de 'Cerrar'.</param>
    ''' <param name="AddNew">Índica si se habilita o no el botón 'Nuevo'.</param>
    ''' <param name="Edit">Índica si se habilita o no el botón 'Editar'.</param>
    ''' <param name="Delete">Índica si se habilita o no el botón 'Eliminar'.</param>
    ''' <param name="Search">Índica si se habilita o no el botón 'Buscar'.</param>
    ''' <param name="Print">Índica si se habilita o no el botón 'Imprimir'.</param>
    ''' <remarks></remarks>
    Private Sub botones(Optional ByVal Save As Boolean = True, Optional ByVal Close As Boolean = True, Optional ByVal AddNew As Boolean = True, Optional ByVal Edit As Boolean = True, Optional ByVal Delete As Boolean = True, Optional ByVal Search As Boolean = True, Optional ByVal Print As Boolean = True)

        ' Cancel follows the Close item, and toolbar items that are hidden stay disabled whatever
        ' argument is passed.
        Me.ctrToolItemSave.Enabled = Save
        Me.ctrToolItemClose.Enabled = Close
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
        Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, AddNew)
        Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, Edit)
        Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, Delete)
        Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, Search)
        Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, Print)

    End Sub
    ''' <summary>
    ''' Evento producido cuando un usuario da click sobre el botón 'Cerrar'.
    ''' </summary>
    ''' <param name="sender">Control que lanza el evento.</param>
    ''' <param name="e">Argumentos del evento.</param>
    ''' <remarks></remarks>
    Private Sub ctrCerrar_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click, ctrSQL.Click
        ' sender is read late bound, which needs Option Strict Off; clicks that reach this handler
        ' from a disabled button are ignored.
        If Not sender.Enabled Then Exit Sub
        If sender Is Me.ctrGuardar Then
            ' BloquearControles is undone only in RunWorkerCompleted.
            Me.BloquearControles()
            Me.ChangeProgresoControl(True, True)
            'Guardando la información...
            Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
            Me.Refresh()
            'Actualizando la información...
            Me.objRegistro.Reporte = Me.ctrDiseñador.Report.SaveToString
            'Grabando el SQL Personalizado
            Me.objRegistro.SQLPersonalizado = SQL
            Dim Argumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación}
            If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(Argumentos)
        ElseIf sender Is Me.ctrCancelar Then
            ' On a form shown with ShowDialog, setting DialogResult closes it and runs
            ' FormClosing, which asks about unsaved changes.
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        ElseIf sender Is Me.ctrSQL Then
            Me.BloquearControles()
            Me.ChangeProgresoControl(True, True)
            'Esperando...
            Me.ChangeNotificación(Constantes.MensajeEsperando)
            Me.Refresh()
            Dim NuevoSQL As String = SQL
            NuevoSQL = CStr(Aplicaciones.EjecutaAplicación(Aplicaciones.AplicacionesEnum.NPSQLPERSONALIADO, My.Resources.Lenguaje.SQL_Personalizado, Me, DatabaseAcciónEnum.Editing, False, New Aplicaciones.Referencias With {.Objeto = NuevoSQL, .ObjetoAdicional = 16777215, .Nombre = Me.objRegistro.Nombre}))
            ' The change flag is raised only when the edited text differs, so cancelling or saving
            ' the same SQL leaves Modificado as it was.
            If NuevoSQL <> SQL Then
                SQL = NuevoSQL
                Me.Modificado = True
            End If

            'Listo...
            Me.ChangeNotificación(My.Resources.Lenguaje.Mensaje_Listo)
            Me.ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)
            Me.Cursor = Cursors.Default
        End If
    End Sub
    ''' <summary>
    ''' Evento producido cuando una tarea del formulario principal requiere ser ejecutada.
    ''' </summary>
    ''' <param name="sender">Objeto que lanza el evento.</param>
    ''' <param name="e">Argumentos del evento.</param>
    ''' <remarks></remarks>
    Private Sub ctrBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        ' Obtiene los argumentos.
        Dim Argumentos As Clases.BackgroundWorker.Argumentos = DirectCast(e.Argument, Clases.BackgroundWorker.Argumentos)
        Try
            Select Case Argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    'Actualiza la información.
                    Me.objRegistro.UpdateReport()
            End Select
            ' Toma la operación como exitosa.
            Argumentos.OperaciónCorrecta = True
            ' Exceptions are caught and stored in the arguments instead of escaping, because
            ' reading e.Result in RunWorkerCompleted throws when DoWork ended with an error.
            e.Result = Argumentos
        Catch ex As Exception
            ' Toma la operación como errónea.
            Argumentos.Excepción = ex
            Argumentos.HasExcepción = True
            Argumentos.OperaciónCorrecta = False
            ' Asigna el resultado.
            e.Result = Argumentos
        End Try
    End Sub
    ''' <summary>
    ''' Evento producido cuando un ejecution de proceso secundario se completa, se aborta o genera una excepción.
    ''' </summary>
    ''' <param name="sender">Objeto que lanza el evento.</param>
    ''' <param name="e">Argumentos del evento.</param>
    ''' <remarks></remarks>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        ' Recupera los argumentos.
        Dim Argumentos As Clases.BackgroundWorker.Argumentos = DirectCast(e.Result, Clases.BackgroundWorker.Argumentos)
        ' Verifica si la operación terminó de manera correcta.
        If Argumentos.OperaciónCorrecta Then
            ' La tarea se ejecutó correctamente, se calcula la operación realizada.
            Modificado = False
            ' Termina la tarea de actualización.
            Me.ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)
            Select Case Argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
                    'Listo...
                    Me.ChangeNotificación(My.Resources.Lenguaje.Mensaje_Listo)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Me.Modificado = False
                    ' Modificado is cleared before DialogResult is set, so the close this triggers
                    ' passes FormClosing without the unsaved-changes prompt.
                    Me.DialogResult = Windows.Forms.DialogResult.Yes
            End Select
        Else
            ' Se generó una excepción, identifica el tipo.
            If Argumentos.HasExcepción Then

                ' Database errors show their details; any other exception returns the window to its
                ' idle state and shows its message.
                If TypeOf Argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    'Listo...
                    Me.ChangeNotificación(My.Resources.Lenguaje.Mensaje_Listo)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    ' Ocurrió problema de acceso a datos, lanza una excepcion.
                    Call Mensajes.ShowErrorMessage(CType(Argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True)
                Else
                    'Listo...
                    Me.ChangeNotificación(My.Resources.Lenguaje.Mensaje_Listo)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Call Mensajes.ShowErrorMessage(Argumentos.Excepción, Me, Constantes.MensajeErrorInesperado, True)
                End If
            End If
        End If
        ' Identifica la tarea a ejecutar cuando se finaliza el proceso secundario.
        Select Case Argumentos.Operación
            Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                ' Cambia la acción y cierra el formulario.
                Me.DatabaseAcción = DatabaseAcciónEnum.None
                Me.Close()
        End Select
    End Sub
#End Region
End Class
End Namespace
