Namespace Formularios.Compras
Partial Public Class Proveedores

    ' Proveedores (007): la pantalla del proveedor es la que crea el InitializeComponent de Proveedores.Pantalla.vb (sus
    ' nombres y etiquetas, desordenados, no dicen el dato: se leen por su lugar y su tipo). Proveedores.vb/.Designer.vb
    ' declaran otra generación de nombres (ctrCódigo, ctrNombreFiscal…) que nada crea, y las piezas .Constructor, .Formulario, .Acciones, .Búsquedas, .Botones y .Resultados usan otras
    ' cinco. Aquí cada nombre se une (UneControles, tras InitializeComponent) al control que ocupa su lugar: una sola
    ' copia de cada control. Por lugar: código (182,45) | rubro (370,45); nombre fiscal (182,76); nombre comercial
    ' (182,107); calle | núm. ext. | núm. int. (162); código postal | colonia (194); ciudad | municipio (225); estado |
    ' país (256); teléfonos (310); RFC | días de crédito (364); tipo | giro (395); abajo Avisos, Comentarios, Guardar, Cancelar.

    ' Controles que crea Proveedores.Pantalla.vb.
    Friend ctrSeparatorInfoTítulo As DevComponents.DotNetBar.PanelEx
    Friend ctrButtonXLocalizarArchivo, ctrButtonXLocalizarCliente, ctrButtonXCancelar, ctrButtonXGuardar As DevComponents.DotNetBar.ButtonX
    Friend ctrPanelContactos As Core.Forms.Controles.ShadowPanel
    Friend ctrTextBoxX20, ctrTextBoxX21, ctrTextBoxX14, ctrTextBoxX15 As Core.Forms.Controles.SearchTextBoxX
    Friend ctrTextBoxX5, ctrTextBoxX7, ctrTextBoxX8, ctrTextBoxX10, ctrTextBoxX11, ctrTextBoxX16, ctrTextBoxX18, ctrTextBoxX24, ctrTextBoxX25, ctrTextBoxXComentarios, ctrTextBoxXPalabrasClave As DevComponents.DotNetBar.Controls.TextBoxX
    Friend ctrLabelX2, ctrLabelX12, ctrLabelX23, ctrLabelX24, ctrLabelX26, ctrLabelX28, ctrLabelX33, ctrLabel13, ctrLabel14, ctrLabel15, ctrLabel16, ctrLabel17, ctrLabel20, ctrLabel21, ctrLabel24, ctrLabel26, ctrLabel_PalabrasClaves As DevComponents.DotNetBar.LabelX
    Friend ctrEnteroX2 As DevComponents.Editors.IntegerInput
    Friend ctrEnteroXDíasPlazoCrédito As Core.Forms.Controles.CódigoPostalControl
    Friend ctrGuión18, ctrOchoDígitos18 As Core.Forms.Controles.PhoneControl

    ' Nombres que usan las piezas (se unen en UneControles).
    ' .Constructor
    Private ctrCP As Core.Forms.Controles.CódigoPostalControl
    Private ctrTeléfono, ctrFax As Core.Forms.Controles.PhoneControl
    ' .Formulario (ctrCorreoPrincipal, ctrCorreoSecundario, ctrPagWeb, ctrNotasInternas y ctrPCotActualizarCotización no están en esta pantalla: quedan en Nothing)
    Private ctrPNombre, ctrDirCalle, ctrDirColonia, ctrDirNumExterior, ctrDirNumInterior, ctrDirCiudad, ctrDirEstado, ctrDirRegionMunicipio, ctrDirPais As DevComponents.DotNetBar.Controls.TextBoxX
    Private ctrCorreoPrincipal, ctrCorreoSecundario, ctrPagWeb, ctrNotasInternas, ctrPCotActualizarCotización As DevComponents.DotNetBar.Controls.TextBoxX
    Private ctrPRFC As DevComponents.DotNetBar.Controls.TextBoxX
    Private ctrDirCodigoPostal As Core.Forms.Controles.CódigoPostalControl
    Private ctrTelPrincipal, ctrTelSecundario As Core.Forms.Controles.PhoneControl
    Private ctrPanelSearch As Control
    ' .Acciones
    Private txtCódigo, txtRubro, txtTipo, txtGiro As Core.Forms.Controles.SearchTextBoxX
    Private txtNombreFiscal, txtNombreComercial, txtCalle, txtNumExte, txtNumInte, txtColonia, txtCiudad, txtMunicipio, txtEstado, txtPais, txtRFC As DevComponents.DotNetBar.Controls.TextBoxX
    Private ntxCP As Core.Forms.Controles.CódigoPostalControl
    Private mtxTel1, mtxTel2 As Core.Forms.Controles.PhoneControl
    Private ntxDC As DevComponents.Editors.IntegerInput
    Private btnAvisos, btnComentarios, btnGuardar, btnCerrar As DevComponents.DotNetBar.ButtonX
    ' .Búsquedas
    Private txtFolio, txtTipoProveedor, txtGiroComercial As Core.Forms.Controles.SearchTextBoxX
    Private txtClave, txtNombreRazonSocial As DevComponents.DotNetBar.Controls.TextBoxX
    Private txtCodigoPostal As Core.Forms.Controles.CódigoPostalControl
    Private bgwProceso As Core.Forms.Controles.SpecialBackgroundWorker
    ' .Botones
    Private btAceptar, btCancelar, btAviso, btNotas As DevComponents.DotNetBar.ButtonX
    Private btRubro, btTipo, btGiro As Core.Forms.Controles.SearchTextBoxX
    Private txtNúmeroExterior, txtNúmeroInterior, txtPaís As DevComponents.DotNetBar.Controls.TextBoxX
    Private intCódigoPostal As Core.Forms.Controles.CódigoPostalControl
    Private mskTeléfono1, mskTeléfono2 As Core.Forms.Controles.PhoneControl
    Private intDíasDeCrédito As DevComponents.Editors.IntegerInput
    Private BackgroundWorker1 As Core.Forms.Controles.SpecialBackgroundWorker
    ' .Resultados (sus tres búsquedas tras el código, por lugar y por la operación de .Botones que las llena: rubro, tipo y giro)
    Private txtProveedorCve As Core.Forms.Controles.SearchTextBoxX
    Private txtProveedorNombre, txtCuentaContable, txtMoneda As Core.Forms.Controles.SearchTextBoxX

    ''' <summary>Une cada nombre de Proveedores.vb/.Designer.vb y de las piezas al control de Proveedores.Pantalla.vb que ocupa su lugar.</summary>
    Private Sub UneControles()
        ' Barra de botones, panel y trabajo de fondo.
        Me.ctrButtonsBar = Me.ctrSeparatorInfoTítulo : Me.ctrShadowPanel = Me.ctrPanelContactos : Me.ctrPanelSearch = Me.ctrPanelContactos
        Me.bgwProceso = Me.ctrBackgroundWorker : Me.BackgroundWorker1 = Me.ctrBackgroundWorker
        Me.ctrGuardar = Me.ctrButtonXGuardar : Me.btnGuardar = Me.ctrGuardar : Me.btAceptar = Me.ctrGuardar
        Me.ctrCancelar = Me.ctrButtonXCancelar : Me.btnCerrar = Me.ctrCancelar : Me.btCancelar = Me.ctrCancelar
        Me.ctrToolAvisos = Me.ctrButtonXLocalizarCliente : Me.btnAvisos = Me.ctrToolAvisos : Me.btAviso = Me.ctrToolAvisos
        Me.ctrToolComentarios = Me.ctrButtonXLocalizarArchivo : Me.btnComentarios = Me.ctrToolComentarios : Me.btNotas = Me.ctrToolComentarios
        ' Código (búsqueda) y rubro.
        Me.ctrCódigo = Me.ctrTextBoxX20 : Me.txtCódigo = Me.ctrCódigo : Me.txtFolio = Me.ctrCódigo : Me.txtProveedorCve = Me.ctrCódigo
        Me.ctrRubro = Me.ctrTextBoxX21 : Me.txtRubro = Me.ctrRubro : Me.btRubro = Me.ctrRubro : Me.txtProveedorNombre = Me.ctrRubro : Me.LabelX1 = Me.ctrLabelX28
        ' Nombres (el fiscal es el campo que sigue al rubro: la "clave" de .Búsquedas).
        Me.ctrNombreFiscal = Me.ctrTextBoxX11 : Me.txtNombreFiscal = Me.ctrNombreFiscal : Me.txtClave = Me.ctrNombreFiscal : Me.ctrPNombre = Me.ctrNombreFiscal
        Me.ctrNombreComercial = Me.ctrTextBoxX10 : Me.txtNombreComercial = Me.ctrNombreComercial : Me.txtNombreRazonSocial = Me.ctrNombreComercial
        ' Domicilio.
        Me.ctrCalle = Me.ctrTextBoxX5 : Me.txtCalle = Me.ctrCalle : Me.ctrDirCalle = Me.ctrCalle
        Me.ctrNúmeroExterior = Me.ctrTextBoxX24 : Me.txtNumExte = Me.ctrNúmeroExterior : Me.txtNúmeroExterior = Me.ctrNúmeroExterior : Me.ctrDirNumExterior = Me.ctrNúmeroExterior
        Me.ctrNúmeroInterior = Me.ctrTextBoxX25 : Me.txtNumInte = Me.ctrNúmeroInterior : Me.txtNúmeroInterior = Me.ctrNúmeroInterior : Me.ctrDirNumInterior = Me.ctrNúmeroInterior
        Me.ctrCódigoPostal = Me.ctrEnteroXDíasPlazoCrédito : Me.ctrCP = Me.ctrCódigoPostal : Me.ntxCP = Me.ctrCódigoPostal : Me.txtCodigoPostal = Me.ctrCódigoPostal : Me.intCódigoPostal = Me.ctrCódigoPostal : Me.ctrDirCodigoPostal = Me.ctrCódigoPostal
        Me.ctrColonia = Me.ctrTextBoxX7 : Me.txtColonia = Me.ctrColonia : Me.ctrDirColonia = Me.ctrColonia
        Me.ctrCiudad = Me.ctrTextBoxX16 : Me.txtCiudad = Me.ctrCiudad : Me.ctrDirCiudad = Me.ctrCiudad
        Me.ctrMunicipio = Me.ctrTextBoxX8 : Me.txtMunicipio = Me.ctrMunicipio : Me.ctrDirRegionMunicipio = Me.ctrMunicipio
        Me.ctrEstado = Me.ctrTextBoxXComentarios : Me.txtEstado = Me.ctrEstado : Me.ctrDirEstado = Me.ctrEstado
        Me.ctrPaís = Me.ctrTextBoxXPalabrasClave : Me.txtPais = Me.ctrPaís : Me.txtPaís = Me.ctrPaís : Me.ctrDirPais = Me.ctrPaís
        ' Teléfonos, RFC y días de crédito.
        Me.ctrTeléfono1 = Me.ctrOchoDígitos18 : Me.mtxTel1 = Me.ctrTeléfono1 : Me.mskTeléfono1 = Me.ctrTeléfono1 : Me.ctrTeléfono = Me.ctrTeléfono1 : Me.ctrTelPrincipal = Me.ctrTeléfono1
        Me.ctrTeléfono2 = Me.ctrGuión18 : Me.mtxTel2 = Me.ctrTeléfono2 : Me.mskTeléfono2 = Me.ctrTeléfono2 : Me.ctrFax = Me.ctrTeléfono2 : Me.ctrTelSecundario = Me.ctrTeléfono2
        Me.ctrRFC = Me.ctrTextBoxX18 : Me.txtRFC = Me.ctrRFC : Me.ctrPRFC = Me.ctrRFC
        Me.ctrDíasDeCrédito = Me.ctrEnteroX2 : Me.ntxDC = Me.ctrDíasDeCrédito : Me.intDíasDeCrédito = Me.ctrDíasDeCrédito
        ' Tipo y giro.
        Me.ctrTipo = Me.ctrTextBoxX14 : Me.txtTipo = Me.ctrTipo : Me.txtTipoProveedor = Me.ctrTipo : Me.btTipo = Me.ctrTipo : Me.txtCuentaContable = Me.ctrTipo
        Me.ctrGiro = Me.ctrTextBoxX15 : Me.txtGiro = Me.ctrGiro : Me.txtGiroComercial = Me.ctrGiro : Me.btGiro = Me.ctrGiro : Me.txtMoneda = Me.ctrGiro

        ' Los manejadores de las piezas escritos sin Handles, unidos a los eventos que atienden.
        AddHandler Me.ctrBackgroundWorker.DoWork, AddressOf Me.BW
        AddHandler Me.ctrBackgroundWorker.RunWorkerCompleted, AddressOf Me.TerminoOperación
        For Each Botón In {Me.ctrGuardar, Me.ctrCancelar, Me.ctrToolAvisos, Me.ctrToolComentarios}
            AddHandler Botón.Click, AddressOf Me.Botones_Click
        Next
        For Each Búsqueda In {Me.ctrCódigo, Me.ctrRubro, Me.ctrTipo, Me.ctrGiro}
            AddHandler Búsqueda.IniciarBúsqueda, Sub(Control) Me.Buscador_Leave(Control, EventArgs.Empty)
            AddHandler Búsqueda.ButtonCustomClick, AddressOf Me.Buscador_Leave
            AddHandler Búsqueda.RegistroChanged, AddressOf Me.Buscador_RegistroSeleccionado
            AddHandler Búsqueda.EsperandoSelección, AddressOf Me.Búsqueda_EsperandoSelección
        Next
        For Each Texto As Control In {Me.ctrRubro, Me.ctrNombreFiscal, Me.ctrNombreComercial, Me.ctrCalle, Me.ctrNúmeroExterior, Me.ctrNúmeroInterior, Me.ctrCódigoPostal, Me.ctrColonia, Me.ctrCiudad, Me.ctrMunicipio, Me.ctrEstado, Me.ctrPaís, Me.ctrTeléfono1, Me.ctrTeléfono2, Me.ctrRFC, Me.ctrDíasDeCrédito, Me.ctrTipo, Me.ctrGiro}
            AddHandler Texto.TextChanged, AddressOf Me.Registro_Cambiado
            AddHandler Texto.Enter, AddressOf Me.Texto_Enter
            AddHandler Texto.Leave, AddressOf Me.Texto_Leave
        Next
        ' Código postal: verificación (.Acciones).
        AddHandler Me.ctrCódigoPostal.Validated, AddressOf Me.ntxCP_Validar
        AddHandler Me.ctrCódigoPostal.IniciaVerificación, AddressOf Me.ntxCP_IniciaBúsqueda
        AddHandler Me.ctrCódigoPostal.CódigoPostalVerificado, AddressOf Me.ntxCP_BúsquedaTerminada
        AddHandler Me.ctrTeléfono1.ErrorClaveLada, AddressOf Me.LadaNoLocalizada
        AddHandler Me.ctrTeléfono2.ErrorClaveLada, AddressOf Me.LadaNoLocalizada
    End Sub

#Region "Uniones"
    ' Nombres que las piezas llaman: cada uno es el método o dato de otra pieza que hace su trabajo.

    ''' <summary>.Formulario (EnumeraciónToInterfaz), .Búsquedas (ActualizarEstadoFormulario) y .Resultados (LimpiarControles, HabilitarControles): dejan la pantalla en el estado de FormularioAcción (Formulario_ToolBarItemActionChange de .Acciones).</summary>
    Private Sub EnumeraciónToInterfaz()
        Me.Formulario_ToolBarItemActionChange()
    End Sub
    Private Sub ActualizarEstadoFormulario()
        Me.Formulario_ToolBarItemActionChange()
    End Sub
    Private Sub LimpiarControles()
        Me.Formulario_ToolBarItemActionChange()
    End Sub
    Private Sub HabilitarControles()
        Me.Formulario_ToolBarItemActionChange()
    End Sub

    ''' <summary>.Acciones: un dato cambió (Registro_Cambiado de .Búsquedas: Modificado y la regla de Guardar).</summary>
    Private Sub txtCalle_TextChanged(sender As Object, e As EventArgs)
        Me.Registro_Cambiado(sender, e)
    End Sub

    ''' <summary>.Resultados: un registro hallado por el trabajo de fondo se elige en su búsqueda (Buscador_RegistroSeleccionado de .Búsquedas).</summary>
    Private Sub TerminoOperación(sender As Object, Registro As Object)
        Me.Buscador_RegistroSeleccionado(sender, Registro)
    End Sub

    ''' <summary>.Formulario (F6 en la ciudad): la ciudad no tiene catálogo propio en esta pantalla; F6 en ella no busca nada.</summary>
    Private Sub ctrSearchDirCiudad_Click(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>.Acciones: texto vacío.</summary>
    Private Function ObtenerCadenaVacía() As String
        Return String.Empty
    End Function

#End Region

End Class
End Namespace
