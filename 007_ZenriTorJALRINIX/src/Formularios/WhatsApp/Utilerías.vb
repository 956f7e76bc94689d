' Configures a WhatsApp utility form around an embedded WhatsApp configuration control, whose
' labels and fields are styled in the constructor as disabled, required, or a positive button. On
' load, it reads the current user's special actions and add/edit/delete permissions for the
' authorised key. It enables Aceptar only when the license holds a real WhatsApp instance and
' token. The wait cursor set in Load stays on until Shown has copied the instance and token into
' the configuration control and refreshed it. Enter triggers Aceptar, and Cancelar closes the form
' with a Cancel result.
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Módulos
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.Core.Office
Imports ZenriTor.Core
Imports ZenriTor.Core.Módulos.Cadenas
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Módulos.Xml
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Database.Querys
Imports ZenriTor.JALRINIX.Reportes.Templates.Listados
Imports ZenriTor.Core.Módulos.Dates

Namespace Formularios.WhatsApp
  Public Class Utilerías

    Public Sub New()
      InitializeComponent()

      ' Add any initialization after the InitializeComponent() call.
      InicializaControles()

      'Colores a las etiquetas de los cambos
      ctrEstiloProvider.SetEstilo(Me.ctrWhatsAppConfiguración.ctrEtiIdEmpresa, _estiloDesactivado)
      ' The instance, token and license fields are shown as read-only, since Shown fills them from
      ' the license rather than from the user.
      ctrEstiloProvider.SetEstilo(Me.ctrWhatsAppConfiguración.ctrEtiVigencia, _estiloDesactivado)
      ctrEstiloProvider.SetEstilo(Me.ctrWhatsAppConfiguración.ctrLicencia, _estiloDesactivado)
      ctrEstiloProvider.SetEstilo(Me.ctrWhatsAppConfiguración.ctrTokenTitulo, _estiloDesactivado)
      ctrEstiloProvider.SetEstilo(Me.ctrWhatsAppConfiguración.ctrIntaciaTitulo, _estiloDesactivado)
      ctrEstiloProvider.SetEstilo(Me.ctrWhatsAppConfiguración.ctrInstancia, _estiloDesactivado)
      ctrEstiloProvider.SetEstilo(Me.ctrWhatsAppConfiguración.ctrToken, _estiloDesactivado)
      ctrEstiloProvider.SetEstilo(Me.ctrWhatsAppConfiguración.ctrEtiIdEmpresa, _estiloDesactivado)

      ' Status, phones, message and file are marked as required fields; the send title gets the
      ' positive-button style.
      ctrEstiloProvider.SetEstilo(Me.ctrWhatsAppConfiguración.ctrEstado, _estiloCampoRequerido)
      ctrEstiloProvider.SetEstilo(Me.ctrWhatsAppConfiguración.ctrTelefonos, _estiloCampoRequerido)
      ctrEstiloProvider.SetEstilo(Me.ctrWhatsAppConfiguración.ctrMensaje, _estiloCampoRequerido)
      ctrEstiloProvider.SetEstilo(Me.ctrWhatsAppConfiguración.ctrArchivo, _estiloCampoRequerido)
      ctrEstiloProvider.SetEstilo(Me.ctrWhatsAppConfiguración.ctrEnviarTitulo, _estiloBotonPositivo)
    End Sub

    ''' <summary>
    ''' Administra los cambios de estado de los botones de acción del catálogo
    ''' </summary>
    Private Sub Utilerías_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
      'Activa el objeto para que se muestre el espere al entrar
      Me.Cursor = Cursors.WaitCursor

      'Recuperar los parametros de las acciones especiales del usuario para el formulario actual
      AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

      'Recupera la información de autorización del catálogo
      CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
      ' Each permission is granted when its parameter is absent from the user's action list: a
      ' list holding only ParámetroEditar gives CanAddNew True, CanEdit False and CanDelete True.
      CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
      CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

      'Agrega los controles que se van a bloquear con la seguridad
      ControlesABloquear.Add(ctrPanelWorkArea)
      ControlesABloquear.Add(ctrButtonsBar)

      'Establece los botones de la barra de herramientas
      Me.ctrToolItemNew.OptionGroup = "Ninguno"
      ' All three items are taken out of any option group and left unchecked, so none of them
      ' starts in a selected state.
      Me.ctrToolItemEdit.OptionGroup = "Ninguno"
      Me.ctrToolItemDelete.OptionGroup = "Ninguno"
      Me.ctrToolItemNew.Checked = False
      Me.ctrToolItemEdit.Checked = False
      Me.ctrToolItemDelete.Checked = False
      ' Aceptar stays disabled if either the instance or the token equals the text "Ninguno", so
      ' nothing can be sent without both values.
      ctrAceptar.Enabled = Not (EstructuraGlobal.Licencia.WhatsAppInstancia = "Ninguno" OrElse EstructuraGlobal.Licencia.WhatsAppToken = "Ninguno")

      'Muestra el control
      Me.Show()
      ' Showing and refreshing here paints the form before the Shown handler runs, while the wait
      ' cursor is still active.
      Me.Refresh()

    End Sub

    Private Sub Utilerías_Shown(sender As Object, e As EventArgs) Handles Me.Shown
      ctrWhatsAppConfiguración.Instancia = EstructuraGlobal.Licencia.WhatsAppInstancia
      ctrWhatsAppConfiguración.Token = EstructuraGlobal.Licencia.WhatsAppToken
      ' Instance and token must be assigned before Actualizar so the control refreshes with the
      ' license values; the cursor is reset only after that.
      ctrWhatsAppConfiguración.Actualizar()
      Me.Cursor = Cursors.Default
    End Sub

    Private Sub ctrToolBar_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
      ' Keys.Enter converts to the carriage-return character, so this matches the Enter key.
      ' Marking it handled stops further processing before the click is raised.
      If (e.KeyChar = Convert.ToChar(Keys.Enter)) Then
        e.Handled = True
        ctrAceptar.PerformClick()
      End If
    End Sub


#Region " Métodos del control Base "

    Private Sub Utilerías_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
    End Sub

    Private Sub Utilerías_DatabaseActionChanged() Handles Me.DatabaseActionChanged
    End Sub

    Private Sub Utilerías_ToolBarItemActionChange(ByVal clave As String) Handles Me.ToolBarItemActionChange
    End Sub

    Private Sub HabilitaBotonesAcciones(Optional ByVal CanSaveAction As Boolean = True,
                                        Optional ByVal CanCloseAction As Boolean = True,
                                        Optional ByVal CanAddNewAction As Boolean = True,
                                        Optional ByVal CanEditAction As Boolean = True,
                                        Optional ByVal CanDeleteAction As Boolean = True,
                                        Optional ByVal CanSearchAction As Boolean = True,
                                        Optional ByVal CanPrintAction As Boolean = True)
      Me.ctrToolItemSave.Enabled = CanSaveAction
      ' Aceptar mirrors the Save item and Cancelar mirrors the Close item, so the form buttons and
      ' the toolbar stay in step.
      ctrAceptar.Enabled = ctrToolItemSave.Enabled

      Me.ctrToolItemClose.Enabled = CanCloseAction
      ctrCancelar.Enabled = ctrToolItemClose.Enabled

      ' An item is enabled only if it is visible and allowed: CanEditAction True with a hidden
      ' Edit item still leaves Edit disabled.
      Me.ctrToolItemNew.Enabled = Me.ctrToolItemNew.Visible AndAlso CanAddNewAction
      Me.ctrToolItemEdit.Enabled = Me.ctrToolItemEdit.Visible AndAlso CanEditAction
      Me.ctrToolItemDelete.Enabled = Me.ctrToolItemDelete.Visible AndAlso CanDeleteAction
      Me.ctrToolItemSearch.Enabled = Me.ctrToolItemSearch.Visible AndAlso CanSearchAction
      Me.ctrToolItemPrint.Enabled = Me.ctrToolItemPrint.Visible AndAlso CanPrintAction
    End Sub

    ''' <summary>
    ''' Cierra el formulario como Cancel según el botón
    ''' </summary>
    Private Sub ctrAceptarCancelar_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrCancelar.Click, ctrAceptar.Click
      ' The late-bound Enabled check drops clicks from a disabled button, such as an Enter press
      ' while the license check keeps Aceptar off.
      If Not sender.Enabled Then Exit Sub

      ' Select Case True runs the first case whose comparison with the sender holds; only the
      ' Cancelar branch sets DialogResult, which closes the modal form.
      Select Case True
        Case sender Is ctrAceptar
        Case sender Is ctrCancelar
          'Cierra el formulario
          Me.DialogResult = DialogResult.Cancel
      End Select
    End Sub

#End Region

  End Class
End Namespace
