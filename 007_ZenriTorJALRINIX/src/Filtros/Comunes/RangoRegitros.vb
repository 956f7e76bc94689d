' Lets the user choose a start and an end record code plus a sort direction for one catalog,
' selected by the public Módulo and Tipo fields, and turns that choice into filter parameters
' stored in objRetorno. The two code boxes are filled through BuscarRegistro, reached by their
' buttons or F6, which leaves the found record in the box's Tag and its name in the label beside
' it; typing in a box clears both again. Pressing Aceptar dispatches on the same Módulo and Tipo
' pair to pick a record object and its ordering text, builds Where and OrderBy from the Tags or,
' failing that, from the raw texts, asks the record for its filter query and closes with
' DialogResult.Yes. Cancelar closes with DialogResult.Cancel. The caller sets Módulo and Tipo
' before the user works with the form and reads objRetorno afterwards.
#Region "Directivas de Importación"

Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Sat.Banco
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos.Acreedores
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos.Cuentas
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.Clasificaciones
Imports ZenriTor.JALRINIX.Database.Módulos.Sat.Producto
Imports ZenriTor.JALRINIX.Database.Módulos.Sat.Unidad
Imports ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Rubros
Imports ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Giros
Imports ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Tipos
Imports ZenriTor.JALRINIX.Database.Módulos.Compras.Proveedores
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Database.Módulos.Sat.FormaDePago
Imports ZenriTor.JALRINIX.Database.Módulos.Sat.MétodoDePago
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Giros
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Tipos
Imports ZenriTor.Core.Forms.Controles
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Funciones.Imágenes
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.Core.Funciones.Textos
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.ListaDePrecios

#End Region

Namespace Filtros.Comunes
''' <summary>
''' Builds on the CatalogForm template, whose members CanAddNew, CanEdit, CanDelete,
''' ControlesABloquear, Modificado, BloquearControles, DesbloquearControles, ChangeNotificación and
''' ChangeProgresoControl are used here without being declared in this class. Many handlers call
''' members on sender or on a Tag through late binding (ReadOnly, Cargando, Activo, Código, Nombre,
''' NombreFiscal), so a misspelt or missing member shows up only at run time, not at compile time.
''' </summary>
Public Class RangoRegitros
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Declaraciones"

    ''' <summary>
    ''' Catalog family to work on; it is compared against Constantes.MóduloBancos,
    ''' MóduloInventarios, MóduloCompras and MóduloVentas in both the lookup handler and the Aceptar
    ''' dispatch. A value matching none of them leaves the lookup buttons doing nothing, and on
    ''' Aceptar leaves objConsultaSql as Nothing when CrearConsultaFiltro is invoked on it, so a
    ''' caller must set one of these values first.
    ''' </summary>
    Public Módulo As String = NTD
    ''' <summary>
    ''' Catalog within the family chosen by Módulo. The numbering differs per family: bancos 0 to 3,
    ''' inventarios 0 to 2 and 7, compras 0 to 2, ventas 0 to 4; compras uses 0 for Tipos and 1 for
    ''' Giros, while ventas uses 2 for Tipos and 3 for Giros. Both Select Case blocks must keep the
    ''' same mapping, or the Tag record type and the ordering text would belong to different
    ''' catalogs.
    ''' </summary>
    Public Tipo As Integer = 0
    ''' <summary>
    ''' Result handed back to the caller. Aceptar writes RegistroInicial, RegistroFinal and
    ''' ConsultaSql every time, but sets Parámetros.Where and Parámetros.OrderBy only when they
    ''' differ from NTD, so values left by an earlier acceptance on the same instance remain
    ''' otherwise. Nothing in this class writes to it on the Cancel path.
    ''' </summary>
    Public objRetorno As New FiltrosReturn
    ''' <summary>
    ''' Index that Shown selects in ctrOrdenación. It must be 0 or 1 because Load adds exactly two
    ''' items, and setting a ComboBox SelectedIndex outside its item range throws. Index 0 is
    ''' OrdenadorDescendente and 1 is OrdenandorAscendente, matching the order in which Load adds
    ''' them.
    ''' </summary>
    Public OrdenaciónDefault As Integer = 1 '0 Descendente, 1 Ascendente

#End Region

#Region "Eventos del Formulario"

#Region "Constructor"

    ''' <summary>
    ''' InitializeComponent must run first, because the lines after it dereference ctrDelRegistro
    ''' and ctrAlRegistro, which the designer code creates.
    ''' </summary>
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Inicializar variables
        InicializaControles()

        'Colocamos las imágenes de los botones de búsqueda
        ctrDelRegistro.ButtonCustom.Image = Imágenes.Resize(My.Resources.ListIcon, 12, 12)
        ' Both lookup buttons get the same list icon, scaled by Imágenes.Resize to 12 by 12 pixels
        ' so it fits inside the text box button.
        ctrAlRegistro.ButtonCustom.Image = Imágenes.Resize(My.Resources.ListIcon, 12, 12)

    End Sub

#End Region

#Region "Load"

    ''' <summary>
    ''' Prepares the form before display: loads the user's special actions, derives the add, edit
    ''' and delete permissions, registers the work area and button bar with the template, fills the
    ''' sort combo, clears the name labels, then shows and repaints the form. The wait cursor set
    ''' here stays on until RangoRegitros_Shown restores it.
    ''' </summary>
    Private Sub RangoRegitros_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        'Ponemos el cursor en espera
        Cursor = Cursors.WaitCursor

        'Cargar las acciones especiales
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        'Establecemos las propiedades y métodos del formulario 
        CanAddNew = Not (EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroAgregar))
        ' Like CanAddNew above, each flag is the negation of Contains, so the presence of
        ' ParámetroEditar or ParámetroEliminar among the user's action parameters for
        ' ClaveAutorizada turns that capability off, while an absent parameter leaves it on. The
        ' parameter list is requested again for each of the three flags.
        CanEdit = Not (EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEditar))
        CanDelete = Not (EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(ParámetroEliminar))
        ' The work area and the button bar are added to the template's ControlesABloquear
        ' collection before any BloquearControles or DesbloquearControles call made from
        ' Botones_Click.
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        'Llenamos controles
        With ctrOrdenación
            ' Item order is significant: index 0 is the descending entry and index 1 the ascending
            ' one, and every ordering Select Case in Botones_Click maps 0 to
            ' OrdenarPorCódigoDescendente and 1 to OrdenarPorCódigoAscendente. Inserting another
            ' item before these two would shift that mapping and the choice between code and name
            ' in the where fragments.
            .Items.Add(Constantes.OrdenadorDescendente)
            .Items.Add(Constantes.OrdenandorAscendente)
        End With

        ' Both name labels start at NTD, the same value that Botones_Click compares them against
        ' to decide whether RegistroInicial and RegistroFinal get a name appended.
        ctrNombreDelRegistro.Text = NTD
        ctrNombreAlRegistro.Text = NTD

        'Mostramos la ventana y actualizamos toda la ventana de la aplicación.
        Show()
        ' Calling Show inside Load makes the form visible before Shown fires, and Refresh repaints
        ' it at once so the wait cursor and the cleared labels appear immediately.
        Refresh()

    End Sub

    ''' <summary>
    ''' Runs after Load once the form is visible: applies OrdenaciónDefault to the sort combo, posts
    ''' the input prompt, restores the normal cursor and gives focus to the sort combo, the first
    ''' stop of the Enter-key cycle. Setting SelectedIndex also raises SelectedIndexChanged, which
    ''' reaches Controles_TextChanged.
    ''' </summary>
    Private Sub RangoRegitros_Shown(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        'Establecemos la ordenación por defecto
        ctrOrdenación.SelectedIndex = OrdenaciónDefault

        'Ponemos el mensaje sugerido
        ChangeNotificación(MensajeIngresarInformación)
        ' Restores the cursor that RangoRegitros_Load switched to WaitCursor.
        Cursor = Cursors.Default

        'Le damos el foco al control principal
        ctrOrdenación.Focus()

    End Sub

#End Region

#Region "Key Press Down"

    ''' <summary>
    ''' Turns Enter into navigation: from the sort combo or the start box it moves to the next tab
    ''' stop, and from the end box it sends focus back to the sort combo, so repeated Enter cycles
    ''' through the three inputs. Enter on any other control is still marked handled but does
    ''' nothing. The lookup handler also calls this method directly with a synthetic Enter to move
    ''' on after a successful pick; the decision rests on ActiveControl, not on sender.
    ''' </summary>
    Private Sub RangoRegitros_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        'Si se presiono la tecla enter
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            'Indicamos que la tecla esta manejada y no enviarla al control
            e.Handled = True

            ' Select Case True runs the first Case whose expression is True, so each Case compares
            ' ActiveControl by reference with one input.
            Select Case True

                Case ActiveControl Is ctrOrdenación

                    'Procesamos tabs
                    ProcessTabKey(True)

                ' Same forward move as for the sort combo: after the start code, focus goes to the
                ' next tab stop.
                Case ActiveControl Is ctrDelRegistro

                    'Procesamos tabs
                    ProcessTabKey(True)
                ' From the end box focus jumps straight back to the sort combo instead of tabbing
                ' on, which keeps Enter among the range inputs instead of moving to the buttons.
                Case ActiveControl Is ctrAlRegistro
                    ctrOrdenación.Focus()

            End Select

        End If

    End Sub

#End Region

#Region "Key Down"

    ''' <summary>
    ''' Maps F6 to the lookup button of whichever code box has focus; other keys pass through
    ''' untouched.
    ''' </summary>
    Private Sub RangoRegitros_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        Select Case e.KeyCode

            Case Keys.F6 'Búsqueda

                'Surpimos la tecla opresionada.
                e.Handled = True
                ' Handled together with SuppressKeyPress keeps F6 from reaching the focused
                ' control or producing a KeyPress. The key is suppressed even when focus is on the
                ' sort combo, where no lookup follows.
                e.SuppressKeyPress = True

                Select Case True

                    ' PerformButtonCustomClick raises ButtonCustomClick, so the work is done by
                    ' ctrBuscar_ButtonCustomClick with this box as sender, including its ReadOnly
                    ' check.
                    Case ActiveControl Is ctrDelRegistro

                        'Mostramos el formulario de búsqueda
                        ctrDelRegistro.PerformButtonCustomClick()

                    ' Same as for the start box; the lookup handler then treats this sender as the
                    ' end of the range.
                    Case ActiveControl Is ctrAlRegistro

                        'Mostramos el formulario de búsqueda
                        ctrAlRegistro.PerformButtonCustomClick()

                End Select

        End Select

    End Sub

#End Region

#Region "Form Closing"

    Private Sub RangoRegitros_FormClosing(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

#End Region

#End Region

#Region "Eventos de Base de Datos"

#Region "Database Action Changed"

    Private Sub RangoRegitros_DatabaseActionChanged() Handles Me.DatabaseActionChanged

    End Sub

#End Region

#End Region

#Region "Eventos de Controles"

    Private Sub RangoRegitros_ToolBarItemActionChange(ByVal Acción As String) Handles Me.ToolBarItemActionChange

    End Sub

#End Region

#Region "Funciones"

#Region "Tool bar"

    ''' <summary>
    ''' Sets the Enabled state of the toolbar items from its flags, all defaulting to True. Aceptar
    ''' copies the save item's state and Cancelar copies the close item's, so those two buttons
    ''' follow the toolbar.
    ''' </summary>
    Private Sub EstablecerBarraDeHerramientas(Optional ByVal GuardarCambios As Boolean = True, Optional ByVal LimpiarControles As Boolean = True, Optional ByVal AgregarRegistros As Boolean = True, Optional ByVal EditarRegistros As Boolean = True, Optional ByVal EliminarRegistros As Boolean = True, Optional ByVal BuscarRegistros As Boolean = True, Optional ByVal ImprimirRegistros As Boolean = True)


        'Establecemos el estado por las propiedades
        ctrToolItemSave.Enabled = GuardarCambios
        ctrAceptar.Enabled = ctrToolItemSave.Enabled

        ctrToolItemClose.Enabled = LimpiarControles
        ctrCancelar.Enabled = ctrToolItemClose.Enabled

        ' New, Edit, Delete, Search and Print are forced to disabled while hidden, so a hidden
        ' item cannot end up enabled; for example, with ctrToolItemPrint.Visible False,
        ' ImprimirRegistros True still yields Enabled False.
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, AgregarRegistros)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, EditarRegistros)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, EliminarRegistros)

        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, BuscarRegistros)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, ImprimirRegistros)

    End Sub

#End Region

#Region "Search Button Click"

    ''' <summary>
    ''' Runs the record lookup for whichever code box raised ButtonCustomClick, directly or through
    ''' F6. It dispatches on Módulo, then Tipo, calls BuscarRegistro with that catalog's application
    ''' key, NoTraerInactivos and its BuscarPorCódigo query, and casts the result to the catalog's
    ''' Registro type. A usable result fills the box Text with the code and its Tag with the record,
    ''' writes the name into the matching label, copies the pick into the end box when that box is
    ''' still NTD, and advances focus. A result that fails the check changes nothing.
    ''' </summary>
    Private Sub ctrBuscar_ButtonCustomClick(ByVal sender As Object, ByVal e As EventArgs) Handles ctrAlRegistro.ButtonCustomClick, ctrDelRegistro.ButtonCustomClick

        ' The lookup proceeds only when the sending box reports ReadOnly as True; an editable box
        ' returns here without searching. ReadOnly is read through late binding on sender.
        If Not sender.ReadOnly Then Exit Sub

        ' Each branch below repeats one fill sequence; only the Registro type, the application
        ' key, the query, the validity test and the name property differ, so a change to the
        ' sequence must be copied into every branch.
        Select Case Módulo

            Case Constantes.MóduloBancos

                Select Case Tipo
                    ' Bancos, Tipo 0: AplicacionesEnum.SATBAN with
                    ' Banco.Consultas.BuscarPorCódigo.
                    Case 0
                        ' The New instance is overwritten by the next assignment, so the validity
                        ' test that follows sees only what BuscarRegistro returned, including
                        ' Nothing.
                        Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Sat.Banco.Registro

                        'Buscamos el registro
                        Registro = CType(BuscarRegistro(Me, AplicacionesEnum.SATBAN, ModificadoresSqlEnum.NoTraerInactivos, Banco.Consultas.BuscarPorCódigo, 0, NTD, False), ZenriTor.JALRINIX.Database.Módulos.Sat.Banco.Registro)

                        'Si el registro no es nulo
                        If Not Registro Is Nothing AndAlso Registro.Código <> NTD Then

                            'Establecemos los controles
                            sender.Text = Registro.Código
                            ' Tag must be assigned after Text: setting Text raises TextChanged,
                            ' and Controles_TextChanged, when it gets past its Cargando check,
                            ' sets the box Tag to Nothing and blanks its name label. Writing the
                            ' Tag and then the name afterwards keeps both in place.
                            sender.Tag = Registro

                            'Si es el campo inicial
                            If sender Is ctrDelRegistro Then
                                ' Start box names go to ctrNombreDelRegistro and end box names to
                                ' ctrNombreAlRegistro; Botones_Click later joins each name to its
                                ' code with Separador for RegistroInicial and RegistroFinal.
                                ctrNombreDelRegistro.Text = Registro.Nombre
                            Else
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Si es el campo inicial y el final esta vacío
                            If sender Is ctrDelRegistro AndAlso CType(ctrAlRegistro, TextBox).Text = NTD Then
                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ' Single-pick range: choosing a start record while the end box is
                                ' still NTD copies the same code and record into the end box, so
                                ' picking code A in the start box yields the range A to A. The Tag
                                ' is set after the Text change for the same reason as above, and
                                ' the name label is written last so that a TextChanged reset does
                                ' not leave it at NTD.
                                ctrAlRegistro.Tag = Registro

                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Asignamos el foco
                            RangoRegitros_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                        End If

                    ' Bancos, Tipo 1: AplicacionesEnum.BANCFGRUB with
                    ' Rubro.Consultas.BuscarPorCódigo; same fill sequence as Tipo 0.
                    Case 1
                        Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Rubros.Registro

                        'Buscamos el registro
                        Registro = CType(BuscarRegistro(Me, AplicacionesEnum.BANCFGRUB, ModificadoresSqlEnum.NoTraerInactivos, Rubro.Consultas.BuscarPorCódigo, 0, NTD, False), ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Rubros.Registro)

                        'Si el registro no es nulo
                        If Not Registro Is Nothing AndAlso Registro.Código <> NTD Then

                            'Establecemos los controles
                            sender.Text = Registro.Código
                            sender.Tag = Registro

                            'Si es el campo inicial
                            If sender Is ctrDelRegistro Then
                                ctrNombreDelRegistro.Text = Registro.Nombre
                            Else
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Si es el campo inicial y el final esta vacío
                            If sender Is ctrDelRegistro AndAlso CType(ctrAlRegistro, TextBox).Text = NTD Then
                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrAlRegistro.Tag = Registro

                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Asignamos el foco
                            RangoRegitros_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                        End If

                    ' Bancos, Tipo 2: AplicacionesEnum.BANACR with
                    ' Acreedor.Consultas.BuscarPorCódigo.
                    Case 2
                        Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Bancos.Acreedores.Registro

                        'Buscamos el registro
                        Registro = CType(BuscarRegistro(Me, AplicacionesEnum.BANACR, ModificadoresSqlEnum.NoTraerInactivos, Acreedor.Consultas.BuscarPorCódigo, 0, NTD, False), ZenriTor.JALRINIX.Database.Módulos.Bancos.Acreedores.Registro)

                        'Si el registro no es nulo
                        If Not Registro Is Nothing AndAlso Registro.Código <> NTD Then

                            'Establecemos los controles
                            sender.Text = Registro.Código
                            sender.Tag = Registro

                            'Si es el campo inicial
                            If sender Is ctrDelRegistro Then
                                ctrNombreDelRegistro.Text = Registro.Nombre
                            Else
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Si es el campo inicial y el final esta vacío
                            If sender Is ctrDelRegistro AndAlso CType(ctrAlRegistro, TextBox).Text = NTD Then
                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrAlRegistro.Tag = Registro

                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Asignamos el foco
                            RangoRegitros_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                        End If

                    ' Bancos, Tipo 3: AplicacionesEnum.BANCTA with the Cuentas query. This is also
                    ' the only pair for which Botones_Click appends the working branch's code to
                    ' Where.
                    Case 3
                        Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Bancos.Cuentas.Registro

                        'Buscamos el registro
                        Registro = CType(BuscarRegistro(Me, AplicacionesEnum.BANCTA, ModificadoresSqlEnum.NoTraerInactivos, ZenriTor.JALRINIX.Database.Módulos.Bancos.Cuentas.Consultas.BuscarPorCódigo, 0, NTD, False), ZenriTor.JALRINIX.Database.Módulos.Bancos.Cuentas.Registro)

                        'Si el registro no es nulo
                        If Not Registro Is Nothing AndAlso Registro.Código <> NTD Then

                            'Establecemos los controles
                            sender.Text = Registro.Código
                            sender.Tag = Registro

                            'Si es el campo inicial
                            If sender Is ctrDelRegistro Then
                                ctrNombreDelRegistro.Text = Registro.Nombre
                            Else
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Si es el campo inicial y el final esta vacío
                            If sender Is ctrDelRegistro AndAlso CType(ctrAlRegistro, TextBox).Text = NTD Then
                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrAlRegistro.Tag = Registro

                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Asignamos el foco
                            RangoRegitros_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                        End If

                End Select

                '==============================Inventarios=====================================
            Case Constantes.MóduloInventarios

                Select Case Tipo

                    ' Inventarios, Tipo 0: AplicacionesEnum.SATPRO with
                    ' Producto.Consultas.BuscarPorCódigo.
                    Case 0
                        Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Sat.Producto.Registro

                        'Buscamos el registro
                        Registro = CType(BuscarRegistro(Me, AplicacionesEnum.SATPRO, ModificadoresSqlEnum.NoTraerInactivos, Producto.Consultas.BuscarPorCódigo, 0, NTD, False), ZenriTor.JALRINIX.Database.Módulos.Sat.Producto.Registro)

                        'Si el registro no es nulo
                        If Not Registro Is Nothing AndAlso Registro.Código <> NTD Then

                            'Establecemos los controles
                            sender.Text = Registro.Código
                            sender.Tag = Registro

                            'Si es el campo inicial
                            If sender Is ctrDelRegistro Then
                                ctrNombreDelRegistro.Text = Registro.Nombre
                            Else
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Si es el campo inicial y el final esta vacío
                            If sender Is ctrDelRegistro AndAlso CType(ctrAlRegistro, TextBox).Text = NTD Then
                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrAlRegistro.Tag = Registro

                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Asignamos el foco
                            RangoRegitros_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                        End If

                    ' Inventarios, Tipo 1: AplicacionesEnum.SATUNI with
                    ' Unidad.Consultas.BuscarPorCódigo.
                    Case 1
                        Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Sat.Unidad.Registro

                        'Buscamos el registro
                        Registro = CType(BuscarRegistro(Me, AplicacionesEnum.SATUNI, ModificadoresSqlEnum.NoTraerInactivos, Unidad.Consultas.BuscarPorCódigo, 0, NTD, False), ZenriTor.JALRINIX.Database.Módulos.Sat.Unidad.Registro)

                        'Si el registro no es nulo
                        If Not Registro Is Nothing AndAlso Registro.Código <> NTD Then

                            'Establecemos los controles
                            sender.Text = Registro.Código
                            sender.Tag = Registro

                            'Si es el campo inicial
                            If sender Is ctrDelRegistro Then
                                ctrNombreDelRegistro.Text = Registro.Nombre
                            Else
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Si es el campo inicial y el final esta vacío
                            If sender Is ctrDelRegistro AndAlso CType(ctrAlRegistro, TextBox).Text = NTD Then
                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrAlRegistro.Tag = Registro

                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Asignamos el foco
                            RangoRegitros_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                        End If

                    ' Inventarios, Tipo 2: AplicacionesEnum.INVCLF with
                    ' Clasificación.Consultas.BuscarPorCódigo.
                    Case 2
                        Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Clasificaciones.Registro

                        'Buscamos el registro
                        Registro = CType(BuscarRegistro(Me, AplicacionesEnum.INVCLF, ModificadoresSqlEnum.NoTraerInactivos, Clasificación.Consultas.BuscarPorCódigo, 0, NTD, False), ZenriTor.JALRINIX.Database.Módulos.Inventarios.Clasificaciones.Registro)

                        'Si el registro no es nulo
                        If Not Registro Is Nothing AndAlso Registro.Código <> NTD Then

                            'Establecemos los controles
                            sender.Text = Registro.Código
                            sender.Tag = Registro

                            'Si es el campo inicial
                            If sender Is ctrDelRegistro Then
                                ctrNombreDelRegistro.Text = Registro.Nombre
                            Else
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Si es el campo inicial y el final esta vacío
                            If sender Is ctrDelRegistro AndAlso CType(ctrAlRegistro, TextBox).Text = NTD Then
                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrAlRegistro.Tag = Registro

                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Asignamos el foco
                            RangoRegitros_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                        End If

                    ' Inventarios, Tipo 7: ListaDePrecios.Nombres records through
                    ' AplicacionesEnum.INVARTPRENOM. Tipos 3 to 6 have no branch here or in
                    ' Botones_Click, so for them the lookup does nothing.
                    Case 7

                        ' In this branch Código is tested with greater than 0 instead of against
                        ' NTD, so this catalog's code is numeric and a code of 0 or below counts
                        ' as not found. Assigning it to Text relies on implicit conversion to
                        ' String.
                        Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro

                        'Buscamos el registro
                        Registro = CType(BuscarRegistro(Me, AplicacionesEnum.INVARTPRENOM, ModificadoresSqlEnum.NoTraerInactivos, Nombres.Consultas.BuscarPorCódigo, 0, NTD, False), ZenriTor.JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro)

                        'Si el registro no es nulo
                        If Not Registro Is Nothing AndAlso Registro.Código > 0 Then

                            'Establecemos los controles
                            sender.Text = Registro.Código
                            sender.Tag = Registro

                            'Si es el campo inicial
                            If sender Is ctrDelRegistro Then
                                ctrNombreDelRegistro.Text = Registro.Nombre
                            Else
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Si es el campo inicial y el final esta vacío
                            If sender Is ctrDelRegistro AndAlso CType(ctrAlRegistro, TextBox).Text = NTD Then
                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrAlRegistro.Tag = Registro

                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Asignamos el foco
                            RangoRegitros_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))

                        End If

                End Select

                '=================================================================================
            Case Constantes.MóduloCompras

                Select Case Tipo

                    ' Compras, Tipo 1: Compras.Configuración.Giros through COMCFGGIR. Tipo 0,
                    ' handled after it, is Compras.Configuración.Tipos; the order of the Case
                    ' blocks does not matter, only their values.
                    Case 1
                        Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Giros.Registro

                        'Buscamos el registro
                        Registro = CType(BuscarRegistro(Me, AplicacionesEnum.COMCFGGIR, ModificadoresSqlEnum.NoTraerInactivos, ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Giros.Consultas.BuscarPorCódigo, 0, NTD, False), ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Giros.Registro)

                        'Si el registro no es nulo
                        If Not Registro Is Nothing AndAlso Registro.Código <> NTD Then

                            'Establecemos los controles
                            sender.Text = Registro.Código
                            sender.Tag = Registro

                            'Si es el campo inicial
                            If sender Is ctrDelRegistro Then
                                ctrNombreDelRegistro.Text = Registro.Nombre
                            Else
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Si es el campo inicial y el final esta vacío
                            If sender Is ctrDelRegistro AndAlso CType(ctrAlRegistro, TextBox).Text = NTD Then
                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrAlRegistro.Tag = Registro

                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Asignamos el foco
                            RangoRegitros_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                        End If

                    ' Compras, Tipo 0: Compras.Configuración.Tipos through
                    ' AplicacionesEnum.COMCFGTIP.
                    Case 0
                        Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Tipos.Registro

                        'Buscamos el registro
                        Registro = CType(BuscarRegistro(Me, AplicacionesEnum.COMCFGTIP, ModificadoresSqlEnum.NoTraerInactivos, ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Tipos.Consultas.BuscarPorCódigo, 0, NTD, False), ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Tipos.Registro)

                        'Si el registro no es nulo
                        If Not Registro Is Nothing AndAlso Registro.Código <> NTD Then

                            'Establecemos los controles
                            sender.Text = Registro.Código
                            sender.Tag = Registro

                            'Si es el campo inicial
                            If sender Is ctrDelRegistro Then
                                ctrNombreDelRegistro.Text = Registro.Nombre
                            Else
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Si es el campo inicial y el final esta vacío
                            If sender Is ctrDelRegistro AndAlso CType(ctrAlRegistro, TextBox).Text = NTD Then
                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrAlRegistro.Tag = Registro

                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Asignamos el foco
                            RangoRegitros_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                        End If

                    ' Compras, Tipo 2: Compras.Proveedores through AplicacionesEnum.COMPRO. This
                    ' Registro exposes NombreFiscal instead of Nombre, and Botones_Click tests for
                    ' this type to read NombreFiscal from the Tag.
                    Case 2
                        Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Compras.Proveedores.Registro

                        'Buscamos el registro
                        Registro = CType(BuscarRegistro(Me, AplicacionesEnum.COMPRO, ModificadoresSqlEnum.NoTraerInactivos, ZenriTor.JALRINIX.Database.Módulos.Compras.Proveedores.Consultas.BuscarPorCódigo, 0, NTD, False), ZenriTor.JALRINIX.Database.Módulos.Compras.Proveedores.Registro)

                        'Si el registro no es nulo
                        If Not Registro Is Nothing AndAlso Registro.Código <> NTD Then

                            'Establecemos los controles
                            sender.Text = Registro.Código
                            sender.Tag = Registro

                            'Si es el campo inicial
                            If sender Is ctrDelRegistro Then
                                ' Labels here take NombreFiscal; the TypeOf test in Botones_Click
                                ' must list the same Registro types that use NombreFiscal in this
                                ' handler.
                                ctrNombreDelRegistro.Text = Registro.NombreFiscal
                            Else
                                ctrNombreAlRegistro.Text = Registro.NombreFiscal
                            End If

                            'Si es el campo inicial y el final esta vacío
                            If sender Is ctrDelRegistro AndAlso CType(ctrAlRegistro, TextBox).Text = NTD Then
                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrAlRegistro.Tag = Registro

                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrNombreAlRegistro.Text = Registro.NombreFiscal
                            End If

                            'Asignamos el foco
                            RangoRegitros_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                        End If

                End Select

                '========================================================================
            Case Constantes.MóduloVentas

                Select Case Tipo

                    ' Ventas, Tipo 0: Sat.FormaDePago through AplicacionesEnum.SATFORPAG.
                    Case 0
                        Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Sat.FormaDePago.Registro

                        'Buscamos el registro
                        Registro = CType(BuscarRegistro(Me, AplicacionesEnum.SATFORPAG, ModificadoresSqlEnum.NoTraerInactivos, ZenriTor.JALRINIX.Database.Módulos.Sat.FormaDePago.Consultas.BuscarPorCódigo, 0, NTD, False), ZenriTor.JALRINIX.Database.Módulos.Sat.FormaDePago.Registro)

                        'Si el registro no es nulo
                        If Not Registro Is Nothing AndAlso Registro.Código <> NTD Then

                            'Establecemos los controles
                            sender.Text = Registro.Código
                            sender.Tag = Registro

                            'Si es el campo inicial
                            If sender Is ctrDelRegistro Then
                                ctrNombreDelRegistro.Text = Registro.Nombre
                            Else
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Si es el campo inicial y el final esta vacío
                            If sender Is ctrDelRegistro AndAlso CType(ctrAlRegistro, TextBox).Text = NTD Then
                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrAlRegistro.Tag = Registro

                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Asignamos el foco
                            RangoRegitros_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                        End If

                    ' Ventas, Tipo 1: Sat.MétodoDePago through AplicacionesEnum.SATMETPAG.
                    Case 1
                        Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Sat.MétodoDePago.Registro

                        'Buscamos el registro
                        Registro = CType(BuscarRegistro(Me, AplicacionesEnum.SATMETPAG, ModificadoresSqlEnum.NoTraerInactivos, ZenriTor.JALRINIX.Database.Módulos.Sat.MétodoDePago.Consultas.BuscarPorCódigo, 0, NTD, False), ZenriTor.JALRINIX.Database.Módulos.Sat.MétodoDePago.Registro)

                        'Si el registro no es nulo
                        If Not Registro Is Nothing AndAlso Registro.Código <> NTD Then

                            'Establecemos los controles
                            sender.Text = Registro.Código
                            sender.Tag = Registro

                            'Si es el campo inicial
                            If sender Is ctrDelRegistro Then
                                ctrNombreDelRegistro.Text = Registro.Nombre
                            Else
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Si es el campo inicial y el final esta vacío
                            If sender Is ctrDelRegistro AndAlso CType(ctrAlRegistro, TextBox).Text = NTD Then
                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrAlRegistro.Tag = Registro

                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Asignamos el foco
                            RangoRegitros_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                        End If

                    ' Ventas, Tipo 3: Ventas.Configuración.Giros through VENCFGGIR; in ventas
                    ' Giros is 3 and Tipos is 2, unlike compras where Tipos is 0 and Giros is 1.
                    Case 3
                        Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Giros.Registro

                        'Buscamos el registro
                        Registro = CType(BuscarRegistro(Me, AplicacionesEnum.VENCFGGIR, ModificadoresSqlEnum.NoTraerInactivos, ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Giros.Consultas.BuscarPorCódigo, 0, NTD, False), ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Giros.Registro)

                        'Si el registro no es nulo
                        If Not Registro Is Nothing AndAlso Registro.Código <> NTD Then

                            'Establecemos los controles
                            sender.Text = Registro.Código
                            sender.Tag = Registro

                            'Si es el campo inicial
                            If sender Is ctrDelRegistro Then
                                ctrNombreDelRegistro.Text = Registro.Nombre
                            Else
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Si es el campo inicial y el final esta vacío
                            If sender Is ctrDelRegistro AndAlso CType(ctrAlRegistro, TextBox).Text = NTD Then
                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrAlRegistro.Tag = Registro

                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Asignamos el foco
                            RangoRegitros_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                        End If

                    ' Ventas, Tipo 2: Ventas.Configuración.Tipos through
                    ' AplicacionesEnum.VENCFGTIP.
                    Case 2
                        Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Tipos.Registro

                        'Buscamos el registro
                        Registro = CType(BuscarRegistro(Me, AplicacionesEnum.VENCFGTIP, ModificadoresSqlEnum.NoTraerInactivos, ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Tipos.Consultas.BuscarPorCódigo, 0, NTD, False), ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Tipos.Registro)

                        'Si el registro no es nulo
                        If Not Registro Is Nothing AndAlso Registro.Código <> NTD Then

                            'Establecemos los controles
                            sender.Text = Registro.Código
                            sender.Tag = Registro

                            'Si es el campo inicial
                            If sender Is ctrDelRegistro Then
                                ctrNombreDelRegistro.Text = Registro.Nombre
                            Else
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Si es el campo inicial y el final esta vacío
                            If sender Is ctrDelRegistro AndAlso CType(ctrAlRegistro, TextBox).Text = NTD Then
                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrAlRegistro.Tag = Registro

                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrNombreAlRegistro.Text = Registro.Nombre
                            End If

                            'Asignamos el foco
                            RangoRegitros_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                        End If

                    ' Ventas, Tipo 4: Ventas.Clientes through AplicacionesEnum.VENCLI with
                    ' Cliente.Consultas.BuscarPorCódigo. Like Proveedores, its labels take
                    ' NombreFiscal, and Botones_Click tests for this Registro type.
                    Case 4
                        Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes.Registro

                        'Buscamos el registro
                        Registro = CType(BuscarRegistro(Me, AplicacionesEnum.VENCLI, ModificadoresSqlEnum.NoTraerInactivos, Cliente.Consultas.BuscarPorCódigo, 0, NTD, False), ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes.Registro)

                        'Si el registro no es nulo
                        If Not Registro Is Nothing AndAlso Registro.Código <> NTD Then

                            'Establecemos los controles
                            sender.Text = Registro.Código
                            sender.Tag = Registro

                            'Si es el campo inicial
                            If sender Is ctrDelRegistro Then
                                ctrNombreDelRegistro.Text = Registro.NombreFiscal
                            Else
                                ctrNombreAlRegistro.Text = Registro.NombreFiscal
                            End If

                            'Si es el campo inicial y el final esta vacío
                            If sender Is ctrDelRegistro AndAlso CType(ctrAlRegistro, TextBox).Text = NTD Then
                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrAlRegistro.Tag = Registro

                                CType(ctrAlRegistro, TextBox).Text = Registro.Código
                                ctrNombreAlRegistro.Text = Registro.NombreFiscal
                            End If

                            'Asignamos el foco
                            RangoRegitros_KeyPress(sender, New System.Windows.Forms.KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                        End If

                End Select

        End Select


    End Sub

#End Region

#Region "Got Focus"

    ''' <summary>
    ''' Shows the character counter for a focused text input. Senders that are neither TextBoxX nor
    ''' PasswordTextBoxX are skipped. The text is the current length, Caracteres and MaxLength, both
    ''' formatted by FormatNumber with no decimals; for example, 3 typed characters with MaxLength
    ''' 1500 give 3, then Caracteres, then 1,500 under a culture that groups thousands with commas.
    ''' The panel is made visible and the status bar relaid out only when it was hidden.
    ''' </summary>
    Private Sub Controles_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ctrAlRegistro.GotFocus, ctrDelRegistro.GotFocus, ctrOrdenación.GotFocus

        'Identificamos el control a evaluar.
        Select Case True

            Case TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX,
                 TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX

                'Mostramos en la barra de estado el tamaño del campo.
                ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) + Caracteres + FormatNumber(sender.MaxLength, 0)

                'Si el control no esta visible.
                If Not ctrStatusBarCaracteresDisponibles.Visible Then
                    'Hacemos visible el control
                    ctrStatusBarCaracteresDisponibles.Visible = True

                    'Recalculamos.
                    ctrStatusBar.RecalcLayout()
                End If
        End Select

    End Sub

#End Region

#Region "Lost focus"

    ''' <summary>
    ''' Hides the character counter when any of the three inputs loses focus. RecalcLayout runs only
    ''' when the visibility actually changes, so moving from one input to another costs one hide
    ''' and, through GotFocus, one show.
    ''' </summary>
    Private Sub Controles_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ctrAlRegistro.LostFocus, ctrDelRegistro.LostFocus, ctrOrdenación.LostFocus

        'Si el control esta visible.
        If ctrStatusBarCaracteresDisponibles.Visible Then
            'La ocultamos.
            ctrStatusBarCaracteresDisponibles.Visible = False

            'Recalculamos.
            ctrStatusBar.RecalcLayout()
        End If

    End Sub

#End Region

#Region "Text Changed"

    ''' <summary>
    ''' Tracks edits. It goes on only when the sender's late-bound Cargando is True, so all three
    ''' senders must expose that member. It then marks the form Modificado, refreshes the counter
    ''' for text boxes and reposts the input prompt. For a code box it drops the Tag and blanks the
    ''' name label, so a typed code is no longer tied to a looked-up record and Botones_Click falls
    ''' back to the raw text.
    ''' </summary>
    Private Sub Controles_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctrAlRegistro.TextChanged, ctrDelRegistro.TextChanged, ctrOrdenación.SelectedIndexChanged

        If Not sender.Cargando Then Exit Sub

        'Establecemos el documento como modificado
        Modificado = True

        Select Case True

            ' Same counter text as in GotFocus, but visibility is left as it is.
            Case TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX,
                 TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX
                'Mostramos en la barra el tamaño del campo.
                ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) + Caracteres + FormatNumber(sender.MaxLength, 0)
        End Select

        'Ponemos el mensaje sugerido
        ChangeNotificación(MensajeIngresarInformación)

        'Identificamos el control
        Select Case True

            ' No reset for the sort combo: changing the direction keeps both picked records and
            ' their names.
            Case sender Is ctrOrdenación

            ' Typing into the start box drops its record; the lookup handler runs through this too
            ' when it sets Text, which is why it assigns Tag and name only after Text.
            Case sender Is ctrDelRegistro
                ctrDelRegistro.Tag = Nothing
                ctrNombreDelRegistro.Text = NTD
            Case sender Is ctrAlRegistro
                ctrAlRegistro.Tag = Nothing
                ctrNombreAlRegistro.Text = NTD
        End Select

    End Sub

#End Region

#Region "Button Click"

    ''' <summary>
    ''' Handles both buttons and returns at once when the sender's late-bound Activo is False.
    ''' </summary>
    Private Sub Botones_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ctrCancelar.Click, ctrAceptar.Click

        'Si el botón no esta activo salimos
        If Not sender.Activo Then Exit Sub

        Select Case True

            ' Aceptar path: lock the UI, choose the record object and ordering text, build the
            ' bounds and Where, store everything in objRetorno, unlock and close with
            ' DialogResult.Yes. Ordenación must be chosen first because both the where fragments
            ' and OrderBy depend on it, and CrearConsultaFiltro needs the objConsultaSql set by
            ' the same dispatch.
            Case sender Is ctrAceptar


                'Bloqueamos los controles
                BloquearControles(True)
                ' Progress indicator on for the duration of the work; the matching
                ' ChangeProgresoControl(False, True) runs after the query has been built.
                ChangeProgresoControl(True, True)

                'Cambiamos la notificación
                ChangeNotificación(MensajeGrabandoInformación)

                'Actualizamos todos los controles
                Refresh()

                'Ponemos el control en progreso
                Cursor = Cursors.WaitCursor

                ' objConsultaSql holds a new Registro of the chosen catalog and is called
                ' late-bound; Ordenación receives the ordering text for the selected direction;
                ' the Leyenda strings hold the lower and upper where fragments that become Where.
                Dim objConsultaSql As Object = Nothing
                Dim Ordenación As String = NTD
                Dim LeyendaInicio As String
                Dim LeyendaFin As String
                Dim Where As String

                ' This dispatch must mirror the one in ctrBuscar_ButtonCustomClick, with the same
                ' Módulo and Tipo values and catalogs, so the Registro types stored in the Tags
                ' match the ordering constants chosen here. A SelectedIndex other than 0 or 1
                ' leaves Ordenación at NTD, which skips the whole bound construction below.
                Select Case Módulo

                    Case Constantes.MóduloBancos

                        Select Case Tipo

                            Case 0

                                'Creamos la consulta
                                objConsultaSql = New ZenriTor.JALRINIX.Database.Módulos.Sat.Banco.Registro

                                'Asignamos el orden
                                Select Case ctrOrdenación.SelectedIndex
                                    ' Index 0 is the descending entry; besides choosing the sort,
                                    ' it makes the where fragments below use the record codes
                                    ' rather than the names.
                                    Case 0
                                        Ordenación = Banco.Consultas.OrdenarPorCódigoDescendente
                                    Case 1
                                        Ordenación = Banco.Consultas.OrdenarPorCódigoAscendente
                                End Select

                            Case 1

                                objConsultaSql = New ZenriTor.JALRINIX.Database.Módulos.Bancos.Configuración.Rubros.Registro

                                Select Case ctrOrdenación.SelectedIndex
                                    Case 0
                                        Ordenación = Rubro.Consultas.OrdenarPorCódigoDescendente
                                    Case 1
                                        Ordenación = Rubro.Consultas.OrdenarPorCódigoAscendente
                                End Select

                            Case 2

                                objConsultaSql = New ZenriTor.JALRINIX.Database.Módulos.Bancos.Acreedores.Registro
                                Select Case ctrOrdenación.SelectedIndex
                                    Case 0
                                        Ordenación = Acreedor.Consultas.OrdenarPorCódigoDescendente
                                    Case 1
                                        Ordenación = Acreedor.Consultas.OrdenarPorCódigoAscendente
                                End Select
                            ' Bancos, Tipo 3 gets its ordering from the Cuentas queries; further
                            ' down, Where also receives the working branch's code for this pair.
                            Case 3
                                'Creamos la consulta
                                objConsultaSql = New ZenriTor.JALRINIX.Database.Módulos.Bancos.Cuentas.Registro
                                Select Case ctrOrdenación.SelectedIndex
                                    Case 0
                                        Ordenación = ZenriTor.JALRINIX.Database.Módulos.Bancos.Cuentas.Consultas.OrdenarPorCódigoDescendente
                                    Case 1
                                        Ordenación = ZenriTor.JALRINIX.Database.Módulos.Bancos.Cuentas.Consultas.OrdenarPorCódigoAscendente
                                End Select
                        End Select


                    Case Constantes.MóduloInventarios

                        Select Case Tipo
                            Case 0
                                'Creamos la consulta
                                objConsultaSql = New ZenriTor.JALRINIX.Database.Módulos.Sat.Producto.Registro
                                Select Case ctrOrdenación.SelectedIndex
                                    Case 0
                                        Ordenación = Producto.Consultas.OrdenarPorCódigoDescendente
                                    Case 1
                                        Ordenación = Producto.Consultas.OrdenarPorCódigoAscendente
                                End Select
                            Case 1
                                'Creamos la consulta
                                objConsultaSql = New ZenriTor.JALRINIX.Database.Módulos.Sat.Unidad.Registro
                                Select Case ctrOrdenación.SelectedIndex
                                    Case 0
                                        Ordenación = Unidad.Consultas.OrdenarPorCódigoDescendente
                                    Case 1
                                        Ordenación = Unidad.Consultas.OrdenarPorCódigoAscendente
                                End Select

                            Case 2
                                'Creamos la consulta
                                objConsultaSql = New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Clasificaciones.Registro
                                Select Case ctrOrdenación.SelectedIndex
                                    Case 0
                                        Ordenación = Clasificación.Consultas.OrdenarPorCódigoDescendente
                                    Case 1
                                        Ordenación = Clasificación.Consultas.OrdenarPorCódigoAscendente
                                End Select

                            ' Inventarios, Tipo 7 pairs with the Nombres ordering, matching the
                            ' INVARTPRENOM lookup.
                            Case 7

                                'Creamos la consulta
                                objConsultaSql = New ZenriTor.JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro

                                'Asignamos el orden
                                Select Case ctrOrdenación.SelectedIndex
                                    Case 0
                                        Ordenación = Nombres.Consultas.OrdenarPorCódigoDescendente
                                    Case 1
                                        Ordenación = Nombres.Consultas.OrdenarPorCódigoAscendente
                                End Select
                        End Select

                    Case Constantes.MóduloCompras

                        Select Case Tipo

                            ' As in the lookup handler, compras Tipo 1 is Giros and Tipo 0 is
                            ' Tipos.
                            Case 1
                                'Creamos la consulta
                                objConsultaSql = New ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Giros.Registro

                                Select Case ctrOrdenación.SelectedIndex
                                    Case 0
                                        Ordenación = ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Giros.Consultas.OrdenarPorCódigoDescendente
                                    Case 1
                                        Ordenación = ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Giros.Consultas.OrdenarPorCódigoAscendente
                                End Select

                            Case 0
                                'Creamos la consulta
                                objConsultaSql = New ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Tipos.Registro
                                Select Case ctrOrdenación.SelectedIndex
                                    Case 0
                                        Ordenación = ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Tipos.Consultas.OrdenarPorCódigoDescendente
                                    Case 1
                                        Ordenación = ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Tipos.Consultas.OrdenarPorCódigoAscendente
                                End Select

                            Case 2
                                'Creamos la consulta
                                objConsultaSql = New ZenriTor.JALRINIX.Database.Módulos.Compras.Proveedores.Registro
                                Select Case ctrOrdenación.SelectedIndex
                                    Case 0
                                        Ordenación = ZenriTor.JALRINIX.Database.Módulos.Compras.Proveedores.Consultas.OrdenarPorCódigoDescendente
                                    Case 1
                                        Ordenación = ZenriTor.JALRINIX.Database.Módulos.Compras.Proveedores.Consultas.OrdenarPorCódigoAscendente
                                End Select

                        End Select

                    Case Constantes.MóduloVentas

                        Select Case Tipo
                            Case 0
                                'Creamos la consulta
                                objConsultaSql = New ZenriTor.JALRINIX.Database.Módulos.Sat.FormaDePago.Registro

                                Select Case ctrOrdenación.SelectedIndex
                                    Case 0
                                        Ordenación = ZenriTor.JALRINIX.Database.Módulos.Sat.FormaDePago.Consultas.OrdenarPorCódigoDescendente
                                    Case 1
                                        Ordenación = ZenriTor.JALRINIX.Database.Módulos.Sat.FormaDePago.Consultas.OrdenarPorCódigoAscendente
                                End Select

                            Case 1
                                'Creamos la consulta
                                objConsultaSql = New ZenriTor.JALRINIX.Database.Módulos.Sat.MétodoDePago.Registro
                                Select Case ctrOrdenación.SelectedIndex
                                    Case 0
                                        Ordenación = ZenriTor.JALRINIX.Database.Módulos.Sat.MétodoDePago.Consultas.OrdenarPorCódigoDescendente
                                    Case 1
                                        Ordenación = ZenriTor.JALRINIX.Database.Módulos.Sat.MétodoDePago.Consultas.OrdenarPorCódigoAscendente
                                End Select

                            Case 3
                                'Creamos la consulta
                                objConsultaSql = New ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Giros.Registro
                                Select Case ctrOrdenación.SelectedIndex
                                    Case 0
                                        Ordenación = ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Giros.Consultas.OrdenarPorCódigoDescendente
                                    Case 1
                                        Ordenación = ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Giros.Consultas.OrdenarPorCódigoAscendente
                                End Select

                            Case 2
                                'Creamos la consulta
                                objConsultaSql = New ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Tipos.Registro
                                Select Case ctrOrdenación.SelectedIndex
                                    Case 0
                                        Ordenación = ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Tipos.Consultas.OrdenarPorCódigoDescendente
                                    Case 1
                                        Ordenación = ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Tipos.Consultas.OrdenarPorCódigoAscendente
                                End Select

                            ' Ventas, Tipo 4 orders by Cliente.Consultas; its Tags are Clientes
                            ' records, which the bound code reads through NombreFiscal.
                            Case 4
                                'Creamos la consulta
                                objConsultaSql = New ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes.Registro
                                Select Case ctrOrdenación.SelectedIndex
                                    Case 0
                                        Ordenación = Cliente.Consultas.OrdenarPorCódigoDescendente
                                    Case 1
                                        Ordenación = Cliente.Consultas.OrdenarPorCódigoAscendente
                                End Select
                        End Select
                End Select

                ' All three start at NTD; when Ordenación is NTD they stay that way and only the
                ' bank-account branch below can still add to Where.
                LeyendaInicio = NTD
                LeyendaFin = NTD
                Where = NTD

                'Si el ordenador no esta vacio
                If Ordenación <> NTD Then

                    'Creamos la leyenda inicial
                    If ctrNombreDelRegistro.Text = NTD Then
                        ' RegistroInicial is the readable start value: the code alone when no name
                        ' is shown, otherwise code, Separador and name, so code A with name B
                        ' gives A, Separador, B. It is set from the box text even when that text
                        ' is empty.
                        objRetorno.RegistroInicial = ctrDelRegistro.Text
                    Else
                        objRetorno.RegistroInicial = ctrDelRegistro.Text + Separador + ctrNombreDelRegistro.Text
                    End If

                    'Si el desde tiene algun valor
                    If ctrDelRegistro.Tag IsNot Nothing Then
                        ' The lower fragment comes from the looked-up record when the Tag holds
                        ' one. Proveedores and Clientes records expose NombreFiscal instead of
                        ' Nombre, hence the TypeOf test. With SelectedIndex 0 the value is Código,
                        ' otherwise the name; it is escaped with EscaparTextoSql and placed
                        ' between the Ordenación text and ComillaSimple. IIf evaluates both
                        ' arguments, so Código and the name are both read from the Tag whatever
                        ' the direction.
                        If TypeOf ctrDelRegistro.Tag Is ZenriTor.JALRINIX.Database.Módulos.Compras.Proveedores.Registro OrElse TypeOf ctrDelRegistro.Tag Is ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes.Registro Then
                            LeyendaInicio = CStr(IIf(ctrOrdenación.SelectedIndex = 0, Ordenación + "" & EscaparTextoSql(ctrDelRegistro.Tag.Código) & ComillaSimple, Ordenación + "" & EscaparTextoSql(ctrDelRegistro.Tag.NombreFiscal) & ComillaSimple))
                        Else
                            ' Other catalogs supply Nombre. After this block, when no fragment was
                            ' built and the start box holds non-blank text, the typed text itself
                            ' is escaped and used, so a code typed by hand still produces a lower
                            ' bound.
                            LeyendaInicio = CStr(IIf(ctrOrdenación.SelectedIndex = 0, Ordenación + "" & EscaparTextoSql(ctrDelRegistro.Tag.Código) & ComillaSimple, Ordenación + "" & EscaparTextoSql(ctrDelRegistro.Tag.Nombre) & ComillaSimple))
                        End If
                    End If

                    'Si no capturaron nada entonces mandamos la caja de texto
                    If LeyendaInicio = NTD AndAlso ctrDelRegistro.Text.Trim() <> NTD Then LeyendaInicio = Ordenación + "" + EscaparTextoSql(ctrDelRegistro.Text) + ComillaSimple


                    'Creamos la leyenda Final
                    If ctrNombreAlRegistro.Text = NTD Then
                        ' RegistroFinal mirrors RegistroInicial for the end box. The upper
                        ' fragment follows the same rules as the lower one, except that every
                        ' value, whether taken from the Tag or from the typed text, first goes
                        ' through Folios.GetSiguienteFolio with True and only then through
                        ' EscaparTextoSql.
                        objRetorno.RegistroFinal = ctrAlRegistro.Text
                    Else
                        objRetorno.RegistroFinal = ctrAlRegistro.Text + Separador + ctrNombreAlRegistro.Text
                    End If


                    'Si el hasta tiene algun valor
                    If ctrAlRegistro.Tag IsNot Nothing Then
                        If TypeOf ctrAlRegistro.Tag Is ZenriTor.JALRINIX.Database.Módulos.Compras.Proveedores.Registro OrElse TypeOf ctrAlRegistro.Tag Is ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes.Registro Then
                            ' Because IIf evaluates both arguments, GetSiguienteFolio is called
                            ' for both Código and NombreFiscal here, and for both Código and
                            ' Nombre in the Else branch, whichever direction is selected.
                            LeyendaFin = CStr(IIf(ctrOrdenación.SelectedIndex = 0, Ordenación + "" & EscaparTextoSql(Folios.GetSiguienteFolio(ctrAlRegistro.Tag.Código, True)) & ComillaSimple, Ordenación + "" & EscaparTextoSql(Folios.GetSiguienteFolio(ctrAlRegistro.Tag.NombreFiscal, True)) & ComillaSimple))
                        Else
                            LeyendaFin = CStr(IIf(ctrOrdenación.SelectedIndex = 0, Ordenación + "" & EscaparTextoSql(Folios.GetSiguienteFolio(ctrAlRegistro.Tag.Código, True)) & ComillaSimple, Ordenación + "" & EscaparTextoSql(Folios.GetSiguienteFolio(ctrAlRegistro.Tag.Nombre, True)) & ComillaSimple))
                        End If

                    End If

                    'Si no capturaron nada entonces mandamos la caja de texto
                    If LeyendaFin = NTD AndAlso ctrAlRegistro.Text.Trim() <> NTD Then LeyendaFin = Ordenación + "" + EscaparTextoSql(Folios.GetSiguienteFolio(ctrAlRegistro.Text, True)) + ComillaSimple

                    'Cargamos el where
                    Where = LeyendaInicio

                    'Si la leyenda fin no esta vacia
                    If LeyendaFin <> NTD Then

                        'Si el where aun esta vacio
                        Where = IIf(Where = NTD, LeyendaFin, Where + "" + LeyendaFin)

                    End If

                End If

                ' By this point Where is LeyendaInicio, LeyendaFin, both joined, or NTD when
                ' neither bound applies. For Bancos with Tipo 3 the Código of
                ' EstructuraGlobal.SucursalDeTrabajo and BuscarEnSucursal are appended in either
                ' case, so for this pair Where is never NTD and always carries the working
                ' branch's code.
                If Módulo = Constantes.MóduloBancos AndAlso Tipo = 3 Then

                    If Where = NTD Then
                        Where = "" + EstructuraGlobal.SucursalDeTrabajo.Código + BuscarEnSucursal
                    Else
                        Where = Where + "" + EstructuraGlobal.SucursalDeTrabajo.Código + BuscarEnSucursal
                    End If


                End If

                'Si el where no esta vacio
                If Where <> NTD Then

                    'Agregamos el where
                    objRetorno.Parámetros.Where = Where

                End If

                'Si el ordenador no esta vacio
                If Ordenación <> NTD Then

                    'Agregamos el ordenador
                    objRetorno.Parámetros.OrderBy = Ordenación

                End If

                'Cargamos la consulta sql
                objRetorno.ConsultaSql = objConsultaSql.CrearConsultaFiltro()

                'Dejamos el formulario como no modificado
                Modificado = False

                'Desbloqueamos los controles
                DesbloquearControles(True)
                ChangeProgresoControl(False, True)

                'Ponemos el mensaje sugerido
                ChangeNotificación(MensajeIngresarInformación)
                Cursor = Cursors.Default

                ' When the form was opened with ShowDialog, setting DialogResult closes it and
                ' tells the caller that objRetorno now holds the filter; Exit Sub ends the handler
                ' here.
                DialogResult = DialogResult.Yes

                Exit Sub


            ' Cancel closes with DialogResult.Cancel without touching objRetorno; Modificado is
            ' not reset on this path.
            Case sender Is ctrCancelar

                'Cancelamos el filtro
                DialogResult = DialogResult.Cancel

        End Select
    End Sub

#End Region

#Region "Textos Sql"

    ''' <summary>
    ''' Prepares a value for a single-quoted SQL literal by doubling each backslash and each single
    ''' quote, so A'B\C becomes A''B\\C. The two replacements cannot create each other's character,
    ''' so their order does not change the result. Nothing is returned unchanged as Nothing.
    ''' </summary>
    Private Function EscaparTextoSql(ByVal Texto As String) As String

        'Si no hay texto lo regresamos tal cual
        If Texto Is Nothing Then Return Texto

        'Escapamos las diagonales invertidas y las comillas simples
        Return Texto.Replace("\", "\\").Replace("'", "''")

    End Function

#End Region

#End Region

End Class

End Namespace
