Namespace Formularios.Generales
Partial Public Class Sucursales

    ' Sucursales.Designer.vb crea los controles (sus nombres, desordenados,
    ' no dicen el dato: se leen por su lugar en la pantalla), .Controles.Designer.vb declara otra generación
    ' de nombres y las piezas .Formulario/.Configuración/.Manejadores/.OperaciónTerminada usan cuatro. Aquí se declaran los controles que crea el
    ' Designer y cada nombre de las piezas se une (UneControles, tras InitializeComponent) al control
    ' del Designer que ocupa su lugar: una sola copia de cada control.

    ' Controles que crea Sucursales.Designer.vb sin declararlos.
    Friend WithEvents PanelEx1 As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnNo As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnSi As DevComponents.DotNetBar.ButtonX
    Friend WithEvents gbTipo As Core.Forms.Controles.ShadowPanel
    Friend WithEvents txtCiudad As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents txtCalle As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents lblCalle As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxX1 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents TextBoxX2 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtDescripcion As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtPais As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtEstado As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrContacto As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrNúmero As Core.Forms.Controles.PhoneControl
    Friend WithEvents ctrNúmero1 As Core.Forms.Controles.PhoneControl
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX10 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX11 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX18 As DevComponents.DotNetBar.LabelX
    Friend WithEvents BackgroundWorker1 As Core.Forms.Controles.SpecialBackgroundWorker

    ' Nombres de las piezas que no declara .Controles.Designer.vb (se unen en UneControles).
    Friend WithEvents ctrFolio As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents txtCódigo As Core.Forms.Controles.SearchTextBoxX
    Friend WithEvents txtNombreSucursal As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrNumeroExterior As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrNumeroInterior As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrLocalidad As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrPais As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrCodigoPostal As Core.Forms.Controles.CódigoPostalControl
    Friend WithEvents ctrBuscarColoniaAutomáticamente As Core.Forms.Controles.CódigoPostalControl
    Friend WithEvents ctrTelefono1 As Core.Forms.Controles.PhoneControl
    Friend WithEvents ctrTelefono2 As Core.Forms.Controles.PhoneControl
    Friend WithEvents ctrClientePorDefecto As DevComponents.DotNetBar.Controls.TextBoxX
    ''' <summary>Sin control en ninguna pantalla de sucursales (la sucursal no guarda RFC): queda en Nothing.</summary>
    Friend WithEvents ctrRFC As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrGrabar As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrSave As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ctrClose As DevComponents.DotNetBar.ButtonX
    ''' <summary>La barra de abajo (sus botones), que se bloquea con el área de trabajo.</summary>
    Friend WithEvents ctrPaging As DevComponents.DotNetBar.PanelEx

    ''' <summary>Une cada nombre de las piezas al control del Designer que ocupa su lugar.</summary>
    Private Sub UneControles()
        ' Código de la sucursal (búsqueda), nombre.
        Me.ctrCódigo = Me.txtCiudad : Me.ctrFolio = Me.txtCiudad : Me.txtCódigo = Me.txtCiudad
        Me.ctrNombre = Me.txtDescripcion : Me.txtNombreSucursal = Me.txtDescripcion
        ' Domicilio: calle | número exterior | número interior; código postal | colonia;
        ' ciudad | estado; municipio | país.
        Me.ctrNúmeroExterior = Me.lblCalle : Me.ctrNumeroExterior = Me.lblCalle
        Me.ctrNúmeroInterior = Me.txtCalle : Me.ctrNumeroInterior = Me.txtCalle
        Me.ctrCodigoPostal = Me.ctrCódigoPostal : Me.ctrBuscarColoniaAutomáticamente = Me.ctrCódigoPostal
        Me.ctrCiudad = Me.TextBoxX2 : Me.ctrLocalidad = Me.TextBoxX2
        Me.ctrEstado = Me.txtEstado
        Me.ctrMunicipio = Me.ctrContacto
        Me.ctrPaís = Me.txtPais : Me.ctrPais = Me.txtPais
        ' Teléfonos y cliente para aplicaciones (consignaciones): su etiqueta y su encabezado.
        Me.ctrTeléfono1 = Me.ctrNúmero : Me.ctrTelefono1 = Me.ctrNúmero
        Me.ctrTeléfono2 = Me.ctrNúmero1 : Me.ctrTelefono2 = Me.ctrNúmero1
        Me.ctrCliente = Me.TextBoxX1 : Me.ctrClientePorDefecto = Me.TextBoxX1
        Me.LabelX2 = Me.LabelX8
        ' Botones, paneles y el trabajo de fondo.
        Me.ctrGuardar = Me.btnSi : Me.ctrGrabar = Me.btnSi : Me.ctrSave = Me.btnSi
        Me.ctrCancelar = Me.btnNo : Me.ctrClose = Me.btnNo
        Me.ctrButtonsBar = Me.PanelEx1
        Me.ctrShadowPanel = Me.gbTipo
        Me.ctrBackgroundWorker = Me.BackgroundWorker1
        Me.ctrPaging = Me.PanelEx1
        ' Los manejadores de las piezas escritos sin Handles, unidos a los eventos que atienden.
        AddHandler Me.ctrBackgroundWorker.RunWorkerCompleted, AddressOf Me.FormObjetos_ActualizaciónTerminada
        AddHandler Me.ctrCódigo.RegistroChanged, AddressOf Me.ctrCódigo_RegistroSeleccionado
        AddHandler Me.ctrCódigo.IniciarBúsqueda, AddressOf Me.ctrCódigo_ButtonCustomClick
        AddHandler Me.ctrCódigo.EsperandoSelección, AddressOf Me.MostrarNotificaciónInicial
        AddHandler Me.ctrCódigoPostal.IniciaVerificación, AddressOf Me.ctrCódigoPostal_Validating
        AddHandler Me.ctrCódigoPostal.CódigoPostalVerificado, AddressOf Me.ctrCódigoPostal_Validated
        AddHandler Me.ctrCódigoPostal.ButtonCustomClick, Sub(Control, e) Me.ctrCódigoPostal_ButtonCustomClick(Control)
    End Sub

#Region "Uniones"
    ' Nombres que las piezas llaman: cada uno es el método o dato de otra pieza que hace su trabajo.

    ''' <summary>.Configuración: la licencia cargada (su Sucursal trae el domicilio de la sucursal de inicio).</summary>
    Private ReadOnly Property Licencia As Módulos.Licencia.DatosLicencia
        Get
            Return Módulos.VariablesGlobales.EstructuraGlobal.Licencia
        End Get
    End Property

    ''' <summary>.Configuración: columna por la que se ordenan las colonias del código postal.</summary>
    Private Const ConfigCódigoPostal As String = "postalcode"

    ''' <summary>.Formulario (Reagendar) y .OperaciónTerminada (ControLFormulario): dejan la pantalla en el estado de FormularioAcción.</summary>
    Private Sub Reagendar()
        Me.ConfigurarFormulario()
    End Sub
    Private Sub ControLFormulario()
        Me.ConfigurarFormulario()
    End Sub

    ''' <summary>
    ''' Cambio de acción (barra de herramientas, o la inicial de Shown): imagen del botón del código, la
    ''' pantalla limpia y el código listo para escribirse. Eliminar llega a las piezas como Buscar (el
    ''' camino de borrado de ctrCódigo_RegistroSeleccionado y de Single_Verify).
    ''' </summary>
    Private Sub EventoDatabaseAcciónChanged() Handles Me.DatabaseActionChanged
        If Me.DatabaseAcción = DatabaseAcciónEnum.Eliminar Then Me.DatabaseAcción = DatabaseAcciónEnum.Buscar
        Me.ActualizarImagenBotónCódigo()
        Me.FormularioAcción = FormularioAcciónEnum.Ninguna : Me.ConfigurarFormulario()
        Me.FormularioAcción = FormularioAcciónEnum.Navegar : Me.ConfigurarFormulario()
    End Sub

    ''' <summary>.Configuración: al entrar a un control, los caracteres escritos y permitidos (Control_GotFocus de .Manejadores).</summary>
    Private Sub ctrCódigo_Enter(sender As Object, e As EventArgs)
        Me.Control_GotFocus(sender, e)
    End Sub

    ''' <summary>.Manejadores y .OperaciónTerminada: el registro elegido en el código (ctrCódigo_RegistroSeleccionado de .Configuración).</summary>
    Private Sub ctrFolio_AfterRegistroSeleccionado(sender As Object, Registro As Object)
        Me.ctrCódigo_RegistroSeleccionado(sender, Registro)
    End Sub
    Private Sub ControlBusqueda_RegistroARegresar(sender As Object, Registro As Object)
        Me.ctrCódigo_RegistroSeleccionado(sender, Registro)
    End Sub

    ''' <summary>.Formulario (F6): los botones del código postal y del cliente.</summary>
    Private Sub EventoCódigoPostalButtonCustomClick(sender As Object, e As EventArgs)
        Me.ctrCódigoPostal_ButtonCustomClick(sender)
    End Sub
    Private Sub EventoClienteButtonCustomClick(sender As Object, e As EventArgs)
        Me.ctrClientePorDefecto_ButtonCustomClick(sender, e)
    End Sub

    ''' <summary>.Manejadores: la colonia del código postal escrito cuando el servicio halló una sola; si no, la escrita.</summary>
    Private Function GetRegistroColonia() As String
        If Me.ctrCódigoPostal.Colonias IsNot Nothing AndAlso Me.ctrCódigoPostal.Colonias.Rows.Count = 1 Then
            Return Me.ctrCódigoPostal.Colonias.Rows(0)(Especiales.CodigoPostalSepomex.ConfigColonia).ToString.ToUpper
        End If
        Return Me.ctrColonia.Text
    End Function

    ''' <summary>Botones de la barra fuera del grupo de acciones: Grabar, Cerrar y Buscar.</summary>
    Private Sub Sucursales_ToolBarItemActionChange(Acción As String) Handles Me.ToolBarItemActionChange
        Select Case Acción
            Case CStr(Me.ctrToolItemSave.Tag) : Me.ctrGuardar.PerformClick()
            Case CStr(Me.ctrToolItemClose.Tag) : Me.Close()
            Case CStr(Me.ctrToolItemSearch.Tag) : Me.ctrCódigo.PerformButtonCustomClick()
        End Select
    End Sub
#End Region

End Class
End Namespace
