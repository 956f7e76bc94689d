Imports ZenriTor.Core.Forms.Controles
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Office
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.Core
Imports DevComponents.DotNetBar.Controls
Imports System.Windows.Forms
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.Core.Funciones.Cadenas
Imports Aplicaciones = ZenriTor.JALRINIX.Módulos.Aplicaciones

Namespace Filtros.Inventarios
''' <summary>
''' Dialog that returns the report query for one price list. Continuar fills objRetorno and closes
''' with DialogResult.Yes rather than OK. Cancelar closes with Cancel.
''' </summary>
Public Class ListaDePrecios
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Variables"

    'Clase con la cual se devuelve el patron de búsqueda
    Public objRetorno As New FiltrosReturn

#End Region

#Region "Constructores"

    Public Sub New()

        'Inicializar Componentes
        InitializeComponent()

        'Inicializa los controles para hacer seguimientos con ellos
        Me.InicializaControles()

        ' This must run after InitializeComponent, because ctrDelLista does not exist before it.
        ' The search icon is scaled to 12x12 to fit the button.
        DirectCast(Me.ctrDelLista, SearchTextBoxX).ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.search, 12, 12)

    End Sub

#End Region

#Region "Eventos..."

#Region "Interface Events..."

    ''' <summary>
    ''' A right is granted when its parameter is absent from the user's list for ClaveAutorizada. A
    ''' listed parameter denies the action.
    ''' </summary>
    Private Sub ListaDePrecios_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Ventanas: Modificamos el puntero del mouse para que senale que estamos trabajando
        Me.Cursor = Cursors.WaitCursor

        'Agregamos las acciones tipo ESPECIAL que posee el usuario 
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(Me.ClaveAutorizada)

        'Seguridad: Obtenemos el estado del permiso del usuario para todas las acciones posibles en este catálogo

        'CanAddNew 
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroAgregar)

        'CanEdit
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEditar)

        'CanDelete 
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(Me.ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        'Agregar los controles que bloquearan la interface durante tareas especiales y sobre los cuales se agregara seguridad.
        '-----------------------------------------------------------------------------------------------------------------
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ' These are the containers that BloquearControles locks while Continuar builds the query.
        Me.ControlesABloquear.Add(ctrButtonsBar)

        'Mostrar el formulario
        Me.Show()

        'Refrescar formulario
        Me.Refresh()

    End Sub

    ''' <summary>
    ''' Continuar starts disabled. Only the validation in ctrCodigo_TextChanged enables it again.
    ''' </summary>
    Private Sub ListaDePrecios_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        'Cambiar el estado de la interface a modo sin Modificaciones
        ChangeNotificación(Constantes.MensajeListo)

        'Ventanas: Modificamos el puntero del mouse para que senale que seleccionamos una ventana específica
        Me.Cursor = Cursors.Default

        'Desactivar botón de aceptar
        ctrAceptar.Enabled = False

        'Obtener que tome el foco
        ctrDelLista.Focus()

    End Sub

    Private Sub ListaDePrecios_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress

        'Agregar Pulsación del ENTER
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            ' Every Enter is consumed, even when it does nothing, so it never reaches the default
            ' key handling.
            e.Handled = True
            Dim Generar As Boolean = True

            'Ejecutar al detectar el enter
            If ctrDelLista.Text = TextLocalizado Then
                ' Enter opens the search only while the box text equals TextLocalizado. After a
                ' search writes a numeric code, the emulated Enter does not reopen it.
                ctrDelLista.PerformButtonCustomClick()
            End If

        End If

    End Sub

    Private Sub ListaDePrecios_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles Me.KeyDown

        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                ' F6 is swallowed in every case. The search opens only when ctrDelLista holds the
                ' focus.
                e.SuppressKeyPress = True

                'Confirmar si es el control que permite F6
                If ActiveControl Is ctrDelLista Then
                    ctrDelLista.PerformButtonCustomClick()
                End If
        End Select

    End Sub

    Private Sub ListaDePrecios_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

#End Region

#Region "Toolbar Events..."

    'Definir las acciones que se realizan cuando se cambia la acción principal del catálogo
    Private Sub DatabaseActionChanged() Handles MyBase.DatabaseActionChanged

    End Sub

    'Definir las acciones que se realizan cuando se cambia la tarea por realizar
    Private Sub ToolBarItemActionChange(ByVal ClaveUnica As String) Handles MyBase.ToolBarItemActionChange
    End Sub

#End Region

#End Region

#Region "Métodos..."

    'Método usado para establecer el estado de la barra de herramienta del win
    Private Overloads Sub ChangeToolBar(Optional ByVal CanSave As Boolean = True, Optional ByVal CanClose As Boolean = True, _
                                     Optional ByVal CanAddNew As Boolean = True, Optional ByVal CanEdit As Boolean = True, _
                                     Optional ByVal CanDelete As Boolean = True, Optional ByVal CanSearch As Boolean = True, _
                                     Optional ByVal CanPrint As Boolean = True)

        Me.ctrToolItemSave.Enabled = CanSave
        ' Continuar follows the Save state. The toolbar items are hidden, so these buttons are the
        ' only visible controls.
        Me.ctrAceptar.Enabled = ctrToolItemSave.Enabled

        Me.ctrToolItemClose.Enabled = CanClose
        Me.ctrCancelar.Enabled = ctrToolItemClose.Enabled

        ' A hidden item always stays disabled, whatever argument is passed. All five are hidden by
        ' the designer.
        Me.ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible = False, False, CanAddNew)
        Me.ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible = False, False, CanEdit)
        Me.ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible = False, False, CanDelete)
        Me.ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible = False, False, CanSearch)
        Me.ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible = False, False, CanPrint)

    End Sub

#End Region

#Region "Tarea de Busquedas"

    Private Sub ctrCodigo_ButtonCustomClick(ByVal sender As Object, ByVal e As EventArgs) Handles ctrDelLista.ButtonCustomClick

        'Realizar búsqueda para seleccionar el  a Modificar
        If Not sender.Bloqueado Then

            'Agregar el código del 
            Dim Registro As New ZenriTor.JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres.Registro

            'Mostrar la ventana de busquedas
            Registro = Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.INVARTPRENOM, ModificadoresSqlEnum.igual, Constantes.Mensaje_BusquedaSimple, 0, ZenriTor.Core.Funciones.Cadenas.TextLocalizado, False)

            'Desplegar búsqueda
            If Registro IsNot Nothing Then
                ' Codes of zero or less are ignored. This matches the rule that enables Continuar
                ' only for codes greater than zero.
                If Registro.Código > 0 Then

                    'Cargamos datos seleccionados
                    sender.Text = Registro.Código
                    ' Assigning Text raises TextChanged, which re-evaluates whether Continuar is
                    ' enabled.
                    sender.RegistroSeleccionado = Registro

                    'Emular las acciones del win al presionar ENTER
                    ListaDePrecios_KeyPress(sender, New KeyPressEventArgs(Convert.ToChar(Keys.Enter)))

                End If
            End If

        End If

    End Sub

    Private Sub ctrCodigo_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ctrDelLista.GotFocus

        If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            ' The count reads as used and maximum length, for example "3 de 10" with MaxLength 10.
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) + " de " + FormatNumber(sender.MaxLength, 0)
            ' The status bar needs RecalcLayout after a visibility change. It runs only when the
            ' visibility actually changes.
            If Not Me.ctrStatusBarCaracteresDisponibles.Visible Then Me.ctrStatusBarCaracteresDisponibles.Visible = True : Me.ctrStatusBar.RecalcLayout()
        End If

    End Sub

    Private Sub ctrCodigo_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ctrDelLista.LostFocus
        If Me.ctrStatusBarCaracteresDisponibles.Visible Then Me.ctrStatusBarCaracteresDisponibles.Visible = False : Me.ctrStatusBar.RecalcLayout()
    End Sub

    Private Sub ctrCodigo_TextChanged(ByVal sender As Object, ByVal e As EventArgs) Handles ctrDelLista.TextChanged

        ' Text set while the control is locked does not mark the form as modified.
        If Not sender.Bloqueado Then

            'Marcar que se ha modificado el control
            Me.Modificado = True

            'Actualizar información
            If TypeOf sender Is TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
                Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) + " de " + FormatNumber(sender.MaxLength, 0)
            End If

            'Cambiar nofitifación de la barra de estado
            ChangeNotificación(Constantes.MensajeListo)

            'Marcar que control fue modificado, para hacer validaciones al ir perdiendo cada uno de ellos
            If sender Is ctrDelLista Then ctrDelLista.Tag = TextLocalizado

            'Validar que el botón de buscar esté habilitado
            ctrAceptar.Enabled = IsNumeric(ctrDelLista.Text) AndAlso InStr(ctrDelLista.Text, Constantes.Mensaje_BusquedaSimple) = 0 AndAlso CDbl(ctrDelLista.Text) > 0 AndAlso CDbl(ctrDelLista.Text) <= Integer.MaxValue AndAlso CInt(ctrDelLista.Text) > 0

        End If
    End Sub

#End Region

#Region "Tareas de Controles de ABAJO"

    ''' <summary>
    ''' One handler serves both buttons and branches on the sender.
    ''' </summary>
    Private Sub ctrAceptar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click

        If Not sender.Bloqueado Then

            'Detectar si el boton presionado es toma para cerrar o para guardar
            Select Case True
                Case sender Is ctrAceptar

                    'Agregar variable de control
                    Me.BloquearControles(True)
                    ' Controls are locked and the progress indicator is shown before Refresh, so
                    ' the busy state is painted while the query is built.
                    Me.ChangeProgresoControl(True, True)
                    Me.ChangeNotificación(Constantes.MensajeGrabandoInformación)

                    'Refrescar formulario
                    Me.Refresh()

                    'Cambiar el puntero del mouse
                    Me.Cursor = Cursors.WaitCursor

                    'Agregar variable de control
                    Dim CódigoDeseado As String = ctrDelLista.Text

                    'Rellenamos la clase con las variables
                    objRetorno.Parámetros = Nothing
                    ' CInt relies on Continuar being enabled only for numeric text greater than
                    ' zero. Parámetros is cleared because the query is built without parameters.
                    objRetorno.ConsultaSql = Database.Módulos.Inventarios.ListaDePrecios.Registro.GetSentenciaSelectForReports(CInt(ctrDelLista.Text), Nothing)

                    'Cambiamos el estado de la interface a modo sin modificaciones
                    Me.Modificado = False

                    Me.DesbloquearControles(True)
                    Me.ChangeProgresoControl(False, True)
                    Me.ChangeNotificación(Constantes.MensajeListo)

                    'Cambiar cursor
                    Me.Cursor = Cursors.Default

                    'Asignar valor de PROCESO TRUE
                    Me.DialogResult = Windows.Forms.DialogResult.Yes

                Case sender Is ctrCancelar
                    ' The caller tells Cancel apart from Yes to decide whether to run the report.
                    Me.DialogResult = Windows.Forms.DialogResult.Cancel 'Evento cerrar pantalla
            End Select

        End If
    End Sub

#End Region

End Class
End Namespace
