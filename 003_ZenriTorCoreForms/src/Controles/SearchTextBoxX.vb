' Text box that turns typed text into a selected record. Enter or a configurable shortcut raises
' IniciarBúsqueda. The MostrarResultados overloads then either match the text directly against a
' DataTable or a list, or open a SearchResultForm picker. The chosen record is kept in
' RegistroSeleccionado, which also drives an optional SuperTooltip that shows one of its fields.
' Editing the text afterwards drops the selection, so Enter searches again; _EventOnChange
' suspends that while the control writes the chosen record's text itself.
Imports System.ComponentModel

Namespace Controles
<ToolboxBitmap("C:\ZenriTor\Core\2020\ZenriTor.Core.Forms\ToolBoxBitmaps\SearchTextBox.bmp")>
Public Class SearchTextBoxX
    Inherits DevComponents.DotNetBar.Controls.TextBoxX

    ''' <summary>
    ''' Set to False only while MostrarResultados writes the picked record's text into Text. This
    ''' keeps Me_TextChanged from clearing the record it has just been given and raising
    ''' RegistroChanged with Nothing.
    ''' </summary>
    Private _EventOnChange As Boolean = True

#Region "Eventos"
    ''' <summary>
    ''' Raised with the current selection. That is Nothing after the text is edited, and the
    ''' unchanged selection when the picker is cancelled.
    ''' </summary>
    Public Event RegistroChanged(ByVal sender As Object, ByVal Registro As Object)
    ''' <summary>
    ''' Raised from Me_KeyDown when a search should start; the control runs no search at that point.
    ''' </summary>
    Public Event IniciarBúsqueda(ByVal sender As Object)
    ''' <summary>
    ''' Relayed from the SearchResultForm through mEsperandoSelección, with this control as sender.
    ''' </summary>
    Public Event EsperandoSelección(ByVal sender As Object)
#End Region

#Region "Variables"
    ''' <summary>
    ''' When False, Me_KeyDown never raises IniciarBúsqueda, whatever key is pressed.
    ''' </summary>
    Private _Activo As Boolean = True
    ''' <summary>
    ''' When False, Enter on blank or whitespace-only text still starts a search.
    ''' </summary>
    Private _CanBeEmpty As Boolean = True
    ''' <summary>
    ''' Copied to the SearchResultForm's HelpId each time a picker is opened.
    ''' </summary>
    Private _HelpId As String = "NPFINDRECORDS"
    Private _RegistroSeleccionado As Object = Nothing
    ''' <summary>
    ''' Optional; when Nothing, EstableceToolTip does nothing and no tooltip is shown.
    ''' </summary>
    Private _SuperToolTipControl As DevComponents.DotNetBar.SuperTooltip
    ''' <summary>
    ''' Name of the column or property whose value becomes the tooltip body.
    ''' </summary>
    Private _SuperToolTipField As String = ""
    Private _SuperToolTipHeader As String = "Registro seleccionado:"
    ''' <summary>
    ''' Compared with the full KeyData, so any modifiers in the shortcut must be held exactly as
    ''' defined.
    ''' </summary>
    Private _StartShortCut As Shortcut
#End Region

#Region "Constructores"
    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub
#End Region

#Region "Propiedades de Solo Lectura"

#End Region

#Region "Propiedades de Lectura-Escritura"

    <Category("ZenriTor")>
    <Description("Devuelve o establece si el control está activo para detectar la pulsación Enter.")>
    Public Property Activo() As Boolean
        Get
            Return _Activo
        End Get
        Set(value As Boolean)
            _Activo = value
        End Set
    End Property

    <Category("ZenriTor")>
    <Description("Devuelve o establece si el control puede contener un valor vacío. Si este valor está en True y el texto está vacío, no se lanzará el evento IniciarBúsqueda al pulsar la tecla Enter.")>
    Public Property CanBeEmpty() As Boolean
        Get
            Return _CanBeEmpty
        End Get
        Set(value As Boolean)
            _CanBeEmpty = value
        End Set
    End Property

    <Category("ZenriTor")>
    <Description("Devuelve o establece el HelpId del formulario de búsqueda de los registros.")>
    Public Property HelpId As String
        Get
            Return _HelpId
        End Get
        Set(value As String)
            _HelpId = value
        End Set
    End Property

    <Category("ZenriTor")>
    <Description("Devuelve o establece el registro seleccionado del control.")>
    Public Property RegistroSeleccionado() As Object
        Get
            Return _RegistroSeleccionado
        End Get
        Set(value As Object)
            ' The value is stored first, then the tooltip is refreshed. Nothing clears the
            ' tooltip; a DataRow or DataRowView is indexed by SuperToolTipField; any other object
            ' has the property of that name read through CallByName. If the lookup or the CStr
            ' conversion throws, the exception is dropped and the tooltip keeps its previous
            ' content, while the new value stays stored.
            _RegistroSeleccionado = value
            Try
                If _RegistroSeleccionado Is Nothing Then
                    EstableceToolTip("")
                ElseIf (TypeOf RegistroSeleccionado Is DataRow) Or (TypeOf RegistroSeleccionado Is DataRowView) Then
                    EstableceToolTip(CStr(Me.RegistroSeleccionado(SuperToolTipField)))
                Else
                    EstableceToolTip(CStr(CallByName(Me.RegistroSeleccionado, SuperToolTipField, CallType.Get)))
                End If
            Catch ex As Exception
            End Try
        End Set
    End Property

    <Category("ZenriTor")>
    <Description("Devuelve o establece el objeto que se utilizará como tooltip.")>
    Public Property SuperToolTipControl() As DevComponents.DotNetBar.SuperTooltip
        Get
            Return _SuperToolTipControl
        End Get
        Set(value As DevComponents.DotNetBar.SuperTooltip)
            _SuperToolTipControl = value
        End Set
    End Property

    <Category("ZenriTor")>
    <Description("Devuelve o establece el campo que se utilizará como tooltip.")>
    Public Property SuperToolTipField() As String
        Get
            Return _SuperToolTipField
        End Get
        Set(value As String)
            _SuperToolTipField = value
        End Set
    End Property

    <Category("ZenriTor")>
    <Description("Devuelve o establece el texto del encabezado que se utilizará como tooltip.")>
    Public Property SuperToolTipHeader() As String
        Get
            Return _SuperToolTipHeader
        End Get
        Set(value As String)
            _SuperToolTipHeader = value
        End Set
    End Property

    <Category("ZenriTor")>
    <Description("Devuelve o establece la tecla de acceso rápido para iniciar la búsqueda, además de ENTER.")>
    Public Property StartShortCut() As Shortcut
        Get
            Return _StartShortCut
        End Get
        Set(value As Shortcut)
            _StartShortCut = value
        End Set
    End Property

#End Region

#Region "Métodos"
#End Region

#Region "Funciones y Procedimientos estáticos"
#End Region

#Region "Funciones y Procedimientos Privados"
    ''' <summary>
    ''' Starts a search in three cases, all requiring Activo and Enabled: Enter on blank text when
    ''' CanBeEmpty is False, Enter on non-blank text with no record selected, or the StartShortCut
    ''' combination. Example: text "A12" with a record already chosen ignores Enter, but the same
    ''' text after an edit (which clears the record) starts a search.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        If Me.Activo AndAlso Me.Enabled AndAlso ((e.KeyCode = Keys.Enter AndAlso Me.Text.Trim = "" AndAlso Not Me.CanBeEmpty) OrElse
                                                        (e.KeyCode = Keys.Enter AndAlso Me.Text.Trim <> "" AndAlso Me.RegistroSeleccionado Is Nothing) OrElse
                                                        e.KeyData = CType(Me.StartShortCut, Keys)) Then
            ' Marking the key handled and suppressing the press keeps it from also reaching the
            ' base text box's KeyPress processing.
            e.Handled = True
            e.SuppressKeyPress = True
            RaiseEvent IniciarBúsqueda(Me)
        End If
    End Sub

    Private Sub Me_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged
        If Not Me.DesignMode OrElse Not Me.Activo Then
            ' Skipped while _EventOnChange is False and when nothing is selected, so typing before
            ' any choice raises no event. Otherwise any edit discards the chosen record and
            ' announces Nothing, so the next Enter searches again.
            If Me.RegistroSeleccionado IsNot Nothing AndAlso _EventOnChange Then
                Me.RegistroSeleccionado = Nothing
                RaiseEvent RegistroChanged(Me, Me.RegistroSeleccionado)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resolves the current text against a DataTable. It first tries a direct lookup on the column
    ''' at ColumnIndexToShow, then falls back to the SearchResultForm picker. Each exit path
    ''' restores UseWaitCursor and raises RegistroChanged once.
    ''' </summary>
    Public Sub MostrarResultados(Datos As DataTable, NombreColumnas() As String, AnchoColumnas() As Integer, Optional ByVal AnchoVentana As Integer = 400, Optional ByVal MaxRowsToShow As Integer = 10, Optional ColumnIndexToShow As Integer = 0, Optional FindBeforeShow As Boolean = True, Optional FindAsString As Boolean = True)
        Dim F As ZenriTor.Core.Forms.Templates.SearchResultForm

        Me.UseWaitCursor = True

        'Encontrar antes de buscar
        If FindBeforeShow AndAlso Me.Text.Trim <> "" Then
            Dim r() As DataRow
            If FindAsString Then
                ' Single quotes are doubled for the filter expression. For example, text O'Neil
                ' with column Nombre gives Nombre = 'O''Neil'.
                r = Datos.Select(Datos.Columns(ColumnIndexToShow).ColumnName & " = '" & Me.Text.Trim.Replace("'", "''") & "'")
            Else
                ' The text goes in unquoted, so it must be a valid literal for the column's type
                ' or no row is matched and the picker opens.
                Try
                    r = Datos.Select(Datos.Columns(ColumnIndexToShow).ColumnName & " = " & Me.Text.Trim)
                Catch ex As Exception
                    r = New DataRow() {}
                End Try
            End If

            ' Exactly one match selects that row without showing the picker; zero or several
            ' matches fall through to it.
            If r.Count = 1 Then
                Me.RegistroSeleccionado = r(0)
                RaiseEvent RegistroChanged(Me, Me.RegistroSeleccionado)
                Me.UseWaitCursor = False
                Exit Sub
            End If
        End If

        F = New ZenriTor.Core.Forms.Templates.SearchResultForm
        ' Subscribed before the form is used, so its EsperandoSelección reaches this control's
        ' subscribers.
        AddHandler F.EsperandoSelección, AddressOf mEsperandoSelección
        F.HelpId = Me.HelpId
        F.MostrarResultados(Datos, NombreColumnas, AnchoColumnas, Me, AnchoVentana, MaxRowsToShow)
        ' DialogResult and Objeto are read after MostrarResultados returns. Any result other than
        ' OK with a non-Nothing Objeto keeps the current selection and still raises
        ' RegistroChanged.
        If F.DialogResult = Windows.Forms.DialogResult.OK AndAlso Not F.Objeto Is Nothing Then
            Me.RegistroSeleccionado = F.Objeto
            ' Cleared after the selection is stored, so writing Text below does not wipe it
            ' through Me_TextChanged.
            _EventOnChange = False
            ' Out-of-range indexes leave the typed text as it is; with 3 columns, an index of 3 or
            ' -1 skips the update.
            If ColumnIndexToShow >= 0 AndAlso ColumnIndexToShow <= (Datos.Columns.Count - 1) Then
                Me.Text = CStr(Me.RegistroSeleccionado(ColumnIndexToShow))
            End If
            RaiseEvent RegistroChanged(Me, Me.RegistroSeleccionado)
            _EventOnChange = True
        Else
            RaiseEvent RegistroChanged(Me, Me.RegistroSeleccionado)
        End If
        F.Close()
        F.Dispose()
        F = Nothing
        ' Whole text selected when AutoSelectAll is on, otherwise the caret goes to the end.
        If Me.AutoSelectAll Then
            Me.SelectAll()
        Else
            Me.Select(Me.Text.Length, 0)
        End If
        Me.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' List counterpart of the DataTable overload. Items are matched by the property named
    ''' ColumnNameToShow, read through CallByName, and that same property supplies the text after a
    ''' pick.
    ''' </summary>
    Public Sub MostrarResultados(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer, Optional ByVal AnchoVentana As Integer = 400, Optional ByVal MaxRowsToShow As Integer = 10, Optional ColumnNameToShow As String = "Código", Optional FindBeforeShow As Boolean = True, Optional FindAsString As Boolean = True)
        Dim F As ZenriTor.Core.Forms.Templates.SearchResultForm
        Dim O As Object

        Me.UseWaitCursor = True

        'Encontrar antes de buscar
        If FindBeforeShow AndAlso Me.Text.Trim <> "" Then
            For Each O In Datos
                ' Late-bound equality against the trimmed text; the first matching item wins,
                ' whereas the DataTable overload needs exactly one row.
                If CallByName(O, ColumnNameToShow, CallType.Get) = Me.Text.Trim Then
                    Me.RegistroSeleccionado = O
                    RaiseEvent RegistroChanged(Me, Me.RegistroSeleccionado)
                    Me.UseWaitCursor = False
                    Exit Sub
                End If
            Next
        End If

        F = New ZenriTor.Core.Forms.Templates.SearchResultForm
        AddHandler F.EsperandoSelección, AddressOf mEsperandoSelección
        F.HelpId = Me.HelpId
        F.MostrarResultados(Datos, NombreColumnas, AnchoColumnas, Me, AnchoVentana, MaxRowsToShow)
        If F.DialogResult = Windows.Forms.DialogResult.OK AndAlso Not F.Objeto Is Nothing Then
            Me.RegistroSeleccionado = F.Objeto
            _EventOnChange = False
            Me.Text = CStr(CallByName(Me.RegistroSeleccionado, ColumnNameToShow, CallType.Get))
            RaiseEvent RegistroChanged(Me, Me.RegistroSeleccionado)
            _EventOnChange = True
        Else
            RaiseEvent RegistroChanged(Me, Me.RegistroSeleccionado)
        End If
        F.Close()
        F.Dispose()
        F = Nothing
        If Me.AutoSelectAll Then
            Me.SelectAll()
        Else
            Me.Select(Me.Text.Length, 0)
        End If
        Me.UseWaitCursor = False
    End Sub

    ''' <summary>
    ''' Passes this control, not the form, as sender.
    ''' </summary>
    Private Sub mEsperandoSelección(ByVal sender As Object)
        RaiseEvent EsperandoSelección(Me)
    End Sub

    ''' <summary>
    ''' A blank message hides the tooltip and unregisters it from the control. Otherwise a new
    ''' SuperTooltipInfo is registered with the header, the search icon, the message as body and the
    ''' component's default color. Without a SuperToolTipControl nothing happens.
    ''' </summary>
    Private Sub EstableceToolTip(Optional ByVal Mensaje As String = "")
        If Not Me.SuperToolTipControl Is Nothing Then
            Try
                If Mensaje = "" Then
                    Me.SuperToolTipControl.HideTooltip()
                    Me.SuperToolTipControl.SetSuperTooltip(Me, Nothing)
                Else
                    Dim i As New DevComponents.DotNetBar.SuperTooltipInfo
                    i.Color = Me.SuperToolTipControl.DefaultTooltipSettings.Color
                    i.HeaderText = Me.SuperToolTipHeader
                    i.BodyImage = My.Resources.SymbolSearch_16
                    i.BodyText = Mensaje
                    i.CustomSize = New System.Drawing.Size(0, 0)
                    Me.SuperToolTipControl.SetSuperTooltip(Me, i)
                End If
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Hides a tooltip that may be on screen when the control is disabled; its registration stays,
    ''' so it can show again once enabled.
    ''' </summary>
    Private Sub Me_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        If Not Me.Enabled AndAlso Not Me.SuperToolTipControl Is Nothing Then
            Me.SuperToolTipControl.HideTooltip()
        End If
    End Sub
#End Region

End Class
End Namespace
