Imports System.ComponentModel

Namespace Controles
''' <summary>
''' Panel de tableros: un menú lateral con clasificaciones y registros (con botones para agregar,
''' editar y eliminar según los permisos) y un área donde se muestra el tablero abierto.
''' </summary>
Public Class Dashboard
    Inherits UserControl

    ''' <summary>
    ''' The menu stacks items top to bottom without wrapping and scrolls when they exceed its
    ''' height. Its client width also sets the width AddNewItem gives to each new item.
    ''' </summary>
    Private ReadOnly ctrMenú As New FlowLayoutPanel With {.Dock = DockStyle.Left, .FlowDirection = FlowDirection.TopDown, .WrapContents = False, .AutoScroll = True}
    ''' <summary>
    ''' The header stays hidden until IniciaCarga or ShowDashboard shows it, and HideDashboard hides
    ''' it again.
    ''' </summary>
    Private ReadOnly ctrEncabezado As New Panel With {.Dock = DockStyle.Top, .Height = 48, .Visible = False}
    Private ReadOnly ctrTítulo As New Label With {.Dock = DockStyle.Top, .Height = 26, .Font = New Font(SystemFonts.DefaultFont.FontFamily, 12.0!)}
    Private ReadOnly ctrSubtítulo As New Label With {.Dock = DockStyle.Top, .Height = 20}
    Private ReadOnly ctrÁrea As New Panel With {.Dock = DockStyle.Fill}
    Private ReadOnly ctrMensaje As New Label With {.Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleCenter}
    ''' <summary>
    ''' The dashboard control now shown in the area. This control owns it: HideDashboard disposes
    ''' it.
    ''' </summary>
    Private ctrTablero As Control

    ''' <summary>
    ''' These events relay the item events, with the DashboardItem that raised them as sender.
    ''' </summary>
    Public Event AbrirItem(sender As Object)
    Public Event CreaItem(sender As Object)
    Public Event EditaItem(sender As Object)
    Public Event EliminaItem(sender As Object)

    ''' <summary>
    ''' The order of the Add calls sets the docking: controls added later are docked first. The menu
    ''' therefore takes the left edge at full height, the header takes the top of what remains, and
    ''' the area fills the rest. The title is added after the subtitle so that it sits above it.
    ''' </summary>
    Public Sub New()
        ctrEncabezado.Controls.Add(ctrSubtítulo)
        ctrEncabezado.Controls.Add(ctrTítulo)
        ctrÁrea.Controls.Add(ctrMensaje)
        Controls.Add(ctrÁrea)
        Controls.Add(ctrEncabezado)
        Controls.Add(ctrMenú)
        ' Items take their width from the menu when they are added, so a later change of MenuWidth
        ' does not resize items that already exist.
        MenuWidth = 260
    End Sub

    <Category("ZenriTor")> Public Property Expanded As Boolean = True
    <Category("ZenriTor")> Public Property Imagen As Image
    ''' <summary>
    ''' This colour is copied into each item as it is added, so changing it later does not recolour
    ''' existing items.
    ''' </summary>
    <Category("ZenriTor")> Public Property ItemsForeColor As Color = Color.White
    <Category("ZenriTor")> Public Property SelectedBackColor1 As Color
    <Category("ZenriTor")> Public Property SelectedBackColor2 As Color
    <Category("ZenriTor")> Public Property MenuSymbolColor As Color = Color.White

    <Category("ZenriTor")> Public Property Mensaje As String
        Get
            Return ctrMensaje.Text
        End Get
        Set(value As String)
            ctrMensaje.Text = value
            ' The label stays visible when it has text, or when no dashboard is shown even if the
            ' text is empty. Refresh paints the change at once, even while the UI thread is busy
            ' loading.
            ctrMensaje.Visible = Not String.IsNullOrEmpty(value) OrElse ctrTablero Is Nothing
            ctrMensaje.Refresh()
        End Set
    End Property

    <Category("ZenriTor")> Public Property MensajeForeColor As Color
        Get
            Return ctrMensaje.ForeColor
        End Get
        Set(value As Color)
            ctrMensaje.ForeColor = value
        End Set
    End Property

    <Category("ZenriTor")> Public Property MenuBackColor As Color
        Get
            Return ctrMenú.BackColor
        End Get
        Set(value As Color)
            ctrMenú.BackColor = value
        End Set
    End Property

    <Category("ZenriTor")> Public Property MenuWidth As Integer
        Get
            Return ctrMenú.Width
        End Get
        Set(value As Integer)
            ctrMenú.Width = value
        End Set
    End Property

    ''' <summary>Elemento abierto por última vez; marca su fondo con SelectedBackColor1.</summary>
    <Browsable(False)> Public Property Seleccionado As DashboardItem
        Get
            Return _Seleccionado
        End Get
        Set(value As DashboardItem)
            ' Clears the highlight of the previous item before switching. SelectedBackColor1 is
            ' read at the moment of selection, and assigning Nothing only clears the highlight.
            If _Seleccionado IsNot Nothing Then _Seleccionado.BackColor = Color.Transparent
            _Seleccionado = value
            If _Seleccionado IsNot Nothing Then _Seleccionado.BackColor = SelectedBackColor1
        End Set
    End Property
    Private _Seleccionado As DashboardItem

    ''' <summary>Los elementos del menú en el orden en que se agregaron.</summary>
    <Browsable(False)> Public ReadOnly Property Items As List(Of DashboardItem)
        Get
            ' Builds a new list on every call, so adding to or removing from it does not change
            ' the menu.
            Return ctrMenú.Controls.OfType(Of DashboardItem).ToList()
        End Get
    End Property

    ''' <summary>
    ''' Agrega un elemento al menú. Una clasificación ofrece el botón para agregar salvo
    ''' SinPermisoAgregar; un registro ofrece editar y eliminar salvo sus permisos.
    ''' </summary>
    Public Function AddNewItem(Tipo As DashboardItem.TipoItemEnum, Texto As String, Tag As Object, Símbolo As String,
                               SinPermisoAgregar As Boolean, SinPermisoEditar As Boolean, SinPermisoEliminar As Boolean,
                               Descripción As String) As DashboardItem
        ' Subtracting 4 keeps the item inside the menu's client area. For example, a menu 260 wide
        ' with no scroll bar gives items 256 wide.
        Dim Item As New DashboardItem(Tipo, Texto, Símbolo, Descripción, SinPermisoAgregar, SinPermisoEditar, SinPermisoEliminar) With {
            .Tag = Tag, .ForeColor = ItemsForeColor, .Width = ctrMenú.ClientSize.Width - 4}
        ' Each item event is raised again as the matching Dashboard event, so subscribers handle
        ' one event for all items.
        AddHandler Item.Abrir, Sub(s) RaiseEvent AbrirItem(s)
        AddHandler Item.Crear, Sub(s) RaiseEvent CreaItem(s)
        AddHandler Item.Editar, Sub(s) RaiseEvent EditaItem(s)
        AddHandler Item.Eliminar, Sub(s) RaiseEvent EliminaItem(s)
        ctrMenú.Controls.Add(Item)
        Return Item
    End Function

    Public Sub ClearItems()
        ' The selection is cleared first so that Seleccionado never points at a disposed item. The
        ' controls are copied to a list because removing them from the live collection during the
        ' loop would skip items.
        Seleccionado = Nothing
        For Each Item As Control In ctrMenú.Controls.Cast(Of Control).ToList()
            ctrMenú.Controls.Remove(Item)
            Item.Dispose()
        Next
    End Sub

    ''' <summary>Muestra el encabezado del tablero que se está cargando y el mensaje de espera.</summary>
    Public Sub IniciaCarga(Título As String, Subtítulo As String, Mensaje As String)
        ctrTítulo.Text = Título
        ctrSubtítulo.Text = Subtítulo
        ctrEncabezado.Visible = True
        ' Assigning through the Mensaje property also sets the label's visibility, and the Refresh
        ' that follows shows the header and text before the load begins.
        Me.Mensaje = Mensaje
        Refresh()
    End Sub

    ''' <summary>Coloca el visor del tablero en el área de trabajo.</summary>
    Public Sub ShowDashboard(Tablero As Control)
        ' HideDashboard first disposes any previous dashboard, so only one is held at a time. It
        ' also resets the header and message, which this method sets again.
        HideDashboard()
        ctrTablero = Tablero
        ctrEncabezado.Visible = True
        Tablero.Dock = DockStyle.Fill
        ctrÁrea.Controls.Add(Tablero)
        ' Keeps the dashboard above the message label, which also fills the area.
        Tablero.BringToFront()
        ctrMensaje.Visible = Not String.IsNullOrEmpty(ctrMensaje.Text)
    End Sub

    ''' <summary>Quita el tablero mostrado (si lo hay) y su encabezado.</summary>
    Public Sub HideDashboard()
        If ctrTablero IsNot Nothing Then
            ctrÁrea.Controls.Remove(ctrTablero)
            ' Disposing ends the dashboard's life: a control passed to ShowDashboard cannot be
            ' shown again once it has been replaced or hidden.
            ctrTablero.Dispose()
            ctrTablero = Nothing
        End If
        ctrEncabezado.Visible = False
        ctrMensaje.Visible = True
    End Sub
End Class

''' <summary>Un elemento del menú del Dashboard: una clasificación o un registro.</summary>
Public Class DashboardItem
    Inherits Panel

    Public Enum TipoItemEnum
        Clasificación = 0
        Registro = 1
    End Enum

    Public ReadOnly Property Tipo As TipoItemEnum
    Public ReadOnly Property Texto As String
    Public ReadOnly Property Símbolo As String
    Public ReadOnly Property Descripción As String

    Friend Event Abrir(sender As Object)
    Friend Event Crear(sender As Object)
    Friend Event Editar(sender As Object)
    Friend Event Eliminar(sender As Object)

    ''' <summary>
    ''' Only code in this assembly, such as AddNewItem, can create items. The label fills whatever
    ''' space the buttons leave on the right.
    ''' </summary>
    Friend Sub New(Tipo As TipoItemEnum, Texto As String, Símbolo As String, Descripción As String,
                   SinPermisoAgregar As Boolean, SinPermisoEditar As Boolean, SinPermisoEliminar As Boolean)
        Me.Tipo = Tipo
        Me.Texto = Texto
        Me.Símbolo = Símbolo
        Me.Descripción = Descripción
        Height = 28
        Dim Etiqueta As New Label With {.Text = Texto, .Dock = DockStyle.Fill, .TextAlign = ContentAlignment.MiddleLeft}
        Controls.Add(Etiqueta)
        ' A classification is bold, cannot be opened and offers only the add button. A record
        ' opens when its label is clicked and offers delete and edit buttons.
        If Tipo = TipoItemEnum.Clasificación Then
            Etiqueta.Font = New Font(Etiqueta.Font, FontStyle.Bold)
            If Not SinPermisoAgregar Then AgregaBotón("+", Sub() RaiseEvent Crear(Me))
        Else
            AddHandler Etiqueta.Click, Sub() RaiseEvent Abrir(Me)
            ' Buttons docked Right are laid out in reverse order of adding, so "..." ends up at
            ' the far right with "x" to its left.
            If Not SinPermisoEliminar Then AgregaBotón("x", Sub() RaiseEvent Eliminar(Me))
            If Not SinPermisoEditar Then AgregaBotón("...", Sub() RaiseEvent Editar(Me))
        End If
    End Sub

    Private Sub AgregaBotón(Texto As String, Acción As Action)
        ' The buttons are 28 wide, the same as the item height, so they come out square.
        Dim Botón As New Button With {.Text = Texto, .Dock = DockStyle.Right, .Width = 28, .FlatStyle = FlatStyle.Flat}
        AddHandler Botón.Click, Sub() Acción()
        Controls.Add(Botón)
    End Sub
End Class
End Namespace
