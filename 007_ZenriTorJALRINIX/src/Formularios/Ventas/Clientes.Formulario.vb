' Client catalog form built on a catalog form template. The constructor styles the lookup buttons
' and applies postal-code and phone-prefix settings from global parameters. Load turns the working
' user's permissions into toolbar state and registers the containers to lock. Shown picks a
' database action the user may perform, locks the form and starts the background worker that loads
' information. Enter and F6 move focus and open lookups, and FormClosing turns the first close
' from an edit into a return to new-entry mode.
Imports ZenriTor.Core
Imports ZenriTor.JALRINIX.Módulos
Imports DevComponents.DotNetBar
Imports System.ComponentModel
Imports ZenriTor.JALRINIX.Clases

Namespace Formularios.Ventas
Partial Public Class Clientes
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Declaraciones"
    Private gstrClaveCódigoPostal As String = ""
    ''' <summary>
    ''' Holds whatever the style attribute lookup returns. It is treated as a button tint only when
    ''' it is not Nothing.
    ''' </summary>
    Private gobjColorBotones As Object = Nothing
    Private gstrCalle As String = ""
#End Region

#Region "Constructor"

    Public Sub New()
        InitializeComponent()
        InicializaControles()

        ' Every button icon is shrunk to 12x12 pixels. The key field gets the key icon and each
        ' lookup field gets the search icon.
        ctrTextClave.ButtonCustom.Image = Funciones.Imágenes.Resize(My.Resources.Llave, 12, 12)
        ctrTextCódigoPostal.ButtonCustom.Image = Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
        ctrTextFormaPago.ButtonCustom.Image = Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
        ctrTextMétodoPago.ButtonCustom.Image = Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
        ctrTextUsoCFDi.ButtonCustom.Image = Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)

        ' The tint comes from the style attached to ctrTextClave. When that yields Nothing, the
        ' icons keep their resource colors. A non-Nothing value that is not a Color makes the
        ' CType calls below throw InvalidCastException.
        gobjColorBotones = GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(ctrTextClave), "")
        If gobjColorBotones IsNot Nothing Then
            ' Each icon must already be resized, because ChangeColor works on the current
            ' ButtonCustom.Image. It receives transparent black, opaque white and the style color.
            ctrTextClave.ButtonCustom.Image = Funciones.Imágenes.ChangeColor(ctrTextClave.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(gobjColorBotones, Color), True)
            ctrTextCódigoPostal.ButtonCustom.Image = Funciones.Imágenes.ChangeColor(ctrTextCódigoPostal.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(gobjColorBotones, Color), True)
            ctrTextFormaPago.ButtonCustom.Image = Funciones.Imágenes.ChangeColor(ctrTextFormaPago.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(gobjColorBotones, Color), True)
            ctrTextMétodoPago.ButtonCustom.Image = Funciones.Imágenes.ChangeColor(ctrTextMétodoPago.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(gobjColorBotones, Color), True)
            ctrTextUsoCFDi.ButtonCustom.Image = Funciones.Imágenes.ChangeColor(ctrTextUsoCFDi.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(gobjColorBotones, Color), True)
        End If

        ctrTextCódigoPostal.Usuario = VariablesGlobales.EstructuraGlobal.CódigoPostal.Usuario
        ctrTextCódigoPostal.País = VariablesGlobales.EstructuraGlobal.CódigoPostal.País
        ' With CausesValidation off, leaving the postal-code box raises no validation events, so
        ' automatic colony lookup depends on this global parameter.
        ctrTextCódigoPostal.CausesValidation = VariablesGlobales.EstructuraGlobal.Parámetros.BuscarColoniasAutomáticamente
        maskedClaveLada1.AutoValidar = VariablesGlobales.EstructuraGlobal.Parámetros.ValidarClavesLada
        maskedClaveLada2.AutoValidar = VariablesGlobales.EstructuraGlobal.Parámetros.ValidarClavesLada
        ctrCheckSoloCargarCatálogos.Visible = False
    End Sub

#End Region

#Region "Eventos"

    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load
        Cursor = Cursors.WaitCursor

        'Obtener la cantidad de acciones permitidas
        AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' A permission is granted only when the user's action parameters for ClaveAutorizada do
        ' not contain the matching constant. For example, a list holding ParámetroEditar disables
        ' Edit but leaves New and Delete enabled.
        CanAddNew = Not (VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar))
        CanEdit = Not (VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar))
        CanDelete = Not (VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar))

        'Para acciones especiales de la Toolbar
        Me.ctrToolItemNew.Enabled = CanAddNew : Me.ctrToolItemEdit.Enabled = CanEdit : Me.ctrToolItemDelete.Enabled = CanDelete

        ' The containers must be registered before FormularioAcción is set on the next lines. Per
        ' the existing comment, that setter clears and locks controls, and only registered
        ' controls get locked.
        ControlesABloquear.Add(Me.ctrToolBar)
        ControlesABloquear.Add(Me.ctrPanelWorkArea)
        ControlesABloquear.Add(Me.ctrExplorerBar)
        FormularioAcción = FormularioAcciónEnum.Ninguna       'Llama a limpiar controles y a bloquear controles

        Call CargarAccionesEspeciales()
        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub Me_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Keeps the requested action when it is permitted; otherwise it falls back in a fixed
        ' order. For example, Editar without edit rights but with delete rights becomes Eliminar.
        ' With no rights at all, it ends as Ninguna. CargandoInformación is left untouched.
        Select Case DatabaseAcción
            Case DatabaseAcciónEnum.Ninguna
                ' Select Case True takes the first branch whose flag is True, so the order of the
                ' Case lines is the preference order.
                Select Case True
                    Case CanAddNew : DatabaseAcción = DatabaseAcciónEnum.Nuevo
                    Case CanEdit : DatabaseAcción = DatabaseAcciónEnum.Editar
                    Case CanDelete : DatabaseAcción = DatabaseAcciónEnum.Eliminar
                End Select
            Case DatabaseAcciónEnum.Nuevo
                DatabaseAcción = DatabaseAcciónEnum.Ninguna
                Select Case True
                    Case CanAddNew : DatabaseAcción = DatabaseAcciónEnum.Nuevo
                    Case CanEdit : DatabaseAcción = DatabaseAcciónEnum.Editar
                    Case CanDelete : DatabaseAcción = DatabaseAcciónEnum.Eliminar
                End Select
            Case DatabaseAcciónEnum.Editar
                DatabaseAcción = DatabaseAcciónEnum.Ninguna
                Select Case True
                    Case CanEdit : DatabaseAcción = DatabaseAcciónEnum.Editar
                    Case CanDelete : DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    Case CanAddNew : DatabaseAcción = DatabaseAcciónEnum.Nuevo
                End Select
            Case DatabaseAcciónEnum.Eliminar
                DatabaseAcción = DatabaseAcciónEnum.Ninguna
                Select Case True
                    Case CanDelete : DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    Case CanAddNew : DatabaseAcción = DatabaseAcciónEnum.Nuevo
                    Case CanEdit : DatabaseAcción = DatabaseAcciónEnum.Editar
                End Select
            Case DatabaseAcciónEnum.CargandoInformación
                'Nada
        End Select

        ' The form stays locked, with progress shown, until the worker reports back.
        BloquearControles(True)

        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeCargandoInformación)

        Refresh()

        Dim Argumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}

        ' If a load is already running, no second run is queued, so the pending load is the only
        ' one.
        If Not (ctrBackgroundWorker.IsBusy) Then ctrBackgroundWorker.RunWorkerAsync(Argumentos)
    End Sub

    ''' <summary>
    ''' Enter is always swallowed. Most fields move focus forward, as Tab would. On ctrTextClave it
    ''' does nothing, and on ctrTextUsoCFDi focus wraps back to ctrTextNombre. On any unlisted
    ''' control, Enter is consumed with no focus change.
    ''' </summary>
    Private Sub Me_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            Select Case True
                Case Me.ActiveControl Is ctrTextClave
                Case Me.ActiveControl Is ctrTextNombre : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTextNombreComercial : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTextRFC : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTextCorreoElectrónico : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTextSitioWeb : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTextCódigoPostal : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrComboColonia : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTextMunicipioDelegación : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrComboCiudad : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrComboRegión : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTextCalle : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is maskedClaveLada1.MaskedTextBox : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is maskedClaveLada2.MaskedTextBox : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTextTeléfono1 : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTextTeléfono2 : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTextContacto : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTextFormaPago : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTextMétodoPago : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTextLímiteCrédito : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTextDíasCrédito : Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTextUsoCFDi : ctrTextNombre.Focus()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' F6 is swallowed even when no lookup field is active. The postal-code lookup calls its click
    ''' handler directly, while the other lookups go through PerformButtonCustomClick.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True : e.SuppressKeyPress = True
                Select Case True
                    Case Me.ActiveControl Is ctrTextCódigoPostal : ctrTextCódigoPostal_ButtonCustomClick(ctrTextCódigoPostal, EventArgs.Empty)
                    Case Me.ActiveControl Is ctrTextFormaPago : ctrTextFormaPago.PerformButtonCustomClick()
                    Case Me.ActiveControl Is ctrTextMétodoPago : ctrTextMétodoPago.PerformButtonCustomClick()
                    Case Me.ActiveControl Is ctrTextUsoCFDi : ctrTextUsoCFDi.PerformButtonCustomClick()
                End Select
        End Select
    End Sub

    Private Sub Me_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the worker runs, so the form stays open until the load
        ' finishes.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If

        ' With no database action, nothing is pending, so the form closes at once.
        If DatabaseAcción = DatabaseAcciónEnum.Ninguna Then Exit Sub

        ' The unsaved-changes prompt appears only for modified data outside new-entry mode. Any
        ' answer other than Yes keeps the form open.
        If Modificado AndAlso FormularioAcción <> FormularioAcciónEnum.Nueva Then
            Dim rest = Mensajes.ShowNotSaveMessage(Me, "", True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, "", True, Nothing, 0)

            If rest.Resultado <> DialogResult.Yes Then e.Cancel = True : Exit Sub
        End If

        ' Outside new-entry mode, the form does not close. It passes through Ninguna, which clears
        ' and locks it, and then to Nueva, reloading special actions after each step, and focus
        ' returns to the key. A second close while in Nueva skips this block and really closes.
        If FormularioAcción <> FormularioAcciónEnum.Nueva Then
            FormularioAcción = FormularioAcciónEnum.Ninguna
            Call CargarAccionesEspeciales()

            FormularioAcción = FormularioAcciónEnum.Nueva
            Call CargarAccionesEspeciales()

            Me.ctrTextClave.Focus()
            e.Cancel = True
        End If

    End Sub

#End Region

End Class

End Namespace
