' Code-behind for the users catalog window, built on the CatalogForm template. The constructor
' styles and sizes the window. Load reads the working user's permission parameters, enables the
' toolbar from them and shows the form. Shown then picks a starting database action and hands the
' data load to the shared background worker. Closing is refused while that worker runs, and may be
' refused while an edit is pending. The permission tree is filled from the buttons in the main
' window's Catalogs and Reports bars, one checkable node per visible application.
Imports ZenriTor.Core
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Forms.Servicios
Imports System.ServiceModel
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Imports ZenriTor.JALRINIX.Módulos
Imports DevComponents.AdvTree
Imports DevComponents.Editors
Imports ZenriTor.Core.Utilerias
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Clases.Archivos
Imports ZenriTor.JALRINIX.Clases.Archivos.Servicios
Imports ZenriTor.JALRINIX.My.Resources
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Imágenes = ZenriTor.Core.Funciones.Imágenes

Namespace Formularios.Generales
Partial Public Class Usuarios
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "=> Variables y Objetos Generales"

#End Region

#Region "=> Variables y Objetos de Catálogos"

    ''' <summary>
    ''' Obtiene o establece el objeto principal del formulario.
    ''' </summary>
    ''' <remarks></remarks>
    Public WithEvents objRegistro As Database.Módulos.Generales.Usuarios.Registro

    Private WithEvents ctrMenúContextualAcciones As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ctrMenúContextualAccionesTodasLista As DevComponents.DotNetBar.ButtonItem
    Private WithEvents ctrMenúContextualAccionesNingunaLista As DevComponents.DotNetBar.ButtonItem
    ''' <summary>
    ''' Obtiene o establece el objeto que contiene las Sucursales
    ''' </summary>
    ''' <remarks></remarks>
    Private WithEvents objSucursales As Database.Módulos.Generales.Sucursales.Colección
    ''' <summary>
    ''' Obtiene o establece el objeto que contiene los Grupos de Usuarios
    ''' </summary>
    ''' <remarks></remarks>
    Private WithEvents objGrupos As Database.Módulos.Generales.GruposUsuarios.Colección
#End Region

    ''' <summary>
    ''' Holds the style colour as an Object; it stays Nothing when no style attribute is found, and
    ''' each use casts it to Color only after that check.
    ''' </summary>
    Private objColorEstilo As Object

#Region "=> Métodos"

    ''' <summary>
    ''' InitializeComponent must run before anything here, because every later step reads or changes
    ''' designer-created controls.
    ''' </summary>
    Public Sub New()

        InitializeComponent() : UneControles()

        objColorEstilo = Nothing

        'Implementado para la Búsqueda Dinámica
        Call InicializaControles()

        ' The images are shrunk before the colour pass below, so recolouring works on the small
        ' bitmaps that are finally shown.
        ctrBuscarUsuario.ButtonCustom.Image = Imágenes.Resize(My.Resources.LblBusquedaNormal, 12, 12)

        ctrColumnaAgregar.Image = Imágenes.Resize(ctrColumnaAgregar.Image, 10, 10)
        ctrColumnaEditar.Image = Imágenes.Resize(ctrColumnaEditar.Image, 10, 10)
        ctrColumnaEliminar.Image = Imágenes.Resize(ctrColumnaEliminar.Image, 10, 10)

        ' A style attribute is looked up for the search box; only if one exists are the search
        ' button image and the three column images recoloured with it.
        objColorEstilo = GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrBuscarUsuario), ParámetroPrincipal)
        If objColorEstilo IsNot Nothing Then
            ctrBuscarUsuario.ButtonCustom.Image = Imágenes.ChangeColor(ctrBuscarUsuario.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objColorEstilo, Color), True)
            ctrColumnaAgregar.Image = Imágenes.ChangeColor(ctrColumnaAgregar.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objColorEstilo, Color), True)
            ctrColumnaEditar.Image = Imágenes.ChangeColor(ctrColumnaEditar.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objColorEstilo, Color), True)
            ctrColumnaEliminar.Image = Imágenes.ChangeColor(ctrColumnaEliminar.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objColorEstilo, Color), True)
        End If

        ' The window takes 90% of the working area of the screen showing the main window, rounded
        ' by CInt; for example, a 1920×1040 working area gives a 1728×936 form.
        Dim dblWidth As Integer = CInt(Screen.FromControl(AppMain).WorkingArea.Width * 0.9)
        Dim dblHeight As Integer = CInt(Screen.FromControl(AppMain).WorkingArea.Height * 0.9)

        Size = New Drawing.Size(dblWidth, dblHeight)

        StartPosition = FormStartPosition.CenterScreen

        ' Stretches the tree panel down to 25 pixels above the all-branches control, so the
        ' panel's height follows that control's designer position.
        ctrMasterPanelArbol.Height = ctrAccesoTodasSucursales.Top - ctrMasterPanelArbol.Top - 25

    End Sub


    ''' <summary>
    ''' Inicializa la Carga Lógica del Formulario.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub Inicializacion() Handles MyBase.Load


        Cursor = Cursors.WaitCursor

        ' Reads the working user's parameters for this form's authorised key; the three checks
        ' below test the same parameter list.
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        ' Each right is granted when its parameter is absent from the list: a list holding only
        ' the add parameter gives CanAddNew False while CanEdit and CanDelete stay True.
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ' Habilita o deshabilita el botón "Nuevo".
        ctrToolItemNew.Enabled = CanAddNew

        ' Habilita o deshabilita el botón "Editar".
        ctrToolItemEdit.Enabled = CanEdit

        ' Habilita o deshabilita el botón "Eliminar".
        ctrToolItemDelete.Enabled = CanDelete

        'Agregamos los Controles que se deshabilitarán para bloquear el Formulario
        ControlesABloquear.Add(ctrToolBar)
        ' Controls in this list are what the template disables when the form is locked.
        ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ControlesABloquear.Add(ctrPanelPropiedades)

        ' Establece la acción por defecto del formulario.
        FormularioAcción = FormularioAcciónEnum.None

        ' Runs with FormularioAcción already None, so the layout is built for the no-action state
        ' before the form appears.
        Call ConfiguraFormulario()

        'Mostramos el Formulario
        Show()
        ' Showing and repainting here lets the window be drawn before the Shown handler starts the
        ' load.
        Refresh()

    End Sub

    ''' <summary>
    ''' Refresh forces the "loading" notice to paint before the background work is queued.
    ''' </summary>
    Private Sub ctrPanelListado_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Me.Cursor = Cursors.WaitCursor

        Call ChangeNotificación(Constantes.MensajeCargandoInformación)

        Me.Refresh()

        Dim objArgumentos As Clases.BackgroundWorker.Argumentos

        ' Picks the database action to start with. A current action that is still allowed is kept.
        ' Otherwise the next allowed one is taken, wrapping around in the order Insert, Update,
        ' Delete. For example, Update with edit denied but delete allowed becomes Delete. With
        ' nothing allowed the action ends as None. The menu's list (DatabaseList) starts as None.
        Select Case DatabaseAcción

            ' Unlike the three branches below, this one does not clear the action first, so with
            ' no right granted a DatabaseList action stays DatabaseList.
            Case DatabaseAcciónEnum.None, DatabaseAcciónEnum.DatabaseList

                Select Case True

                    ' Select Case True takes the first case that is True, so the order of the
                    ' cases sets the priority among the rights.
                    Case CanAddNew

                        DatabaseAcción = DatabaseAcciónEnum.Insert

                    Case CanEdit

                        DatabaseAcción = DatabaseAcciónEnum.Update

                    Case CanDelete

                        DatabaseAcción = DatabaseAcciónEnum.Delete

                    Case Else

                End Select

            ' Each of these three branches clears the action to None first, so Case Else leaves
            ' None when no right is granted.
            Case DatabaseAcciónEnum.Insert

                ' Modifica las variables de control.
                DatabaseAcción = DatabaseAcciónEnum.None

                Select Case True

                    Case CanAddNew

                        DatabaseAcción = DatabaseAcciónEnum.Insert

                    Case CanEdit

                        DatabaseAcción = DatabaseAcciónEnum.Update

                    Case CanDelete

                        DatabaseAcción = DatabaseAcciónEnum.Delete

                    Case Else

                End Select

            Case DatabaseAcciónEnum.Update

                ' Modifica las variables de control.
                DatabaseAcción = DatabaseAcciónEnum.None

                Select Case True

                    Case CanEdit

                        DatabaseAcción = DatabaseAcciónEnum.Update

                    Case CanDelete

                        DatabaseAcción = DatabaseAcciónEnum.Delete

                    Case CanAddNew

                        DatabaseAcción = DatabaseAcciónEnum.Insert

                    Case Else

                End Select

            Case DatabaseAcciónEnum.Delete

                ' Modifica las variables de control.
                DatabaseAcción = DatabaseAcciónEnum.None

                Select Case True

                    Case CanDelete

                        DatabaseAcción = DatabaseAcciónEnum.Delete

                    Case CanAddNew

                        DatabaseAcción = DatabaseAcciónEnum.Insert

                    Case CanEdit

                        DatabaseAcción = DatabaseAcciónEnum.Update

                    Case Else

                End Select

            ' Any other action value passes through unchanged.
            Case Else

        End Select

        objArgumentos = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}

        ' If the worker is already busy, this load request is dropped rather than queued.
        If ctrMasterBackgroundWorker.IsBusy = False Then ctrMasterBackgroundWorker.RunWorkerAsync(objArgumentos)

    End Sub

    Private Sub control_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Keys.Enter has the value 13, the carriage-return character that KeyPress reports for
        ' Enter.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then


            ' Enter is marked handled for every control, so it is swallowed even when none of the
            ' four checks below matches.
            e.Handled = True

            Select Case Me.ActiveControl Is Me.ctrBuscarUsuario

                Case True

                    ' For the search box, the all-branches control, ctrProvisional1 and ctrGrupo,
                    ' Enter moves focus forward in tab order as Tab would.
                    ProcessTabKey(True)
                    Exit Sub

            End Select

            Select Case Me.ActiveControl Is Me.ctrAccesoTodasSucursales

                Case True

                    ProcessTabKey(True)
                    Exit Sub

            End Select

            Select Case Me.ActiveControl Is Me.ctrProvisional1

                Case True

                    ProcessTabKey(True)
                    Exit Sub

            End Select

            Select Case Me.ActiveControl Is Me.ctrGrupo

                Case True

                    ProcessTabKey(True)
                    Exit Sub

            End Select

        End If

    End Sub

    Private Sub control_KeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Dim intKeyCode As System.Windows.Forms.Keys = e.KeyCode

    End Sub


    Private Sub UsuarioForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

        ' Verifica si está trabajando en un proceso.
        If ctrMasterBackgroundWorker.IsBusy Then

            ' Closing while the worker runs is refused, so the worker's completion code never runs
            ' against a closed form.
            e.Cancel = True

            Exit Sub

        End If

        ' Verifica si existe una acción.
        If DatabaseAcción <> DatabaseAcciónEnum.None Then

            ' Only modified data outside Catalog mode prompts; any answer other than Yes keeps the
            ' form open with its edit intact.
            If Modificado AndAlso FormularioAcción <> FormularioAcciónEnum.Catalog AndAlso Módulos.Mensajes.ShowNotSaveMessage(Me, [Resources].MensajeGuardar, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False).Resultado <> DialogResult.Yes Then

                e.Cancel = True

                Exit Sub

            End If

            ' Outside Catalog mode, closing does not close: the edit is dropped, the layout is
            ' rebuilt first for None and then for Catalog, and focus returns to the search box. A
            ' second close from Catalog mode passes both checks and the window closes.
            If FormularioAcción <> FormularioAcciónEnum.Catalog Then

                'Se Abandona la Modificación de un Registro existente
                FormularioAcción = FormularioAcciónEnum.None

                ' Inicializa la configuración de formulario.
                ConfiguraFormulario()

                ' Modifica la acción del formulario.
                FormularioAcción = FormularioAcciónEnum.Catalog

                ' Inicializa la configuración de formulario.
                ConfiguraFormulario()

                'Controla la navegación por el control
                ctrBuscarUsuario.Focus()

                ' Evita que se cierre la ventana
                e.Cancel = True

            End If

        End If

    End Sub

#Region "=> Inicializa el Control del Arbol"

    ''' <summary>
    ''' Adds one root node to the access tree for each qualifying button in the Catalogs bar, then
    ''' for each in the Reports bar; existing nodes are not cleared first.
    ''' </summary>
    Private Sub CargarNodosPermisos()

        'Trabajamos la Seguridad del Catalogo
        For Each objboton As DevComponents.DotNetBar.ButtonItem In AppMain.ctrBarraPrincipal_Catalogos.Items

            ' Buttons with empty text and buttons whose Tag starts with the excluded prefix get no
            ' node.
            If objboton.Text <> Constantes.CadenaVacía AndAlso Not objboton.Tag.ToString().StartsWith("App.LosIntegrantesDeZenriTor") Then

                ' A button gets a node only when this lookup returns an application and that
                ' application is visible.
                Dim objAplicación As JALRINIX.Módulos.Aplicaciones.Aplicación = JALRINIX.Módulos.Aplicaciones.TieneAcceso(objboton.Tag)

                If objAplicación IsNot Nothing AndAlso objAplicación.Visible Then

                    ' The node text is a prefix, the button text with spaces removed, and
                    ' "|False"; a button labelled "Grupos Usuarios" gives
                    ' "Catálogo_GruposUsuarios|False".
                    Dim objNodo As New DevComponents.AdvTree.Node("Catálogo_" & objboton.Text.Replace(" ", Constantes.CadenaVacía) & "|False")

                    objNodo.CheckBoxVisible = True

                    ' Three extra cells follow the node's text cell in the order add, edit,
                    ' delete, and each shows a checkbox only when the application allows that
                    ' action.
                    objNodo.Cells.Add(New DevComponents.AdvTree.Cell() With {.CheckBoxVisible = objAplicación.Acciones.AddNew})
                    objNodo.Cells.Add(New DevComponents.AdvTree.Cell() With {.CheckBoxVisible = objAplicación.Acciones.Edit})
                    objNodo.Cells.Add(New DevComponents.AdvTree.Cell() With {.CheckBoxVisible = objAplicación.Acciones.Delete})

                    ' The node keeps the button's Tag, which links the tree entry back to the
                    ' application key that TieneAcceso checked.
                    objNodo.Tag = objboton.Tag

                    ctrArbolAccesos.Nodes.Add(objNodo)

                    Call SetEstado(objboton, 1)

                End If

            End If

        Next

        'Trabajamos la Seguridad del Reportes
        For Each objboton As DevComponents.DotNetBar.ButtonItem In AppMain.ctrBarraPrincipal_Reportes.Items

            ' The Reports bar goes through the same filters and cell layout as the Catalogs bar;
            ' only the "Reporte_" text prefix differs.
            If objboton.Text <> Constantes.CadenaVacía AndAlso Not objboton.Tag.ToString().StartsWith("App.LosIntegrantesDeZenriTor") Then

                Dim objAplicación As JALRINIX.Módulos.Aplicaciones.Aplicación = JALRINIX.Módulos.Aplicaciones.TieneAcceso(objboton.Tag)

                If objAplicación IsNot Nothing AndAlso objAplicación.Visible Then

                    Dim objNodo As New DevComponents.AdvTree.Node("Reporte_" & objboton.Text.Replace(" ", Constantes.CadenaVacía) & "|False")

                    objNodo.CheckBoxVisible = True

                    objNodo.Cells.Add(New DevComponents.AdvTree.Cell() With {.CheckBoxVisible = objAplicación.Acciones.AddNew})
                    objNodo.Cells.Add(New DevComponents.AdvTree.Cell() With {.CheckBoxVisible = objAplicación.Acciones.Edit})
                    objNodo.Cells.Add(New DevComponents.AdvTree.Cell() With {.CheckBoxVisible = objAplicación.Acciones.Delete})

                    objNodo.Tag = objboton.Tag

                    ctrArbolAccesos.Nodes.Add(objNodo)

                    Call SetEstado(objboton, 1)

                End If

            End If

        Next

    End Sub
#End Region

#End Region

End Class
End Namespace
