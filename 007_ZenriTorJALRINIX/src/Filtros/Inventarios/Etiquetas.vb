' Builds the filter dialog for inventory label printing, where the user picks where labels come
' from (classification, article or document), an ordering, and code or folio bounds. On Accept it
' turns those choices into query pieces in objRetorno (WHERE, GROUP BY, ORDER BY, an initial
' statement and the report SELECT) plus the starting label number, then sets DialogResult. Load
' fills the fixed combo lists and Shown starts a background worker that reads movement
' configurations into ColeccionRequerimientos. The completion handler binds that collection to
' ctrTipo and selects defaults. Keyboard handlers move focus with Enter and open lookups with F6,
' and lookups store the chosen record in the field's Tag so Accept can prefer it over typed text.
Imports ZenriTor.JALRINIX.My.Resources
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes

Namespace Filtros.Inventarios
Public Class Etiquetas
    Inherits Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' Result object handed back to the caller after Accept; Shadows hides any base-class member of
    ''' the same name, so code that reaches this form through its base type sees the base member
    ''' rather than this one.
    ''' </summary>
    Public Shadows objRetorno As New Módulos.Aplicaciones.FiltrosReturn

    'Estas variables privadas almacenan objetos de tipo Coleccion con requerimientos precargados para
    'optimizar el uso de recursos
    Private ColeccionRequerimientos As New Database.Módulos.Inventarios.Configuración.Movimientos.Colección

    '******************************************************************************************************************************
    '******************************************************************************************************************************
    Public Sub New()
        ' The base constructor and InitializeComponent must run first, because InicializaControles
        ' and the icon assignments below touch designer-created controls.
        MyBase.New()
        Call InitializeComponent()

        'Inicializar controles
        Call InicializaControles()
        ' Only the five lookup fields get the 12x12 search icon; ctrTipo and ctrIniciarEtiqueta
        ' have no lookup button and are left alone.
        ctrDelClasificación.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(Iconos.Busqueda16, 12, 12)
        ctrAlClasificación.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(Iconos.Busqueda16, 12, 12)
        ctrDelArtículo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(Iconos.Busqueda16, 12, 12)
        ctrAlArtículo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(Iconos.Busqueda16, 12, 12)
        ctrDelFolio.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(Iconos.Busqueda16, 12, 12)
    End Sub

    '******************************************************************************************************************************
    '******************************************************************************************************************************
    Private Sub ctlFiltro_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The wait cursor stays on until RunWorkerCompleted sets Cursors.Default, whether loading
        ' succeeds or fails.
        Cursor = Cursors.WaitCursor

        'Se obtiene los niveles de acceso que tiene el usuario para las acciones especiales
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

        'Aquí se deshabilitan todas las posibilidades en el formulario antes de entrar a SoloLectura
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        ' Each right is granted only when the user's action parameters for ClaveAutorizada do not
        ' contain the matching constant, so the presence of the parameter switches the action off.
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        'Las actividades iniciales para preparar al formulario:
        'Deshabilitara los controles que permanecerán sin usar

        ControlesABloquear.Add(ctrPanelWorkArea)
        ' These panels are registered before the Shown handler calls BloquearControles, so the
        ' whole work area and button bar are disabled while the background load runs.
        ControlesABloquear.Add(ctrButtonsBar)

        ' Item order is meaningful: index 0 is by classification, 1 by article, 2 by document, and
        ' both ctlControl_TextChanged and the Accept handler switch on SelectedIndex with those
        ' numbers.
        With DirectCast(ctrOrigen, DevComponents.DotNetBar.Controls.ComboBoxEx)
            .Items.Add(Textos.Etiquetas_TipoDePartidaPorClasificación)
            .Items.Add(Textos.Etiquetas_TipoDePartidaPorArtículo)
            .Items.Add(Textos.Etiquetas_TipoDePartidaPorDocumento)
        End With

        ' Index 0 orders by code and 1 by name; the Accept handler uses index 0 to choose
        ' code-based conditions and any other index for name-based ones.
        With DirectCast(ctrOrdenación, DevComponents.DotNetBar.Controls.ComboBoxEx)
            .Items.Add(Textos.Etiquetas_TipoOrdenaciónPorCódigo)
            .Items.Add(Textos.Etiquetas_TipoOrdenaciónPorNombre)
        End With

        ' Showing and repainting inside Load makes the form visible before the Shown handler locks
        ' it and starts the background load.
        Show()
        Refresh()
    End Sub

    '******************************************************************************************************************************
    '******************************************************************************************************************************
    Private Sub InformesMovimientosDeInventario_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Locks the form and shows progress before the worker starts, so the user cannot edit
        ' fields while the type list is still empty.
        Call BloquearControles(True)
        Call ChangeProgresoControl(True, True)
        Call ChangeNotificación(Constantes.MensajeCargandoInformación)
        Refresh()

        'Ejecución de carga y grabación
        Dim arg As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}
        ' RunWorkerAsync throws if the worker is already running, so the start is skipped rather
        ' than failing when a load is still in progress.
        If Not ctrBackgroundWorker.IsBusy Then
            ctrBackgroundWorker.RunWorkerAsync(arg)
        End If
    End Sub

    '******************************************************************************************************************************
    '******************************************************************************************************************************
    Private Sub ctrCelda_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Enter is consumed here and turned into forward tab navigation across the filter fields;
        ' on ctrIniciarEtiqueta focus wraps back to ctrOrigen, and for any other active control
        ' Enter is swallowed without moving focus.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            Select Case True
                Case ActiveControl Is ctrOrigen
                    ProcessTabKey(True)

                Case ActiveControl Is ctrOrdenación
                    ProcessTabKey(True)

                Case ActiveControl Is ctrDelClasificación
                    ProcessTabKey(True)

                Case ActiveControl Is ctrAlClasificación
                    ProcessTabKey(True)

                Case ActiveControl Is ctrDelArtículo
                    ProcessTabKey(True)

                Case ActiveControl Is ctrAlArtículo
                    ProcessTabKey(True)

                Case ActiveControl Is ctrTipo
                    ProcessTabKey(True)

                Case ActiveControl Is ctrDelFolio
                    ProcessTabKey(True)

                Case ActiveControl Is ctrIniciarEtiqueta
                    ctrOrigen.Focus()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' F6 on a lookup field acts like clicking its search button, which runs
    ''' ctrBuscar_ButtonCustomClick for that field; F6 elsewhere is suppressed and does nothing.
    ''' </summary>
    Private Sub ctrCelda_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True

                Select Case True
                    Case ActiveControl Is ctrDelClasificación
                        ctrDelClasificación.PerformButtonCustomClick()

                    Case ActiveControl Is ctrAlClasificación
                        ctrAlClasificación.PerformButtonCustomClick()

                    Case ActiveControl Is ctrDelArtículo
                        ctrDelArtículo.PerformButtonCustomClick()

                    Case ActiveControl Is ctrAlArtículo
                        ctrAlArtículo.PerformButtonCustomClick()

                    Case ActiveControl Is ctrDelFolio
                        ctrDelFolio.PerformButtonCustomClick()
                End Select
        End Select
    End Sub

    '******************************************************************************************************************************
    '******************************************************************************************************************************
    Private Sub Etiquetas_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    End Sub

    '******************************************************************************************************************************
    '******************************************************************************************************************************
    Private Sub ctlFiltro_DatabaseActionChanged() Handles Me.DatabaseActionChanged
    End Sub

    '******************************************************************************************************************************
    '******************************************************************************************************************************
    Private Sub ctlFiltro_OnDatabaseTrapError(Mensaje As String)
        Exit Sub
    End Sub

    '******************************************************************************************************************************
    '******************************************************************************************************************************
    Private Sub ChangeAcciones(Optional ByVal Guardar As Boolean = True, Optional ByVal Cancelar As Boolean = True, Optional ByVal Nuevo As Boolean = True, Optional ByVal Editar As Boolean = True, Optional ByVal Eliminar As Boolean = True, Optional ByVal Buscar As Boolean = True, Optional ByVal Imprimir As Boolean = True) Handles Me.ToolBarItemActionChange
        ' Raised through ToolBarItemActionChange; the form's Aceptar and Cancelar buttons mirror
        ' the Save and Close toolbar items, and hidden toolbar items stay disabled whatever
        ' argument is passed.
        ctrToolItemSave.Enabled = Guardar
        ctrAceptar.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = Cancelar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, Nuevo)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Eliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Imprimir)
    End Sub

    '******************************************************************************************************************************
    '******************************************************************************************************************************
    Private Sub ctrBuscar_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrAlArtículo.ButtonCustomClick, ctrDelArtículo.ButtonCustomClick, ctrDelClasificación.ButtonCustomClick, ctrAlClasificación.ButtonCustomClick, ctrDelFolio.ButtonCustomClick
        ' Late-bound check: the lookup opens only when the sender's Value reports IsEmpty,
        ' otherwise the click is ignored.
        If Not sender.Value.IsEmpty Then Exit Sub

        'Abrir formulario de búsqueda para localizar las coincidencias
        Select Case True
            Case sender Is ctrDelClasificación, sender Is ctrAlClasificación
                Dim Registro As New Clasificaciones.Registro
                ' A Nothing result or a record with an empty code leaves the field, its Tag and
                ' focus unchanged.
                Registro = Búsquedas.BuscarRegistro(Me, AplicacionesEnum.INVCLF, Core.Database.Enumeraciones.ModificadoresSqlEnum.StartString, Textos.ctrBusquedaClasificaciones, 0, Constantes.ValorCampoVacio, False)
                'Buscar y si es correcto entonces colocarlo en la columna de la izquierda
                If Not Registro Is Nothing Then
                    If Not Registro.Código = Constantes.ValorCampoVacio Then
                        ' Text is set before Tag on purpose: changing Text can raise
                        ' ctlControl_TextChanged, which clears the Tag, so assigning Tag
                        ' afterwards keeps the chosen record.
                        sender.Text = Registro.Código
                        sender.Tag = Registro

                        'Si es el primer código entonces el mismo del segundo
                        If sender Is ctrDelClasificación AndAlso ctrAlClasificación.Text = Constantes.ValorCampoVacio Then
                            ' When the lower bound is picked and the upper bound is still empty,
                            ' the same record is copied there, so one lookup yields a single-value
                            ' range, e.g. picking code A sets both ends to A.
                            ctrAlClasificación.Text = Registro.Código
                            ctrAlClasificación.Tag = Registro
                            ctrAlClasificación.Text = Registro.Código
                        End If
                        ' Simulating Enter moves focus to the next field exactly as if the user
                        ' had pressed it.
                        ctrCelda_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                    End If
                End If
            Case sender Is ctrDelArtículo, sender Is ctrAlArtículo
                Dim Registro As New Database.Módulos.Inventarios.Artículos.Registro
                Registro = Búsquedas.BuscarRegistro(Me, AplicacionesEnum.INVART, Core.Database.Enumeraciones.ModificadoresSqlEnum.StartString, Textos.ctrBusquedaArtículos, 0, Constantes.ValorCampoVacio, False)
                'Buscar y si es correcto entonces colocarlo en la columna de la izquierda
                If Not Registro Is Nothing Then
                    If Not Registro.Código = Constantes.ValorCampoVacio Then
                        sender.Text = Registro.Código
                        sender.Tag = Registro

                        'Si es el primer código entonces el mismo del segundo
                        If sender Is ctrDelArtículo AndAlso ctrAlArtículo.Text = Constantes.ValorCampoVacio Then
                            ctrAlArtículo.Text = Registro.Código
                            ctrAlArtículo.Tag = Registro
                            ctrAlArtículo.Text = Registro.Código
                        End If
                        ctrCelda_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                    End If
                End If
            Case sender Is ctrDelFolio
                Dim Registro As New Database.Módulos.Inventarios.Documentos.Registro
                ' The document lookup is narrowed by the selected movement type, so it needs
                ' ctrTipo to have a selected item, which exists only after the background load has
                ' bound the list.
                Registro = Búsquedas.BuscarRegistro(Me, AplicacionesEnum.INVDOC, Core.Database.Enumeraciones.ModificadoresSqlEnum.StartString, Textos.ctrBusquedaDocumentos, CInt(ctrTipo.SelectedItem.Codigo), Constantes.ValorCampoVacio, False)

                'Buscar y si es correcto entonces colocarlo en la columna de la izquierda
                If Not Registro Is Nothing Then
                    If Not Registro.Folio = Constantes.ValorCampoVacio Then
                        sender.Text = Registro.Folio
                        sender.Tag = Registro
                        ctrCelda_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(Keys.Enter)))
                    End If
                End If
        End Select
    End Sub

    '******************************************************************************************************************************
    '******************************************************************************************************************************
    Private Sub ctlControl_GotFocus(sender As Object, e As EventArgs) Handles ctrOrdenación.GotFocus, ctrAlArtículo.GotFocus, ctrDelArtículo.GotFocus, ctrDelClasificación.GotFocus, ctrAlClasificación.GotFocus, ctrOrigen.GotFocus, ctrDelFolio.GotFocus
        ' The character counter applies only to text-box controls; for 3 characters in a field
        ' with MaxLength 20 it shows 3, the CaracteresDisponibles text and 20.
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.CaracteresDisponibles & FormatNumber(sender.MaxLength, 0)
            If Not ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = True
                ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    '******************************************************************************************************************************
    '******************************************************************************************************************************
    Private Sub ctlControl_LostFocus(sender As Object, e As EventArgs) Handles ctrOrdenación.LostFocus, ctrAlArtículo.LostFocus, ctrDelArtículo.LostFocus, ctrDelClasificación.LostFocus, ctrAlClasificación.LostFocus, ctrOrigen.LostFocus, ctrDelFolio.LostFocus
        ' RecalcLayout runs only when visibility actually changes, to avoid relaying out the
        ' status bar on every focus move.
        If ctrStatusBarCaracteresDisponibles.Visible Then
            ctrStatusBarCaracteresDisponibles.Visible = False
            ctrStatusBar.RecalcLayout()
        End If

        'Validar en los controles de Folios los movimientos con ceros a la izquierda
        If sender Is ctrDelFolio AndAlso ctrDelFolio.Text.Trim <> Constantes.ValorCampoVacio Then
            ' Left-pads the trimmed folio with zeros to MaxLength by taking the rightmost
            ' characters, e.g. MaxLength 8 and input 123 become 00000123; an empty folio is left
            ' as is.
            ctrDelFolio.Text = Strings.Right(New String("0"c, ctrDelFolio.MaxLength) & ctrDelFolio.Text.Trim, ctrDelFolio.MaxLength)
        End If
    End Sub

    '******************************************************************************************************************************
    '******************************************************************************************************************************
    Private Sub ctlControl_TextChanged(sender As Object, e As EventArgs) Handles ctrOrdenación.SelectedIndexChanged, ctrAlArtículo.TextChanged, ctrDelArtículo.TextChanged, ctrDelClasificación.TextChanged, ctrAlClasificación.TextChanged, ctrOrigen.SelectedIndexChanged, ctrDelFolio.TextChanged
        ' Late-bound guard: changes are handled only when the sender's IsTransaminingText is true,
        ' otherwise the handler leaves Modificado and the panels untouched.
        If Not sender.IsTransaminingText Then Exit Sub

        'Hubo un cambio en los controles, por lo tanto realizamos la actividad de modificado
        Modificado = True

        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.CaracteresDisponibles & FormatNumber(sender.MaxLength, 0)
        End If
        ChangeNotificación(Constantes.MensajeEsperandoDeInformación)

        Select Case True
            Case sender Is ctrOrigen
                Select Case ctrOrigen.SelectedIndex
                    ' Classification and article filters share the articles panel; both panels are
                    ' placed at the same point so whichever is visible occupies the same area.
                    Case 0, 1 'Filtrar por Clasificación o por Artículo
                        ctrOrdenación.Enabled = True
                        ctrPanelDocumentos.Visible = False
                        ctrPanelArtículos.Location = New Drawing.Point(24, 108)
                        ctrPanelArtículos.Visible = True

                    Case 2 'Filtrar por Documentos
                        ctrOrdenación.Enabled = False
                        ctrPanelArtículos.Visible = False
                        ctrPanelDocumentos.Location = New Drawing.Point(24, 108)
                        ctrPanelDocumentos.Visible = True
                End Select

            Case sender Is ctrOrdenación

            Case sender Is ctrDelClasificación
                ' Typing into a lookup field discards the previously chosen record, so Accept
                ' falls back to the typed text instead of a stale Tag.
                ctrDelClasificación.Tag = Nothing

            Case sender Is ctrAlClasificación
                ctrAlClasificación.Tag = Nothing

            Case sender Is ctrDelArtículo
                ctrDelArtículo.Tag = Nothing

            Case sender Is ctrAlArtículo
                ctrAlArtículo.Tag = Nothing

            Case sender Is ctrTipo

            Case sender Is ctrDelFolio
                ctrDelFolio.Tag = Nothing
        End Select

        ' Accept is always available for the classification and article origins, but for documents
        ' it needs a non-blank starting folio.
        Select Case ctrOrigen.SelectedIndex
            Case 0, 1 'Filtrar por Clasificación o por Artículo
                ctrAceptar.Enabled = True

            Case 2 'Filtrar por Documentos
                ctrAceptar.Enabled = (ctrDelFolio.Text.Trim.Length > 0)
        End Select
    End Sub

    '******************************************************************************************************************************
    '******************************************************************************************************************************
    Private Sub ctrToolItemAceptar_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrAceptar.Click
        ' Late-bound check: the handler continues only when the sender's ButtonItem value is true.
        If Not sender.ButtonItem Then Exit Sub

        Select Case True
            Case sender Is ctrAceptar
                'Bloquear los controles antes de iniciar con la grabación
                Call BloquearControles(True)
                Call ChangeProgresoControl(True, True)
                Call ChangeNotificación(Constantes.MensajeGrabandoInformación)
                Refresh()
                Cursor = Cursors.WaitCursor

                ' Origins 0 and 1 build the same four bounds from both the classification and
                ' article ranges and differ only in the initial statement placed in
                ' ConsultaInicial.
                Select Case ctrOrigen.SelectedIndex
                    Case 0 'Filtrar por Clasificación
                        Dim CondiciónInicialDuda1 As String = Constantes.ValorCampoVacio
                        Dim CondiciónFinDuda1 As String = Constantes.ValorCampoVacio
                        Dim CondiciónInicialDuda2 As String = Constantes.ValorCampoVacio
                        Dim CondiciónFinDuda2 As String = Constantes.ValorCampoVacio
                        Dim TextoCondición As String = Constantes.ValorCampoVacio

                        ' Each bound prefers the record in Tag (set by a lookup) and falls back to
                        ' the typed text only when no Tag produced a condition; ordering index 0
                        ' compares codes, any other index compares names.
                        If ctrDelClasificación.Tag IsNot Nothing Then
                            CondiciónInicialDuda1 = IIf(ctrOrdenación.SelectedIndex = 0, Textos.CondicionClasificación1 & EscaparSql(ctrDelClasificación.Tag.Codigo) & Textos.CondicionClasificación2, Textos.CondicionClasificación3 & EscaparSql(ctrDelClasificación.Tag.Nombre) & Textos.CondicionClasificación2)
                        End If
                        If CondiciónInicialDuda1 = Constantes.ValorCampoVacio AndAlso ctrDelClasificación.Text.Trim <> Constantes.ValorCampoVacio Then
                            'Clasificación Desde
                            CondiciónInicialDuda1 = IIf(ctrOrdenación.SelectedIndex = 0, Textos.CondicionClasificación1 & EscaparSql(ctrDelClasificación.Text) & Textos.CondicionClasificación2, Textos.CondicionClasificación3 & EscaparSql(ctrDelClasificación.Text) & Textos.CondicionClasificación2)
                        End If

                        If ctrAlClasificación.Tag IsNot Nothing Then
                            ' Upper bounds run the value through GetSiguienteFolio before escaping
                            ' and use the fourth and fifth condition texts instead of the first
                            ' and third, so the lower and upper ends are built differently.
                            CondiciónFinDuda1 = IIf(ctrOrdenación.SelectedIndex = 0, Textos.CondicionClasificación4 & EscaparSql(Core.Funciones.Folios.GetSiguienteFolio(ctrAlClasificación.Tag.Codigo, True)) & Textos.CondicionClasificación2, Textos.CondicionClasificación5 & EscaparSql(Core.Funciones.Folios.GetSiguienteFolio(ctrAlClasificación.Tag.Nombre, True)) & Textos.CondicionClasificación2)
                        End If
                        If CondiciónFinDuda1 = Constantes.ValorCampoVacio AndAlso ctrAlClasificación.Text.Trim <> Constantes.ValorCampoVacio Then
                            'Clasificación Hasta
                            CondiciónFinDuda1 = IIf(ctrOrdenación.SelectedIndex = 0, Textos.CondicionClasificación4 & EscaparSql(Core.Funciones.Folios.GetSiguienteFolio(ctrAlClasificación.Text, True)) & Textos.CondicionClasificación2, Textos.CondicionClasificación5 & EscaparSql(Core.Funciones.Folios.GetSiguienteFolio(ctrAlClasificación.Text, True)) & Textos.CondicionClasificación2)
                        End If

                        If ctrDelArtículo.Tag IsNot Nothing Then
                            CondiciónInicialDuda2 = IIf(ctrOrdenación.SelectedIndex = 0, Textos.CondicionArtículos1 & EscaparSql(ctrDelArtículo.Tag.Codigo) & Textos.CondicionArtículos2, Textos.CondicionArtículos3 & EscaparSql(ctrDelArtículo.Tag.Nombre) & Textos.CondicionArtículos2)
                        End If
                        If CondiciónInicialDuda2 = Constantes.ValorCampoVacio AndAlso ctrDelArtículo.Text.Trim <> Constantes.ValorCampoVacio Then
                            'Artículo Desde
                            CondiciónInicialDuda2 = IIf(ctrOrdenación.SelectedIndex = 0, Textos.CondicionArtículos1 & EscaparSql(ctrDelArtículo.Text) & Textos.CondicionArtículos2, Textos.CondicionArtículos3 & EscaparSql(ctrDelArtículo.Text) & Textos.CondicionArtículos2)
                        End If

                        If ctrAlArtículo.Tag IsNot Nothing Then
                            CondiciónFinDuda2 = IIf(ctrOrdenación.SelectedIndex = 0, Textos.CondicionArtículos4 & EscaparSql(Core.Funciones.Folios.GetSiguienteFolio(ctrAlArtículo.Tag.Codigo, True)) & Textos.CondicionArtículos2, Textos.CondicionArtículos5 & EscaparSql(Core.Funciones.Folios.GetSiguienteFolio(ctrAlArtículo.Tag.Nombre, True)) & Textos.CondicionArtículos2)
                        End If
                        If CondiciónFinDuda2 = Constantes.ValorCampoVacio AndAlso ctrAlArtículo.Text.Trim <> Constantes.ValorCampoVacio Then
                            'Artículo Hasta
                            CondiciónFinDuda2 = IIf(ctrOrdenación.SelectedIndex = 0, Textos.CondicionArtículos4 & EscaparSql(Core.Funciones.Folios.GetSiguienteFolio(ctrAlArtículo.Text, True)) & Textos.CondicionArtículos2, Textos.CondicionArtículos5 & EscaparSql(Core.Funciones.Folios.GetSiguienteFolio(ctrAlArtículo.Text, True)) & Textos.CondicionArtículos2)
                        End If

                        ' Non-empty bounds are joined with SQLAND in a fixed order: classification
                        ' from, classification to, article from, article to; e.g. with only
                        ' classification from and article to set the result is the first
                        ' condition, SQLAND, then the fourth.
                        TextoCondición = CondiciónInicialDuda1
                        If CondiciónFinDuda1 <> Constantes.ValorCampoVacio Then
                            TextoCondición = IIf(TextoCondición = Constantes.ValorCampoVacio, CondiciónFinDuda1, TextoCondición & Textos.SQLAND & CondiciónFinDuda1)
                        End If
                        If CondiciónInicialDuda2 <> Constantes.ValorCampoVacio Then
                            TextoCondición = IIf(TextoCondición = Constantes.ValorCampoVacio, CondiciónInicialDuda2, TextoCondición & Textos.SQLAND & CondiciónInicialDuda2)
                        End If
                        If CondiciónFinDuda2 <> Constantes.ValorCampoVacio Then
                            TextoCondición = IIf(TextoCondición = Constantes.ValorCampoVacio, CondiciónFinDuda2, TextoCondición & Textos.SQLAND & CondiciónFinDuda2)
                        End If

                        ' With no bounds at all a fixed pair of condition texts is used, otherwise
                        ' one more fixed text is appended to the joined bounds.
                        If TextoCondición = Constantes.ValorCampoVacio Then
                            TextoCondición = Textos.CondicionArtículos6 + Textos.CondicionArtículos7
                        Else
                            TextoCondición += Textos.CondicionArtículos8
                        End If

                        If TextoCondición <> Constantes.ValorCampoVacio Then
                            objRetorno.Parámetros.Where = TextoCondición
                        End If
                        ' Rows are grouped by article code; ORDER BY is set only for ordering
                        ' index 1 (name), otherwise it keeps whatever objRetorno already holds.
                        objRetorno.Parámetros.GroupBy = Database.Módulos.Inventarios.Artículos.Campos.Codigo.Value
                        Select Case True
                            Case ctrOrdenación.SelectedIndex = 1
                                objRetorno.Parámetros.OrderBy = Database.Módulos.Inventarios.Artículos.Campos.Nombre.Value

                            Case ctrOrdenación.SelectedIndex = 2
                                objRetorno.Parámetros.OrderBy = Database.Módulos.Inventarios.Artículos.Campos.Descripcion.Value
                        End Select

                        'La sentencia inicial
                        objRetorno.ConsultaInicial = Textos.SQLRecibo1
                        'Recuperar el query
                        objRetorno.ConsultaSql = Database.Módulos.Inventarios.Artículos.Registro.GetSentenciaSelectForReports(Nothing, 1, True)

                    ' Same bound-building and joining steps as the classification origin; only the
                    ' initial statement differs.
                    Case 1 'Filtrar por Artículo
                        Dim CondiciónInicialDuda1 As String = Constantes.ValorCampoVacio
                        Dim CondiciónFinDuda1 As String = Constantes.ValorCampoVacio
                        Dim CondiciónInicialDuda2 As String = Constantes.ValorCampoVacio
                        Dim CondiciónFinDuda2 As String = Constantes.ValorCampoVacio
                        Dim TextoCondición As String = Constantes.ValorCampoVacio

                        If ctrDelClasificación.Tag IsNot Nothing Then
                            CondiciónInicialDuda1 = IIf(ctrOrdenación.SelectedIndex = 0, Textos.CondicionClasificación1 & EscaparSql(ctrDelClasificación.Tag.Codigo) & Textos.CondicionClasificación2, Textos.CondicionClasificación3 & EscaparSql(ctrDelClasificación.Tag.Nombre) & Textos.CondicionClasificación2)
                        End If
                        If CondiciónInicialDuda1 = Constantes.ValorCampoVacio AndAlso ctrDelClasificación.Text.Trim <> Constantes.ValorCampoVacio Then
                            'Clasificación Desde
                            CondiciónInicialDuda1 = IIf(ctrOrdenación.SelectedIndex = 0, Textos.CondicionClasificación1 & EscaparSql(ctrDelClasificación.Text) & Textos.CondicionClasificación2, Textos.CondicionClasificación3 & EscaparSql(ctrDelClasificación.Text) & Textos.CondicionClasificación2)
                        End If

                        If ctrAlClasificación.Tag IsNot Nothing Then
                            CondiciónFinDuda1 = IIf(ctrOrdenación.SelectedIndex = 0, Textos.CondicionClasificación4 & EscaparSql(Core.Funciones.Folios.GetSiguienteFolio(ctrAlClasificación.Tag.Codigo, True)) & Textos.CondicionClasificación2, Textos.CondicionClasificación5 & EscaparSql(Core.Funciones.Folios.GetSiguienteFolio(ctrAlClasificación.Tag.Nombre, True)) & Textos.CondicionClasificación2)
                        End If
                        If CondiciónFinDuda1 = Constantes.ValorCampoVacio AndAlso ctrAlClasificación.Text.Trim <> Constantes.ValorCampoVacio Then
                            'Clasificación Hasta
                            CondiciónFinDuda1 = IIf(ctrOrdenación.SelectedIndex = 0, Textos.CondicionClasificación4 & EscaparSql(Core.Funciones.Folios.GetSiguienteFolio(ctrAlClasificación.Text, True)) & Textos.CondicionClasificación2, Textos.CondicionClasificación5 & EscaparSql(Core.Funciones.Folios.GetSiguienteFolio(ctrAlClasificación.Text, True)) & Textos.CondicionClasificación2)
                        End If

                        If ctrDelArtículo.Tag IsNot Nothing Then
                            CondiciónInicialDuda2 = IIf(ctrOrdenación.SelectedIndex = 0, Textos.CondicionArtículos1 & EscaparSql(ctrDelArtículo.Tag.Codigo) & Textos.CondicionArtículos2, Textos.CondicionArtículos3 & EscaparSql(ctrDelArtículo.Tag.Nombre) & Textos.CondicionArtículos2)
                        End If
                        If CondiciónInicialDuda2 = Constantes.ValorCampoVacio AndAlso ctrDelArtículo.Text.Trim <> Constantes.ValorCampoVacio Then
                            'Artículo Desde
                            CondiciónInicialDuda2 = IIf(ctrOrdenación.SelectedIndex = 0, Textos.CondicionArtículos1 & EscaparSql(ctrDelArtículo.Text) & Textos.CondicionArtículos2, Textos.CondicionArtículos3 & EscaparSql(ctrDelArtículo.Text) & Textos.CondicionArtículos2)
                        End If

                        If ctrAlArtículo.Tag IsNot Nothing Then
                            CondiciónFinDuda2 = IIf(ctrOrdenación.SelectedIndex = 0, Textos.CondicionArtículos4 & EscaparSql(Core.Funciones.Folios.GetSiguienteFolio(ctrAlArtículo.Tag.Codigo, True)) & Textos.CondicionArtículos2, Textos.CondicionArtículos5 & EscaparSql(Core.Funciones.Folios.GetSiguienteFolio(ctrAlArtículo.Tag.Nombre, True)) & Textos.CondicionArtículos2)
                        End If
                        If CondiciónFinDuda2 = Constantes.ValorCampoVacio AndAlso ctrAlArtículo.Text.Trim <> Constantes.ValorCampoVacio Then
                            'Artículo Hasta
                            CondiciónFinDuda2 = IIf(ctrOrdenación.SelectedIndex = 0, Textos.CondicionArtículos4 & EscaparSql(Core.Funciones.Folios.GetSiguienteFolio(ctrAlArtículo.Text, True)) & Textos.CondicionArtículos2, Textos.CondicionArtículos5 & EscaparSql(Core.Funciones.Folios.GetSiguienteFolio(ctrAlArtículo.Text, True)) & Textos.CondicionArtículos2)
                        End If

                        ' Joined in the same fixed order as the classification origin:
                        ' classification from, classification to, article from, article to.
                        TextoCondición = CondiciónInicialDuda1
                        If CondiciónFinDuda1 <> Constantes.ValorCampoVacio Then
                            TextoCondición = IIf(TextoCondición = Constantes.ValorCampoVacio, CondiciónFinDuda1, TextoCondición & Textos.SQLAND & CondiciónFinDuda1)
                        End If
                        If CondiciónInicialDuda2 <> Constantes.ValorCampoVacio Then
                            TextoCondición = IIf(TextoCondición = Constantes.ValorCampoVacio, CondiciónInicialDuda2, TextoCondición & Textos.SQLAND & CondiciónInicialDuda2)
                        End If
                        If CondiciónFinDuda2 <> Constantes.ValorCampoVacio Then
                            TextoCondición = IIf(TextoCondición = Constantes.ValorCampoVacio, CondiciónFinDuda2, TextoCondición & Textos.SQLAND & CondiciónFinDuda2)
                        End If

                        ' An empty filter again falls back to the fixed pair of condition texts,
                        ' and a non-empty one gets the same closing text appended.
                        If TextoCondición = Constantes.ValorCampoVacio Then
                            TextoCondición = Textos.CondicionArtículos6 + Textos.CondicionArtículos7
                        Else
                            TextoCondición += Textos.CondicionArtículos8
                        End If

                        If TextoCondición <> Constantes.ValorCampoVacio Then
                            objRetorno.Parámetros.Where = TextoCondición
                        End If
                        ' Grouped by article code, with ORDER BY set only when sorting by name.
                        objRetorno.Parámetros.GroupBy = Database.Módulos.Inventarios.Artículos.Campos.Codigo.Value
                        Select Case True
                            Case ctrOrdenación.SelectedIndex = 1
                                objRetorno.Parámetros.OrderBy = Database.Módulos.Inventarios.Artículos.Campos.Nombre.Value

                            Case ctrOrdenación.SelectedIndex = 2
                                objRetorno.Parámetros.OrderBy = Database.Módulos.Inventarios.Artículos.Campos.Descripcion.Value
                        End Select

                        'La sentencia inicial
                        objRetorno.ConsultaInicial = Textos.SQLRecibo2
                        'Recuperar el query
                        objRetorno.ConsultaSql = Database.Módulos.Inventarios.Artículos.Registro.GetSentenciaSelectForReports(Nothing, 1, True)

                    ' The document origin filters from the typed starting folio upward; the folio
                    ' text is escaped, while the branch code and selected type code go in as they
                    ' are.
                    Case 2 'Filtrar por Documento
                        Dim Condicion As String = Constantes.ValorCampoVacio
                        Condicion = Textos.CondicionMayorOIgual & EscaparSql(ctrDelFolio.Text) & Textos.CondicionFolio1

                        ' The WHERE starts with the working branch and the selected movement type,
                        ' and the folio condition is appended after it.
                        objRetorno.Parámetros.Where = Textos.CondicionSucursal1 & EstructuraGlobal.SucursalDeTrabajo.Código & Textos.CondicionSucursal2 & ctrTipo.SelectedItem.Codigo & Textos.CondicionSucursal3

                        If Condicion <> Constantes.ValorCampoVacio Then
                            objRetorno.Parámetros.Where += Textos.CondicionArtículos8 & Condicion & Textos.CondicionSucursal3
                        End If

                        ' Document rows are both grouped and ordered by movement type id, and the
                        ' SELECT comes from the document lines record rather than the article
                        ' record.
                        objRetorno.Parámetros.GroupBy = Database.Módulos.Inventarios.Documentos.Campos.TipoId.Value
                        objRetorno.Parámetros.OrderBy = Database.Módulos.Inventarios.Documentos.Campos.TipoId.Value

                        'La sentencia inicial
                        objRetorno.ConsultaInicial = Textos.SQLRecibo3
                        'Recuperar el query
                        objRetorno.ConsultaSql = Database.Módulos.Inventarios.Documentos.Renglones.Registro.GetSentenciaSelectForReports(Nothing)
                End Select

                ' Starting label position for the printout; CInt rounds a fractional value to the
                ' nearest integer, with halves going to the even number.
                objRetorno.IniciarEnEtiqueta = CInt(ctrIniciarEtiqueta.Value)

                ' Clearing Modificado before setting DialogResult marks the filter as consumed, so
                ' the form does not count as having unsaved changes.
                Modificado = False

                Call DesbloquearControles(True)
                Call ChangeProgresoControl(False, True)
                Call ChangeNotificación(Constantes.MensajeEsperandoDeInformación)
                Cursor = Cursors.Default

                ' Setting DialogResult on a modal form closes it; the caller then reads objRetorno
                ' only for Yes, and Cancel leaves it unread.
                DialogResult = DialogResult.Yes
            Case sender Is ctrCancelar
                DialogResult = DialogResult.Cancel
        End Select
    End Sub

    '******************************************************************************************************************************
    '******************************************************************************************************************************
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        ' Runs on a worker thread, so it only fills ColeccionRequerimientos and touches no
        ' controls; binding to ctrTipo waits for RunWorkerCompleted on the UI thread.
        Dim Argumentos As Clases.BackgroundWorker.Argumentos = DirectCast(e.Argument, Clases.BackgroundWorker.Argumentos)
        Try

            '************************************************************************
            'Rescatar la información necesaria
            '************************************************************************

            Select Case Argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    ' Loads the movement configurations matching
                    ' CondicionExistenciaMovimientoConFormato, ordered by code, into the
                    ' collection later bound to ctrTipo.
                    Call ColeccionRequerimientos.FillRecords(New Core.Database.Parámetros With {.Where = Textos.CondicionExistenciaMovimientoConFormato, .OrderBy = Database.Módulos.Inventarios.Configuración.Movimientos.Campos.Codigo.Value})
            End Select

            '************************************************************************
            'Asignar el resultado logrado para la próxima etapa del evento
            '************************************************************************
            Argumentos.OperaciónCorrecta = True
            e.Result = Argumentos

        Catch ex As Exception
            ' Exceptions are packed into the argument object instead of rethrown, so the
            ' completion handler can read e.Result; reading e.Result when e.Error is set would
            ' throw instead.
            Argumentos.Excepción = ex
            Argumentos.HasExcepción = True
            Argumentos.OperaciónCorrecta = False
            e.Result = Argumentos
        End Try
    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        ' Always a Clases.BackgroundWorker.Argumentos, because DoWork sets e.Result on both its
        ' success and its failure paths.
        Dim Argumentos As Clases.BackgroundWorker.Argumentos = DirectCast(e.Result, Clases.BackgroundWorker.Argumentos)
        If Argumentos.OperaciónCorrecta Then
            Modificado = False

            Call ChangeProgresoControl(False, True)
            Call DesbloquearControles(True)

            Select Case Argumentos.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                    '******************************************************************************************************
                    '******************************************************************************************************

                    DirectCast(ctrTipo, DevComponents.DotNetBar.Controls.ComboBoxEx).DisplayMember = "Nombre"
                    DirectCast(ctrTipo, DevComponents.DotNetBar.Controls.ComboBoxEx).ValueMember = "Codigo"
                    DirectCast(ctrTipo, DevComponents.DotNetBar.Controls.ComboBoxEx).DataSource = ColeccionRequerimientos

                    ' Selecting an origin can raise ctlControl_TextChanged, which shows the
                    ' matching panel and sets whether Accept is enabled; the default is the
                    ' classification origin ordered by name.
                    DirectCast(ctrOrigen, DevComponents.DotNetBar.Controls.ComboBoxEx).SelectedIndex = 0
                    DirectCast(ctrOrdenación, DevComponents.DotNetBar.Controls.ComboBoxEx).SelectedIndex = 1

                    ctrOrigen.Focus()

                    'Ajustes finales
                    Call ChangeNotificación(Constantes.MensajeEsperandoDeInformación)
                    Cursor = Cursors.Default
                    ' Leaving here on success skips the closing block at the end, which is
                    ' therefore reached only when the load failed.
                    Exit Sub
            End Select

        ElseIf Argumentos.HasExcepción Then
            ' MySQL errors and any other exception unlock the form and are shown to the user,
            ' and then fall through to close it.
            If TypeOf Argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                'Si hay error en el proceso entonces deshabilitar las opciones adecuadas
                Call ChangeNotificación(Constantes.MensajeEsperandoDeInformación)

                ' For MySQL exceptions the form is unlocked and the full database error is shown
                ' before the form closes below.
                Call ChangeProgresoControl(False, True)
                Call DesbloquearControles(True)
                Cursor = Cursors.Default

                'Imprimir el error completo
                Call Mensajes.ShowErrorMessage(DirectCast(Argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Constantes.TituloMensajeFallaEliminación, True, Nothing, 0)
            Else
                'Si hay error en el proceso entonces deshabilitar las opciones adecuadas
                Call ChangeNotificación(Constantes.MensajeEsperandoDeInformación)

                ' Any other exception is unlocked and reported the same way, using the general
                ' error overload.
                Call ChangeProgresoControl(False, True)
                Call DesbloquearControles(True)
                Cursor = Cursors.Default
                Call Mensajes.ShowErrorMessage(Argumentos.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, Constantes.TituloMensajeFallaEliminación, True, Nothing, 0)
            End If
        End If

        ' A failed load marks the action as Grabado and closes the filter, so the caller never
        ' works with an empty type list.
        Select Case Argumentos.Operación
            Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
                DatabaseAcción = DatabaseAcciónEnum.Grabado
                Close()
        End Select
    End Sub

    '******************************************************************************************************************************
    '******************************************************************************************************************************
    Private Function EscaparSql(Valor As String) As String
        ' Nothing is passed through unchanged; otherwise MySqlHelper.EscapeString escapes quotes
        ' and other special characters so the value can sit inside a quoted SQL literal in the
        ' concatenated conditions.
        If Valor Is Nothing Then Return Valor
        Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(Valor)
    End Function
End Class
End Namespace
