' Builds the filter for a kits report: the user picks a sort order and optional lower and upper
' bounds for classification and article codes, either by typing them or by choosing a record from
' a search dialog (button or F6). Enter moves focus from field to field and wraps around at the
' end. A record picked from the search is kept in the box's Tag, and any later edit to the text
' clears that Tag so the typed text is used instead. On accept, each non-blank bound becomes a
' condition built from resource text fragments and appended to a where clause. That clause, the
' sort order and the report query are stored in objRetorno, and the dialog closes with
' DialogResult.Yes.
#Region "Imports"
Imports System.Windows.Forms
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls

Imports ZenriTor.Core.Database
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Forms.Templates

Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Filtros
Imports ZenriTor.JALRINIX.Funciones
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
#End Region

Namespace Filtros.Inventarios
Public Class Paquetes
    ''' <summary>
    ''' Result read by the caller once the dialog closes; ctrAceptar_Click fills Parámetros.Where,
    ''' Parámetros.OrderBy and ConsultaSql.
    ''' </summary>
    Public objRetorno As New FiltrosReturn

#Region "Constructores de clase"
    ''' <summary>
    ''' Inicializa una nueva instancia de la <see cref="Paquetes"/> clase.
    ''' </summary>
    Public Sub New()
        ' InitializeComponent creates the controls, so it must run before InicializaControles and
        ' before the button images below are set on those controls.
        MyBase.New()
        Me.InitializeComponent()
        Me.InicializaControles()

        ' Every range box shows the Buscar resource image, scaled to 12 by 12 pixels, on its
        ' custom button; clicking that button or pressing F6 opens the record search.
        Me.ctrDelClasificación.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Imágenes.Buscar, 12, 12)
        Me.ctrAlClasificación.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Imágenes.Buscar, 12, 12)

        Me.ctrDelArtículo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Imágenes.Buscar, 12, 12)
        Me.ctrAlArtículo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Imágenes.Buscar, 12, 12)

    End Sub
    ''' <summary>
    ''' Evento al cargar la aplicación.
    ''' </summary>
    ''' <param name="sender">Objeto que origina el evento.</param>
    ''' <param name="e">Datos del evento a procesar</param>
#End Region

#Region "Eventos de la forma"
    Private Sub Paquetes_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Cursor = Windows.Forms.Cursors.WaitCursor

        ' Permissions are read for Me.ClaveAutorizada. For the three flags below, a listed
        ' parameter takes the action away: CanAddNew is True only when ParámetroAgregar is absent
        ' from the action parameters, and CanEdit and CanDelete work the same way.
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ' The work area and button bar are put in ControlesABloquear; ctrAceptar_Click wraps the
        ' filter build between BloquearControles and DesbloquearControles.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ' Two sort options are added. Index 0 makes every filter compare the Código fields and
        ' index 1 makes them compare Subcódigo; index 1 also sets OrderBy.
        With Me.ctrOrdenación
            .Items.Add(My.Resources.Idiomas.ag.hye)
            .Items.Add(My.Resources.Idiomas.ag.hyf)
        End With

        ' The form is shown and repainted during Load while the wait cursor is still set;
        ' Paquetes_Shown restores the default cursor.
        Me.Show()
        Me.Refresh()

    End Sub
    Private Sub Paquetes_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Index 1 is the default choice; this change is handled by SearchTextBoxX_TextChanged
        ' through its SelectedIndexChanged subscription.
        Me.ctrOrdenación.SelectedIndex = 1

        Me.ChangeNotificación(My.Resources.Idiomas.ag.hts)
        Me.Cursor = Windows.Forms.Cursors.Default
        Me.ctrOrdenación.Focus()

    End Sub
    Private Sub Paquetes_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is consumed and acts like Tab through the fields in a fixed order. ctrAceptar's
        ' search handler also calls this method directly after a pick so that focus moves on.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True

            ' Each nested Select Case on a Boolean works as one branch of an if/else chain that
            ' tests which field has focus.
            Select Case Me.ActiveControl Is Me.ctrOrdenación
                Case True : Me.ProcessTabKey(True)
                Case Else : Select Case Me.ActiveControl Is Me.ctrDelClasificación
                    Case True : Me.ProcessTabKey(True)
                    Case Else : Select Case Me.ActiveControl Is Me.ctrAlClasificación
                        Case True : Me.ProcessTabKey(True)
                        Case Else : Select Case Me.ActiveControl Is Me.ctrDelArtículo
                            Case True : Me.ProcessTabKey(True)
                            Case Else : Select Case Me.ActiveControl Is Me.ctrAlArtículo
                                ' From the last field, ctrAlArtículo, focus wraps back to the sort
                                ' box instead of tabbing on to the buttons.
                                Case True : Me.ctrOrdenación.Focus()
                            End Select
                        End Select
                    End Select
                End Select
            End Select

        End If

    End Sub
    Private Sub Paquetes_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            ' F6 opens the search for whichever range box has focus. SuppressKeyPress keeps the
            ' key from reaching KeyPress; with any other control focused, nothing happens.
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True

                Select Case Me.ActiveControl Is Me.ctrDelClasificación
                    Case True : Me.ctrDelClasificación.PerformButtonCustomClick()
                    Case Else : Select Case Me.ActiveControl Is Me.ctrAlClasificación
                        Case True : Me.ctrAlClasificación.PerformButtonCustomClick()
                        Case Else : Select Case Me.ActiveControl Is Me.ctrDelArtículo
                            Case True : Me.ctrDelArtículo.PerformButtonCustomClick()
                            Case Else : Select Case Me.ActiveControl Is Me.ctrAlArtículo
                                Case True : Me.ctrAlArtículo.PerformButtonCustomClick()
                            End Select
                        End Select
                    End Select
                End Select

        End Select

    End Sub
    Private Sub Paquetes_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
    End Sub
#End Region

#Region "Eventos de la forma base"
    Private Sub Paquetes_DatabaseActionChanged() Handles Me.DatabaseActionChanged
    End Sub
    ''' <param name="strNotificaciónAlterna">Valor a mostrar como notificación en la barra de estado.</param>
    Private Sub ChangeNotificaciónAlterna(ByVal strNotificaciónAlterna As String)
    End Sub
    ''' <summary>
    ''' Método que notifica una condición existente en esta Aplicación y la clase principal.
    ''' </summary>
    ''' <param name="blnGrabar">Indica si existe esta condición.</param>
    ''' <param name="blnCerrar">Indica si existe esta condición.</param>
    ''' <param name="blnAgregarNuevo">Indica si existe esta condición.</param>
    ''' <param name="blnModificar">Indica si existe esta condición.</param>
    ''' <param name="blnEliminar">Indica si existe esta condición.</param>
    ''' <param name="blnBuscar">Indica si existe esta condición.</param>
    ''' <param name="blnImprimir">Indica si existe esta condición.</param>
    Private Sub Paquetes_ToolBarItemActionChange(Optional ByVal blnGrabar As Boolean = True, _
                                                 Optional ByVal blnCerrar As Boolean = True, _
                                                 Optional ByVal blnAgregarNuevo As Boolean = True, _
                                                 Optional ByVal blnModificar As Boolean = True, _
                                                 Optional ByVal blnEliminar As Boolean = True,
                                                 Optional ByVal blnBuscar As Boolean = True, _
                                                 Optional ByVal blnImprimir As Boolean = True) Handles Me.ToolBarItemActionChange

        'Se actualiza el estado de los Items de Barra de Estado que normalmente indica un cambio realizado en el contenido
        Me.ctrToolItemSave.Enabled = blnGrabar
        ' Aceptar follows the Save item and Cancelar follows the Close item, so both buttons
        ' switch on and off with the toolbar.
        Me.ctrAceptar.Enabled = Me.ctrToolItemSave.Enabled
        Me.ctrToolItemClose.Enabled = blnCerrar
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled

        ' A hidden toolbar item is always disabled, whatever the caller passes.
        Me.ctrToolItemNew.Enabled = If(Not Me.ctrToolItemNew.Visible, False, blnAgregarNuevo)
        Me.ctrToolItemEdit.Enabled = If(Not Me.ctrToolItemEdit.Visible, False, blnModificar)
        Me.ctrToolItemDelete.Enabled = If(Not Me.ctrToolItemDelete.Visible, False, blnEliminar)
        Me.ctrToolItemSearch.Enabled = If(Not Me.ctrToolItemSearch.Visible, False, blnBuscar)
        Me.ctrToolItemPrint.Enabled = If(Not Me.ctrToolItemPrint.Visible, False, blnImprimir)

    End Sub
#End Region

#Region "Eventos de los controles"
    Private Sub SearchTextBoxX_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrDelClasificación.ButtonCustomClick, ctrAlClasificación.ButtonCustomClick, _
                                                                                            ctrDelArtículo.ButtonCustomClick, ctrAlArtículo.ButtonCustomClick
        ' sender is late bound as Object, so ReadOnly, Text and Tag are resolved at run time;
        ' read-only boxes do not open the search.
        If Not sender.ReadOnly Then
            Select Case True
                Case sender Is Me.ctrDelClasificación, sender Is Me.ctrAlClasificación
                    Dim objRegistro As New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Clasificaciones.Registro

                    ' The classification search (INVCLF) uses an equality modifier. Its result is
                    ' accepted only when it is not Nothing and its Código differs from the hen
                    ' resource value.
                    objRegistro = Búsquedas.BuscarRegistro(Me, AplicacionesEnum.INVCLF, ModificadoresSqlEnum.Igual, My.Resources.Idiomas.ag.hyl, 0, My.Resources.Idiomas.ag.hen, False)
                    If Not objRegistro Is Nothing AndAlso objRegistro.Código <> My.Resources.Idiomas.ag.hen Then
                        ' Text is set before Tag on purpose. Setting Text raises TextChanged,
                        ' which clears Tag, and only then is the new record stored.
                        sender.Text = objRegistro.Código
                        sender.Tag = objRegistro

                        ' Picking a lower bound also fills the upper bound when that box still
                        ' holds the hen value, so the range starts out as the one chosen code; for
                        ' example, picking code A gives the range A to A.
                        If sender Is Me.ctrDelClasificación Then
                            If Me.ctrAlClasificación.Text = My.Resources.Idiomas.ag.hen Then
                                Me.ctrAlClasificación.Text = objRegistro.Código
                                Me.ctrAlClasificación.Tag = objRegistro
                                Me.ctrAlClasificación.Text = objRegistro.Código
                            End If
                        End If

                        ' A synthetic Enter advances focus to the next field, just as if the user
                        ' had pressed it.
                        Me.Paquetes_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                    End If

                Case sender Is Me.ctrDelArtículo, sender Is Me.ctrAlArtículo
                    Dim objRegistro As New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro

                    ' This is the same flow as the classification branch, but it searches articles
                    ' (INVART) and fills the article range boxes.
                    objRegistro = Búsquedas.BuscarRegistro(Me, AplicacionesEnum.INVART, ModificadoresSqlEnum.Igual, My.Resources.Idiomas.ag.hlg, 0, My.Resources.Idiomas.ag.hen, False)
                    If Not objRegistro Is Nothing AndAlso objRegistro.Código <> My.Resources.Idiomas.ag.hen Then
                        sender.Text = objRegistro.Código
                        sender.Tag = objRegistro

                        If sender Is Me.ctrDelArtículo Then
                            If Me.ctrAlArtículo.Text = My.Resources.Idiomas.ag.hen Then
                                Me.ctrAlArtículo.Text = objRegistro.Código
                                Me.ctrAlArtículo.Tag = objRegistro
                                Me.ctrAlArtículo.Text = objRegistro.Código
                            End If
                        End If

                        Me.Paquetes_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                    End If

            End Select
        End If

    End Sub
    Private Sub SearchTextBoxX_GotFocus(sender As Object, e As EventArgs) Handles ctrOrdenación.GotFocus, ctrDelClasificación.GotFocus, ctrAlClasificación.GotFocus, _
                                                                                  ctrDelArtículo.GotFocus, ctrAlArtículo.GotFocus
        ' Only TextBoxX and PasswordTextBoxX show the length counter, so the sort box never shows
        ' it. The text is length, the huc resource, then MaxLength; 3 characters in a box limited
        ' to 20 give "3", huc, "20".
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & My.Resources.Idiomas.ag.huc & FormatNumber(sender.MaxLength, 0)

            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Me.ctrStatusBar.RecalcLayout()
            End If
        End If

    End Sub
    Private Sub SearchTextBoxX_LostFocus(sender As Object, e As EventArgs) Handles ctrOrdenación.LostFocus, ctrDelClasificación.LostFocus, ctrAlClasificación.LostFocus, _
                                                                                   ctrDelArtículo.LostFocus, ctrAlArtículo.LostFocus
        ' The counter is hidden and RecalcLayout is called so the status bar reflows without the
        ' hidden item.
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Me.ctrStatusBar.RecalcLayout()
        End If

    End Sub
    Private Sub SearchTextBoxX_TextChanged(sender As Object, e As EventArgs) Handles ctrOrdenación.SelectedIndexChanged, ctrDelClasificación.TextChanged, ctrAlClasificación.TextChanged, _
                                                                                     ctrDelArtículo.TextChanged, ctrAlArtículo.TextChanged
        ' BlockAllEvents is read late bound on the sender; when it is set, the change does not
        ' mark the form as modified.
        If Not sender.BlockAllEvents Then
            Me.Modificado = True

            If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & My.Resources.Idiomas.ag.huc & FormatNumber(sender.MaxLength, 0)
            End If

            Me.ChangeNotificación(My.Resources.Idiomas.ag.hts)

            ' The sort box only marks the form as modified. A range box also loses its picked
            ' record, so ctrAceptar_Click falls back to the typed text.
            Select Case True
                Case sender Is Me.ctrOrdenación
                Case Else
                    Select Case True
                        Case sender Is Me.ctrDelClasificación : Me.ctrDelClasificación.Tag = Nothing
                        Case sender Is Me.ctrAlClasificación : Me.ctrAlClasificación.Tag = Nothing
                        Case sender Is Me.ctrDelArtículo : Me.ctrDelArtículo.Tag = Nothing
                        Case sender Is Me.ctrAlArtículo : Me.ctrAlArtículo.Tag = Nothing
                    End Select
            End Select
        End If

    End Sub
    Private Sub ctrAceptar_Click(sender As Object, e As EventArgs) Handles ctrAceptar.Click, _
                                                                           ctrCancelar.Click
        ' A disabled button does nothing, which also holds when this handler is invoked by other
        ' means.
        If Not sender.Enabled Then Exit Sub

        Select Case True
            Case sender Is Me.ctrAceptar
                Me.BloquearControles(True)
                Me.ChangeProgresoControl(True, True)
                Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Me.Refresh()
                Me.Cursor = Cursors.WaitCursor

                ' Each filter starts as the hen value, and it counts as set only once it differs
                ' from hen.
                Dim strFiltroDel As String = My.Resources.Idiomas.ag.hen
                Dim strFiltroAl As String = My.Resources.Idiomas.ag.hen

                Dim strFiltroDelArticulo As String = My.Resources.Idiomas.ag.hen
                Dim strFiltroAlArticulo As String = My.Resources.Idiomas.ag.hen
                Dim strSentenciaWhere As String = My.Resources.Idiomas.ag.ifb

                ' IIf evaluates both branches, so the Tag record must expose both Código and
                ' Subcódigo. Backslashes are doubled and single quotes doubled before the value
                ' sits between the icq or icr fragment and hmp; for example, O'B\ becomes O''B\\.
                If Not Me.ctrDelClasificación.Tag Is Nothing Then
                    strFiltroDel = IIf(Me.ctrOrdenación.SelectedIndex = 0, My.Resources.Idiomas.ag.icq & CStr(Me.ctrDelClasificación.Tag.Código).Replace("\", "\\").Replace("'", "''") & My.Resources.Idiomas.ag.hmp, My.Resources.Idiomas.ag.icr & CStr(Me.ctrDelClasificación.Tag.Subcódigo).Replace("\", "\\").Replace("'", "''") & My.Resources.Idiomas.ag.hmp)
                End If
                ' The typed text is used only when no record was picked and the trimmed text
                ' differs from hen; the untrimmed text is what gets embedded.
                If strFiltroDel = My.Resources.Idiomas.ag.hen AndAlso Me.ctrDelClasificación.Text.Trim <> My.Resources.Idiomas.ag.hen Then
                    strFiltroDel = IIf(Me.ctrOrdenación.SelectedIndex = 0, My.Resources.Idiomas.ag.icq & Me.ctrDelClasificación.Text.Replace("\", "\\").Replace("'", "''") & My.Resources.Idiomas.ag.hmp, My.Resources.Idiomas.ag.icr & Me.ctrDelClasificación.Text.Replace("\", "\\").Replace("'", "''") & My.Resources.Idiomas.ag.hmp)
                End If

                If Not Me.ctrAlClasificación.Tag Is Nothing Then
                    ' Upper bounds use the value Folios.GetSiguienteFolio returns for the code,
                    ' wrapped in the ics or ict fragment. Because IIf evaluates both branches,
                    ' GetSiguienteFolio runs for both Código and Subcódigo.
                    strFiltroAl = IIf(Me.ctrOrdenación.SelectedIndex = 0, My.Resources.Idiomas.ag.ics & Core.Funciones.Folios.GetSiguienteFolio(Me.ctrAlClasificación.Tag.Código, True).Replace("\", "\\").Replace("'", "''") & My.Resources.Idiomas.ag.hmp, My.Resources.Idiomas.ag.ict & Core.Funciones.Folios.GetSiguienteFolio(Me.ctrAlClasificación.Tag.Subcódigo, True).Replace("\", "\\").Replace("'", "''") & My.Resources.Idiomas.ag.hmp)
                End If
                If strFiltroAl = My.Resources.Idiomas.ag.hen AndAlso Me.ctrAlClasificación.Text.Trim <> My.Resources.Idiomas.ag.hen Then
                    strFiltroAl = IIf(Me.ctrOrdenación.SelectedIndex = 0, My.Resources.Idiomas.ag.ics & Core.Funciones.Folios.GetSiguienteFolio(Me.ctrAlClasificación.Text, True).Replace("\", "\\").Replace("'", "''") & My.Resources.Idiomas.ag.hmp, My.Resources.Idiomas.ag.ict & Core.Funciones.Folios.GetSiguienteFolio(Me.ctrAlClasificación.Text, True).Replace("\", "\\").Replace("'", "''") & My.Resources.Idiomas.ag.hmp)
                End If

                ' Article bounds follow the same Tag-then-text rule, using the ifc and ifd
                ' fragments for the lower bound and ife and iff for the upper bound.
                If Not Me.ctrDelArtículo.Tag Is Nothing Then
                    strFiltroDelArticulo = IIf(Me.ctrOrdenación.SelectedIndex = 0, My.Resources.Idiomas.ag.ifc & CStr(Me.ctrDelArtículo.Tag.Código).Replace("\", "\\").Replace("'", "''") & My.Resources.Idiomas.ag.hmp, My.Resources.Idiomas.ag.ifd & CStr(Me.ctrDelArtículo.Tag.Subcódigo).Replace("\", "\\").Replace("'", "''") & My.Resources.Idiomas.ag.hmp)
                End If
                If strFiltroDelArticulo = My.Resources.Idiomas.ag.hen AndAlso Me.ctrDelArtículo.Text.Trim <> My.Resources.Idiomas.ag.hen Then
                    strFiltroDelArticulo = IIf(Me.ctrOrdenación.SelectedIndex = 0, My.Resources.Idiomas.ag.ifc & Me.ctrDelArtículo.Text.Replace("\", "\\").Replace("'", "''") & My.Resources.Idiomas.ag.hmp, My.Resources.Idiomas.ag.ifd & Me.ctrDelArtículo.Text.Replace("\", "\\").Replace("'", "''") & My.Resources.Idiomas.ag.hmp)
                End If

                If Not Me.ctrAlArtículo.Tag Is Nothing Then
                    strFiltroAlArticulo = IIf(Me.ctrOrdenación.SelectedIndex = 0, My.Resources.Idiomas.ag.ife & Core.Funciones.Folios.GetSiguienteFolio(Me.ctrAlArtículo.Tag.Código, True).Replace("\", "\\").Replace("'", "''") & My.Resources.Idiomas.ag.hmp, My.Resources.Idiomas.ag.iff & Core.Funciones.Folios.GetSiguienteFolio(Me.ctrAlArtículo.Tag.Subcódigo, True).Replace("\", "\\").Replace("'", "''") & My.Resources.Idiomas.ag.hmp)
                End If
                If strFiltroAlArticulo = My.Resources.Idiomas.ag.hen AndAlso Me.ctrAlArtículo.Text.Trim <> My.Resources.Idiomas.ag.hen Then
                    strFiltroAlArticulo = IIf(Me.ctrOrdenación.SelectedIndex = 0, My.Resources.Idiomas.ag.ife & Core.Funciones.Folios.GetSiguienteFolio(Me.ctrAlArtículo.Text, True).Replace("\", "\\").Replace("'", "''") & My.Resources.Idiomas.ag.hmp, My.Resources.Idiomas.ag.iff & Core.Funciones.Folios.GetSiguienteFolio(Me.ctrAlArtículo.Text, True).Replace("\", "\\").Replace("'", "''") & My.Resources.Idiomas.ag.hmp)
                End If

                ' The where clause starts from ifb, and each set filter is appended with the huq
                ' fragment before it, in the order lower classification, upper classification,
                ' lower article, upper article.
                If strFiltroDel <> My.Resources.Idiomas.ag.hen Then strSentenciaWhere &= My.Resources.Idiomas.ag.huq & strFiltroDel
                If strFiltroAl <> My.Resources.Idiomas.ag.hen Then strSentenciaWhere &= My.Resources.Idiomas.ag.huq & strFiltroAl
                If strFiltroDelArticulo <> My.Resources.Idiomas.ag.hen Then strSentenciaWhere &= My.Resources.Idiomas.ag.huq & strFiltroDelArticulo
                If strFiltroAlArticulo <> My.Resources.Idiomas.ag.hen Then strSentenciaWhere &= My.Resources.Idiomas.ag.huq & strFiltroAlArticulo

                Me.objRetorno.Parámetros.Where = strSentenciaWhere
                ' Only the listed indexes assign OrderBy; with index 0, Parámetros.OrderBy keeps
                ' whatever value it already had.
                Select Case True
                    Case Me.ctrOrdenación.SelectedIndex = 1 : Me.objRetorno.Parámetros.OrderBy = My.Resources.Idiomas.ag.ifg
                    Case Me.ctrOrdenación.SelectedIndex = 2 : Me.objRetorno.Parámetros.OrderBy = My.Resources.Idiomas.ag.ifh
                End Select

                ' The report query comes from Kits.Registro.GetSentenciaSelectForReports, called
                ' with Nothing, and is returned with the where clause built above.
                Me.objRetorno.ConsultaSql = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Kits.Registro.GetSentenciaSelectForReports(Nothing)

                ' The form goes back to an unmodified, unlocked state before DialogResult.Yes
                ' closes the modal dialog and lets the caller read objRetorno.
                Me.Modificado = False
                Me.DesbloquearControles(True)
                Me.ChangeProgresoControl(False, True)
                Me.ChangeNotificación(My.Resources.Idiomas.ag.hts)
                Me.Cursor = Cursors.Default
                Me.DialogResult = System.Windows.Forms.DialogResult.Yes

            Case sender Is Me.ctrCancelar
                ' Cancel closes the dialog without touching objRetorno, so any earlier values stay
                ' as they were.
                Me.DialogResult = DialogResult.Cancel

        End Select

    End Sub

#End Region

End Class
End Namespace
