' A dialog form, built on CatalogForm, that collects a date range and up to four text filters
' (branch, client, seller, article) and passes them back to the caller through objRetorno. The
' caller sets Filtros before the form loads. Load then shows only the filters that string names
' and sets the default range from January 1 of the current year to now. Enter moves focus through
' the dates and the visible filters in a fixed cycle, and F6 opens the search help of the active
' filter. Accept stores a SQL template plus the chosen dates and filter texts and closes with
' DialogResult.Yes; Cancel closes with DialogResult.Cancel. Four shortcut buttons reset the range
' to today, this week, this month or this year.
#Region "Librerías"
Option Explicit On
Option Infer Off

Imports DevComponents.DotNetBar

Imports ZenriTor.Core.Database.DataBase
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Global
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal
Imports ZenriTor.JALRINIX.Filtros.Personalizados
Imports ZenriTor.JALRINIX.Módulos.Informes
Imports ZenriTor.JALRINIX.Módulos.Impresión.lib
Imports Stimulsoft.Report
Imports Stimulsoft.Report.Print

#End Region

Namespace Filtros.Personalizados
''' <summary>
''' Dialog that returns its results only through the public objRetorno field and the form's
''' DialogResult.
''' </summary>
Public Class SQLPersonalizado
    Inherits CatalogForm

#Region "Variables"
    Public Módulo As String = Módulos.Constantes.Cadena_Vacía
    Public Tipo As Integer = 0
    ''' <summary>
    ''' Load searches this string with Contains for each filter constant, so it must be set before
    ''' the form loads; filters whose constant it lacks stay hidden.
    ''' </summary>
    Public Filtros As String = Módulos.Constantes.Cadena_Vacía
    'el objeto que se retornará al abrir el formulario, desde fuera
    Public objRetorno As New FiltrosReturn
#End Region

#Region "Inicializacion"

    ''' <summary>
    ''' Restyles the four filter controls so they look and line up like the date pickers.
    ''' </summary>
    Public Sub New()
        ' Llamada necesaria para el diseñador.
        InitializeComponent()
        ' Runs after InitializeComponent, because the filter controls referenced below exist only
        ' once the designer code has created them.
        InicializaControles()

        ' Igualando el estilo de los filtros con los controles del formulario
        ctrFiltroSucursal.TítuloControl.ForeColor = LabelX3.ForeColor
        ctrFiltroCliente.TítuloControl.ForeColor = LabelX3.ForeColor
        ctrFiltroArtículo.TítuloControl.ForeColor = LabelX3.ForeColor
        ctrFiltroVendedor.TítuloControl.ForeColor = LabelX3.ForeColor
        ctrFiltroSucursal.RegistroControl.ForeColor = ctrParaEstilo.ForeColor
        ctrFiltroCliente.RegistroControl.ForeColor = ctrParaEstilo.ForeColor
        ctrFiltroArtículo.RegistroControl.ForeColor = ctrParaEstilo.ForeColor
        ctrFiltroVendedor.RegistroControl.ForeColor = ctrParaEstilo.ForeColor
        ctrFiltroSucursal.RegistroControl.BackColor = ctrParaEstilo.BackColor
        ctrFiltroCliente.RegistroControl.BackColor = ctrParaEstilo.BackColor
        ctrFiltroArtículo.RegistroControl.BackColor = ctrParaEstilo.BackColor
        ctrFiltroVendedor.RegistroControl.BackColor = ctrParaEstilo.BackColor
        ' CType throws InvalidCastException if a filter's RegistroControl is not a DevComponents
        ' TextBoxX.
        CType(ctrFiltroSucursal.RegistroControl, DevComponents.DotNetBar.Controls.TextBoxX).FocusHighlightColor = ctrParaEstilo.FocusHighlightColor
        CType(ctrFiltroCliente.RegistroControl, DevComponents.DotNetBar.Controls.TextBoxX).FocusHighlightColor = ctrParaEstilo.FocusHighlightColor
        CType(ctrFiltroArtículo.RegistroControl, DevComponents.DotNetBar.Controls.TextBoxX).FocusHighlightColor = ctrParaEstilo.FocusHighlightColor
        CType(ctrFiltroVendedor.RegistroControl, DevComponents.DotNetBar.Controls.TextBoxX).FocusHighlightColor = ctrParaEstilo.FocusHighlightColor
        ctrFiltroSucursal.TítuloControl.Text = ""
        ctrFiltroCliente.TítuloControl.Text = ""
        ctrFiltroArtículo.TítuloControl.Text = ""
        ctrFiltroVendedor.TítuloControl.Text = ""
        CType(ctrFiltroSucursal.RegistroControl, DevComponents.DotNetBar.Controls.TextBoxX).WatermarkText = ""
        CType(ctrFiltroCliente.RegistroControl, DevComponents.DotNetBar.Controls.TextBoxX).WatermarkText = ""
        CType(ctrFiltroArtículo.RegistroControl, DevComponents.DotNetBar.Controls.TextBoxX).WatermarkText = ""
        CType(ctrFiltroVendedor.RegistroControl, DevComponents.DotNetBar.Controls.TextBoxX).WatermarkText = ""
        ' Moves each filter's input box to the X of ctrDelFecha and keeps its own Y, so all inputs
        ' start in one column.
        ctrFiltroSucursal.RegistroControl.Location = New Point(ctrDelFecha.Location.X, ctrFiltroSucursal.RegistroControl.Location.Y)
        ctrFiltroCliente.RegistroControl.Location = New Point(ctrDelFecha.Location.X, ctrFiltroCliente.RegistroControl.Location.Y)
        ctrFiltroVendedor.RegistroControl.Location = New Point(ctrDelFecha.Location.X, ctrFiltroVendedor.RegistroControl.Location.Y)
        ctrFiltroArtículo.RegistroControl.Location = New Point(ctrDelFecha.Location.X, ctrFiltroArtículo.RegistroControl.Location.Y)
        ' Sets every filter to the same 30-pixel height.
        ctrFiltroSucursal.Height = 30
        ctrFiltroCliente.Height = 30
        ctrFiltroVendedor.Height = 30
        ctrFiltroArtículo.Height = 30
    End Sub

    ''' <summary>
    ''' Reads permissions and picks the visible filters from Filtros, then sets the default date
    ''' range before showing the form.
    ''' </summary>
    Private Sub SQLPersonalizado_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        'Esperando por la interfaz
        Me.Cursor = Cursors.WaitCursor
        'Inicializando filtros especiales
        AccionesEspeciales = UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        'Inicializando acciones disponibles en el catalogo
        CanAddNew = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
        ' The permission is inverted: an action is allowed unless its constant appears in the
        ' user's action parameters for ClaveAutorizada.
        CanEdit = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
        CanDelete = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)
        'Añadiendo controles que se van a bloquear en ejecución de acciones
        ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ControlesABloquear.Add(Me.ctrButtonsBar)
        'Agregando filtros disponibles al formulario
        ctrFiltroSucursal.Visible = Filtros.Contains(Módulos.Constantes.Filtro_Sucursal)
        ctrFiltroCliente.Visible = Filtros.Contains(Módulos.Constantes.Filtro_Cliente)
        ctrFiltroVendedor.Visible = Filtros.Contains(Módulos.Constantes.Filtro_Vendedor)
        ctrFiltroArtículo.Visible = Filtros.Contains(Módulos.Constantes.Filtro_Artículo)


        'inicializando rango de fechas para el reporte
        ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
        ' The default range runs from January 1 of this year to now. The MinDate of ctrAlFecha is
        ' updated only when ctrDelFecha changes while focused.
        ctrAlFecha.Value = Now

        'mostrando el formulario
        Me.Show()
        'refrescar la vista
        Me.Refresh()
    End Sub


    ''' <summary>
    ''' Restores the cursor that Load set to waiting and puts focus on the start date.
    ''' </summary>
    Private Sub SQLPersonalizado_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        'Notificación de estado de la aplicación
        ChangeNotificación(IOPermisoManager.Constantes.MensajeProgramaListo)
        Me.Cursor = Cursors.Default
        Me.ctrDelFecha.Focus()
    End Sub

    ''' <summary>
    ''' Enter acts as a forward step: start date, next tab stop, then the first visible filter in
    ''' the order branch, client, seller, article, then back to the start date. For example, with
    ''' only client and article visible, Enter on the end date goes to client, then article, then to
    ''' the start date.
    ''' </summary>
    Private Sub FormOficios_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            Select Case True
                ' ProcessTabKey(True) moves to the next control in tab order.
                Case Me.ActiveControl Is ctrDelFecha : MyBase.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrAlFecha

                    If ctrFiltroSucursal.Visible Then
                        ctrFiltroSucursal.Focus()
                    ElseIf ctrFiltroCliente.Visible Then
                        ctrFiltroCliente.Focus()
                    ElseIf ctrFiltroVendedor.Visible Then
                        ctrFiltroVendedor.Focus()
                    ElseIf ctrFiltroArtículo.Visible Then
                        ctrFiltroArtículo.Focus()
                    Else
                        ctrDelFecha.Focus()
                    End If
                ' Every filter case looks only at the filters after the current one, so the cycle
                ' never goes backward.
                Case Me.ActiveControl Is ctrFiltroSucursal, Me.ActiveControl Is ctrFiltroCliente, Me.ActiveControl Is ctrFiltroVendedor, Me.ActiveControl Is ctrFiltroArtículo
                    Select Case True
                        Case Me.ActiveControl Is ctrFiltroSucursal
                            If ctrFiltroCliente.Visible Then
                                ctrFiltroCliente.Focus()
                            ElseIf ctrFiltroVendedor.Visible Then
                                ctrFiltroVendedor.Focus()
                            ElseIf ctrFiltroArtículo.Visible Then
                                ctrFiltroArtículo.Focus()
                            Else
                                ctrDelFecha.Focus()
                            End If
                        Case Me.ActiveControl Is ctrFiltroCliente
                            If ctrFiltroVendedor.Visible Then
                                ctrFiltroVendedor.Focus()
                            ElseIf ctrFiltroArtículo.Visible Then
                                ctrFiltroArtículo.Focus()
                            Else
                                ctrDelFecha.Focus()
                            End If
                        Case Me.ActiveControl Is ctrFiltroVendedor
                            If ctrFiltroArtículo.Visible Then
                                ctrFiltroArtículo.Focus()
                            Else
                                ctrDelFecha.Focus()
                            End If
                        Case Me.ActiveControl Is ctrFiltroArtículo
                            ' The article filter is last in the order and always wraps to the
                            ' start date.
                            ctrDelFecha.Focus()
                    End Select
            End Select
        End If
    End Sub

    ''' <summary>
    ''' F6 on a filter opens its search help. The key is marked handled and suppressed so that it
    ''' reaches no other control.
    ''' </summary>
    Private Sub FormOficios_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True

                ' CallByName binds late: it invokes the method named by
                ' PropiedadesControl.ControlExpandir at run time and raises an exception if the
                ' active control has no such member.
                Select Case True
                    Case Me.ActiveControl Is ctrFiltroSucursal, Me.ActiveControl Is ctrFiltroCliente, Me.ActiveControl Is ctrFiltroVendedor, Me.ActiveControl Is ctrFiltroArtículo
                        ' Obteniendo ayuda de búsqueda del control para facilitar el manejo de teclado
                        CallByName(Me.ActiveControl, PropiedadesControl.ControlExpandir, CallType.Method)
                End Select
        End Select
    End Sub

    Private Sub FormOficios_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

#End Region

#Region "Criterio de Estado de la barra de herramientas"


    Private Sub SQLPersonalizado_DatabaseActionChanged() Handles Me.DatabaseActionChanged

    End Sub

    Private Sub SQLPersonalizado_ToolBarItemActionChange(ByVal Acción As String) Handles Me.ToolBarItemActionChange

    End Sub

    ''' <summary>
    ''' Método propio para inicializar los estados de los botones de acción del ToolBar
    ''' </summary>
    ''' <param name="guardar">Botón Guardar</param>
    ''' <param name="cerrar">Botón Cerrar</param>
    ''' <param name="nuevo">Botón Nuevo</param>
    ''' <param name="editar">Botón Editar</param>
    ''' <param name="eliminar">Botón Eliminar</param>
    ''' <param name="Buscar">Botón Buscar</param>
    ''' <param name="imprimir">Botón Imprimir</param>
    ''' <remarks>Método Original, No Heredado</remarks>

    Private Sub ActionToolBar(Optional ByVal guardar As Boolean = True,
                              Optional ByVal cerrar As Boolean = True,
                              Optional ByVal nuevo As Boolean = True,
                              Optional ByVal editar As Boolean = True,
                              Optional ByVal eliminar As Boolean = True,
                              Optional ByVal Buscar As Boolean = True,
                              Optional ByVal imprimir As Boolean = True)
        ' The dialog's Accept and Cancel buttons copy the state of the Save and Close toolbar
        ' items.
        ctrToolItemSave.Enabled = guardar
        ctrAceptar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = cerrar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ' A hidden toolbar item is always disabled, whatever argument is passed.
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, nuevo)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, eliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, imprimir)
    End Sub

#End Region

#Region "Area de Trabajo"

    ''' <summary>
    ''' When a filter value changes, this reruns the Accept validation and then fakes an Enter key
    ''' so focus moves on to the next visible filter.
    ''' </summary>
    Private Sub Controles_RegistroChanged(ByVal sender As Object) Handles ctrFiltroArtículo.RegistroChanged, ctrFiltroSucursal.RegistroChanged, ctrFiltroVendedor.RegistroChanged, ctrFiltroCliente.RegistroChanged
        Controles_TextChanged(sender, EventArgs.Empty)
        FormOficios_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
    End Sub

    ''' <summary>
    ''' Shows the character count as typed / maximum, for example "5 / 50", but only when the sender
    ''' is a TextBoxX or PasswordTextBoxX.
    ''' </summary>
    Private Sub Controles_GotFocus(sender As Object, e As EventArgs) Handles ctrAlFecha.GotFocus, ctrDelFecha.GotFocus
        If Not TypeOf (sender) Is DevComponents.DotNetBar.Controls.TextBoxX AndAlso Not TypeOf (sender) Is PasswordTextBoxX Then Return
        ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " / " & FormatNumber(sender.MaxLength, 0)
        If Not ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = True
            ' RecalcLayout makes the status bar reflow after the panel's visibility changes.
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Hides the character counter when the field loses focus.
    ''' </summary>
    Private Sub Controles_LostFocus(sender As Object, e As EventArgs) Handles ctrAlFecha.LostFocus, ctrDelFecha.LostFocus
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Ignores changes made while the sender is not focused, so values set by code do not mark the
    ''' form modified. A change to the start date also becomes the MinDate of the end date.
    ''' </summary>
    Private Sub Controles_TextChanged(sender As Object, e As EventArgs) Handles ctrAlFecha.TextChanged, ctrDelFecha.TextChanged
        If Not sender.Focused Then Exit Sub
        Modificado = True
        If TypeOf (sender) Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf (sender) Is PasswordTextBoxX Then _
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & " / " & FormatNumber(sender.MaxLength, 0)
        ChangeNotificación(IOPermisoManager.Constantes.MensajeProgramaListo)

        'Validando el valor mínimo que se puede poner en la fecha al
        If sender Is ctrDelFecha Then ctrAlFecha.MinDate = ctrDelFecha.Value

        'Desbloqueando el botón guardar
        Dim Estado As Boolean = True
        ' Accept is enabled only if every visible filter holds text. For example, with branch and
        ' client visible and client blank, Estado becomes False. Hidden filters are never checked.
        If ctrFiltroSucursal.Visible Then Estado = Estado AndAlso CType(ctrFiltroSucursal.RegistroControl, TextBox).Text <> Cadena_Vacía
        If ctrFiltroCliente.Visible Then Estado = Estado AndAlso CType(ctrFiltroCliente.RegistroControl, TextBox).Text <> Cadena_Vacía
        If ctrFiltroVendedor.Visible Then Estado = Estado AndAlso CType(ctrFiltroVendedor.RegistroControl, TextBox).Text <> Cadena_Vacía
        If ctrFiltroArtículo.Visible Then Estado = Estado AndAlso CType(ctrFiltroArtículo.RegistroControl, TextBox).Text <> Cadena_Vacía

        ctrAceptar.Enabled = Estado
    End Sub

#End Region

#Region "Controles"

    ''' <summary>
    ''' One handler serves Accept, Cancel and the four range shortcuts. A disabled sender does
    ''' nothing.
    ''' </summary>
    Private Sub CancelarCambios_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrAceptar.Click, ctrDía.Click, ctrSemana.Click, ctrMes.Click, ctrAño.Click
        If Not sender.Enabled Then Exit Sub
        'Haciendo Diferido la aceptacion de cambios
        Select Case True
            ' Accept stores a query template with {0}/{1} date placeholders and the tokens
            ' $SubCriterioVentas, $SubCriterioCompras, $Criterios and $Ordenación; none of them is
            ' filled in here. ACCION is 1 when the first condition holds, 2 when the second does,
            ' otherwise 0, over CENTRADAS rows labeled VENTA.
            Case sender Is ctrAceptar
                ' aplicar cambios temporalmente
                'Bloqueando controles y enviando mensaje
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                ChangeNotificación(Módulos.Constantes.MensajeGrabandoInformación)
                Me.Refresh()
                'esperando por la interfaz
                Me.Cursor = Cursors.WaitCursor
                'Creando el filtro para pasar de forzoso
                objRetorno.ConsultaSql = "SELECT IF(NOT FECHA BETWEEN '{0}' AND '{1}' $SubCriterioVentas,1,IF(NOT FECHA BETWEEN '{0}' AND '{1}' $SubCriterioCompras,2,0)) AS ACCION" &
                    ", DATE_FORMAT(FECHA,'%Y/%m/%d') AS FECHA, TIPO, NENTRAD AS OPERACION, FACTURA, RECIBO AS RECIBIDO, '' AS ESTADO FROM (SELECT 'VENTA' AS TIPO, NENTRAD, DATE_FORMAT(NENTRAD.DENTRAD,'%Y/%m/%d') AS FECHA, NENTRAD.NDOCUME AS FACTURA, NENTRAD.NRECIBO AS RECIBO" &
                                 " FROM CENTRADAS AS NENTRAD" &
                                        " $Criterios" &
                                 ") AS FORZOSO $Ordenación"
                With objRetorno
                    ' Dates are formatted with Padrones_Genéricos.UI.Fecha_SQL. The end date gets
                    ' 23:59:59 appended, so a BETWEEN ending on that day still matches records
                    ' stamped later on that day.
                    .FechaInicial = ctrDelFecha.Value.ToString(Padrones_Genéricos.UI.Fecha_SQL)
                    .FechaFinal = ctrAlFecha.Value.ToString(Padrones_Genéricos.UI.Fecha_SQL) & " 23:59:59" ' hasta el final del día
                    ' The filter texts are copied whether or not each filter is visible.
                    .FiltroSucursal = CType(ctrFiltroSucursal.RegistroControl, TextBox).Text
                    .FiltroCliente = CType(ctrFiltroCliente.RegistroControl, TextBox).Text
                    .FiltroVendedor = CType(ctrFiltroVendedor.RegistroControl, TextBox).Text
                    .FiltroArtículo = CType(ctrFiltroArtículo.RegistroControl, TextBox).Text
                End With
                ' The modified flag is cleared and the UI unlocked before DialogResult is set. On
                ' a form shown with ShowDialog, setting DialogResult closes it.
                Modificado = False
                DesbloquearControles(True)
                ChangeProgresoControl(False, True)
                ChangeNotificación(IOPermisoManager.Constantes.MensajeProgramaListo)

                Me.Cursor = Cursors.Default

                ' Accept returns Yes, not OK, so callers must test for DialogResult.Yes.
                Me.DialogResult = DialogResult.Yes
            Case sender Is ctrCancelar
                Me.DialogResult = DialogResult.Cancel
            Case sender Is ctrDía
                ' Today's range: both dates take the current date and time.
                ctrDelFecha.Value = Now
                ctrAlFecha.Value = Now
            Case sender Is ctrSemana
                ' Steps back one day at a time until it reaches Monday. A Thursday takes three
                ' steps, and on a Monday the loop does not run. The time of day from Now is kept.
                Dim dMonday As Date = Now
                Do Until dMonday.DayOfWeek = DayOfWeek.Monday
                    dMonday = dMonday.AddDays(-1)
                Loop
                ctrDelFecha.Value = dMonday
                ctrAlFecha.Value = Now
            Case sender Is ctrMes
                ' DateSerial builds the first day of the current month.
                ctrDelFecha.Value = DateSerial(Now.Year, Now.Month, 1)
                ctrAlFecha.Value = Now
            Case sender Is ctrAño
                ' Resets the range to the Load default: January 1 of this year to now.
                ctrDelFecha.Value = DateSerial(Now.Year, 1, 1)
                ctrAlFecha.Value = Now
        End Select
    End Sub

#End Region

End Class
End Namespace
