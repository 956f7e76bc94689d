' A step-by-step tools form, built on a catalog form template, that guides the user through
' preparing one of several inventory, purchase or sales interfaces. The constructor loads optional
' corporate style colors over built-in defaults. Load then reads the user's permissions, colors
' each step, makes sure the interfaces folder exists, and puts the chosen interface's name into
' the step texts according to RutinaEspecial. Shown resets progress to the first step, and every
' real change of ProgresoActual re-enables the toolbar and wizard buttons and calls
' ActualizarClase. Closing is refused while the background worker runs, or when the user declines
' to discard changes.
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.ManejoArchivos
Imports ZenriTor.JALRINIX.Módulos
Imports System.IO
Imports System.IO.Compression

Namespace Formularios.Herramientas
Partial Public Class Interfaz
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' Green default for completed steps, kept unless the corporate style supplies a value.
    ''' </summary>
    Private _colorFinalizado As Color = Color.FromArgb(0, 192, 0)
    Private _colorPendiente As Color = Color.White
    Private _colorFuente As Color = Color.Black

    ''' <summary>
    ''' One-based index of the current step; the setter never lets it drop below 1.
    ''' </summary>
    Private _progresoActual As Integer = 1
    Public Property ProgresoActual() As Integer
        Get
            Return _progresoActual
        End Get
        Set(ByVal value As Integer)
            ' Unchanged values and values under 1 are ignored with no refresh, so setting 0 or -3
            ' leaves progress where it was and calls neither Actualizarbarraprogreso nor
            ' ActualizarClase.
            If _progresoActual <> value AndAlso value > 0 Then
                _progresoActual = value
                Actualizarbarraprogreso() : ActualizarClase()
            End If
        End Set
    End Property
    ''' <summary>
    ''' The controls must exist before InicializaControles runs, and the style colors are read
    ''' afterwards so they can replace the field defaults.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent() : UneControles()

        InicializaControles()

        'Colores cuando se ha progresado
        Dim valor As Object = Nothing
        ' A lookup that returns Nothing leaves the matching field's default color in place; any
        ' other value is cast to Color.
        valor = ImagenCorporativa.GetEstiloValue(ImagenCorporativa.Patrones.Inicio, ImagenCorporativa.Apariencias.InicioColorCambiarFondo)
        If valor IsNot Nothing Then _colorFinalizado = CType(valor, Color)
        valor = Nothing
        valor = ImagenCorporativa.GetEstiloValue(ImagenCorporativa.Patrones.Inicio, ImagenCorporativa.Apariencias.InicioColorBorde)
        If valor IsNot Nothing Then _colorPendiente = CType(valor, Color)
        valor = Nothing
        valor = ImagenCorporativa.GetEstiloValue(ImagenCorporativa.Patrones.Inicio, ImagenCorporativa.Apariencias.InicioColorFuente)
        If valor IsNot Nothing Then _colorFuente = CType(valor, Color)
    End Sub

    Private Sub Interfaz_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Cursor = Cursors.WaitCursor
        'Obtenemos permisos de acceso a determinadas funciones
        AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        ' The action parameter list names restrictions, so its presence denies the action: a list
        ' containing ParámetroAgregar gives CanAddNew = False.
        CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroAgregar)
        CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEditar)
        CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Módulos.Constantes.ParámetroEliminar)

        ' The work area and button bar go into the template's ControlesABloquear list.
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        'Posteriormente, setteamos los colores del progreso para cada paso
        For Each paso As StepItem In ctrProgreso.Items
            ' Only the first progress color of each step is replaced, and it uses the
            ' completed-step color.
            paso.ProgressColors(0) = _colorFinalizado
            paso.TextColor = _colorFuente
        Next

        'Posteriormente creamos el directorio de interfaces si no existe
        If Not Directory.Exists(Constantes.PathInterfaces) Then Directory.CreateDirectory(Constantes.PathInterfaces)

        'Posteriormente, obtenemos el nombre de la interface
        Dim interface_ As String = My.Resources.TextMensajeInterfaces
        ' RutinaEspecial is compared with the enum member names as strings; an unmatched routine
        ' keeps the generic interface message.
        Select Case RutinaEspecial
            Case Aplicaciones.AplicacionesEnum.TOOLINTINVCLF.ToString
                interface_ = My.Resources.TextMensajeInterfacesCLF
            Case Aplicaciones.AplicacionesEnum.TOOLINTINVART.ToString
                interface_ = My.Resources.TextMensajeInterfacesART
            Case Aplicaciones.AplicacionesEnum.TOOLINTINVKIT.ToString
                interface_ = My.Resources.TextMensajeInterfacesKIT
            Case Aplicaciones.AplicacionesEnum.TOOLINTINVPRE.ToString
                interface_ = My.Resources.TextMensajeInterfacesPRE
            Case Aplicaciones.AplicacionesEnum.TOOLINTINVNIV.ToString
                interface_ = My.Resources.TextMensajeInterfacesNIV
            Case Aplicaciones.AplicacionesEnum.TOOLINTINVMOV.ToString
                interface_ = My.Resources.TextMensajeInterfacesMOV
                ' These texts are set before the placeholder replacement below, so any placeholder
                ' inside them also receives the movements interface name.
                ctrGenerarCSV.Text = My.Resources.TextMensajeInterfacesMOVCSV
                ctrImportarCSV.Text = My.Resources.TextMensajeInterfacesMOVMENSAJE
            Case Aplicaciones.AplicacionesEnum.TOOLINTCOMPRO.ToString
                interface_ = My.Resources.TextMensajeInterfacesCOMPRO
            Case Aplicaciones.AplicacionesEnum.TOOLINTVENCLI.ToString
                interface_ = My.Resources.TextMensajeInterfacesVENCLI
            Case Else
        End Select

        ' Each step label swaps its base placeholder text for the chosen interface name.
        ctrIntroducción.Text = ctrIntroducción.Text.Replace(My.Resources.TextMensajeInterfacesBase, interface_)
        ctrGenerarCSV.Text = ctrGenerarCSV.Text.Replace(My.Resources.TextMensajeInterfacesBase, interface_)
        ctrImportarCSV.Text = ctrImportarCSV.Text.Replace(My.Resources.TextMensajeInterfacesBase, interface_)


        ' Forces the form to appear and paint before Load returns; the wait cursor stays until
        ' Shown restores it.
        Show()
        Refresh()
    End Sub

    Private Sub Interfaz_Shown(sender As Object, e As EventArgs) Handles MyBase.Shown
        ChangeNotificación(My.Resources.TextLoadControlsSuccess)
        Cursor = Cursors.Default

        ' Progress already starts at 1, so the setter does nothing here, and the explicit call
        ' that follows is what enables the buttons.
        ProgresoActual = 1
        Actualizarbarraprogreso()
    End Sub

    Private Sub Interfaz_KeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter is marked as handled so the form does not act on it.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
        End If
    End Sub

    Private Sub Interfaz_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Closing waits until the background worker is finished.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
        Else
            If Modificado Then
                ' Only an explicit Yes lets the form close with unsaved changes.
                If Mensajes.ShowNotSaveMessage(Me, "", True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, "", True, Nothing, 0).Resultado <> DialogResult.Yes Then
                    e.Cancel = True
                    Exit Sub
                End If
            End If
        End If
    End Sub

    Private Overloads Sub ctrToolBar_DatabaseActionChanged() Handles MyBase.DatabaseActionChanged
    End Sub

    Private Overloads Sub Toolbar_ToolBarItemActionChange(ByVal Action As String) Handles MyBase.ToolBarItemActionChange
    End Sub

    ''' <summary>
    ''' Save also drives ctrSiguiente and Close also drives ctrCancelar, so the wizard buttons
    ''' follow the toolbar; a hidden item stays disabled whatever its flag, so a hidden New item
    ''' given [New] = True ends up with Enabled = False.
    ''' </summary>
    Private Overloads Sub Actualizarbarraprogreso(Optional save As Boolean = True, Optional Close As Boolean = True, Optional [New] As Boolean = True, Optional modify As Boolean = True, Optional delete As Boolean = True, Optional search As Boolean = True, Optional print As Boolean = True)
        'Definimos las operaciones a realizar
        ctrToolItemSave.Enabled = save
        ctrSiguiente.Enabled = ctrToolItemSave.Enabled
        ctrToolItemClose.Enabled = Close
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible, [New], False)
        ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible, modify, False)
        ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible, delete, False)
        ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible, search, False)
        ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible, print, False)
    End Sub
End Class
End Namespace
