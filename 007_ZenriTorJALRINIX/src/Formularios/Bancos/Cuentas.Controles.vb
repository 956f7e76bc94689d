Imports ZenriTor.Core.Forms.Controles

Namespace Formularios.Bancos
Partial Public Class Cuentas

    ' Cuentas (007): la pantalla es la que crea el InitializeComponent de Cuentas.Pantalla.Designer.vb (la misma
    ' disposición que Acreedores), con nombres desordenados que se leen por su lugar y su tipo: código/banco
    ' ctrMoneda/ctrNumeroCliente (fila 45), nombre ctrEstadoText (76), calle/núm. exterior/interior
    ' ctrMunicipioDelegacion/ctrColonia/ctrCalleNumero (130), CP/colonia ctrCódigoPostalControl/ctrReferenciasText
    ' (162), ciudad/estado ctrCalleNumeroText/ctrColoniaText (193), municipio/país ctrMunicipio/ctrCuentaBancaria
    ' (224), teléfonos ctrPaís/ctrTelefonos (278), folio/reporte ctrCódigoSAT/ctrCódigoBanco (332); barra
    ' ctrPanelBotones con Guardar = ctrBotónCancelar (F10, F10Botón) y Cancelar = ctrBotónAceptar (DialogResult
    ' Cancel); trabajo de fondo ctrTarea. Cuentas.Designer.vb/.vb y las piezas .Pantalla, .Manejadores y Bancos.Cuentas usan otras
    ' generaciones de nombres: UneControles (InicializaControles de Cuentas.vb, tras InitializeComponent) une cada
    ' una al control de su lugar y une con AddHandler los manejadores escritos sin Handles.

    ' Controles que crea Cuentas.Pantalla.Designer.vb y nadie declaraba.
    Private WithEvents ctrPanelBotones As DevComponents.DotNetBar.PanelEx
    Private WithEvents ctrBotónAceptar, ctrBotónCancelar As DevComponents.DotNetBar.ButtonX
    Private WithEvents ctrContenedorSombreado As ShadowPanel
    Private WithEvents ctrEtiquetaTituloCliente, ctrPaísText, ctrTipoEtiqueta, ctrNumeroClienteEtiqueta, ctrReferencias, ctrDireccíon, ctrCiudadText, ctrReferencíasText, ctrMonedaEtiqueta, ctrCalleNumeroSugerencia, ctrCódigoPostalText, ctrMunicipioDelegacionText As DevComponents.DotNetBar.LabelX
    Private WithEvents ctrCódigoBanco As DevComponents.Editors.IntegerInput
    Private WithEvents ctrCódigoSAT, ctrCuentaBancaria, ctrCalleNumero, ctrMunicipioDelegacion, ctrEstadoText, ctrColoniaText, ctrReferenciasText, ctrCalleNumeroText As DevComponents.DotNetBar.Controls.TextBoxX
    Private WithEvents ctrNumeroCliente, ctrMoneda As SearchTextBoxX
    Private WithEvents ctrTelefonos As PhoneControl
    Private WithEvents ctrCódigoPostalControl As CódigoPostalControl
    Private WithEvents ctrTarea As SpecialBackgroundWorker

    ' Cuentas.vb (sin lugar en la pantalla: quedan en Nothing).
    Private ctrNúmeroCuenta, ctrCLABE, ctrSucursal, ctrSaldoInicial, ctrPoblación, ctrProvSuc, ctrFax As Control
    Private ctrPanelDatos As Control
    ' .Pantalla
    Private txtCódigo As SearchTextBoxX
    Private txtNombre, txtCalle, txtNúmeroExterior, txtNúmeroInterior, txtColonia, txtCiudad, txtMunicipio, txtEstado, txtPais, txtFolio As DevComponents.DotNetBar.Controls.TextBoxX
    Private ctrTelefono1, ctrTelefono2 As PhoneControl
    Private bgwProceso As SpecialBackgroundWorker
    Private btnGuardar, btnLimpiar As DevComponents.DotNetBar.ButtonX
    ' .Manejadores
    Private cbxBanco As SearchTextBoxX
    Private nmrCódigoPostal As CódigoPostalControl
    Private txtPaís, nmrImprimir As DevComponents.DotNetBar.Controls.TextBoxX
    Private txtTeléfono1, txtTeléfono2 As PhoneControl
    Private optIncluirReportePOS As DevComponents.Editors.IntegerInput
    Private btnGrabar, btnCancelar As DevComponents.DotNetBar.ButtonX
    ' Bancos.Cuentas
    Private txtCveCuenta, txtBancoSAT As SearchTextBoxX

    ''' <summary>Une cada nombre de las piezas al control de Cuentas.Pantalla.Designer.vb que ocupa su lugar (InicializaControles de Cuentas.vb).</summary>
    Private Sub InicializaControles()
        ' Barra de botones, panel y trabajo de fondo.
        Me.ctrButtonsBar = Me.ctrPanelBotones : Me.ctrShadowPanel = Me.ctrContenedorSombreado : Me.ctrPanelDatos = Me.ctrContenedorSombreado
        Me.ctrGuardar = Me.ctrBotónCancelar : Me.btnGuardar = Me.ctrGuardar : Me.btnGrabar = Me.ctrGuardar
        Me.ctrCancelar = Me.ctrBotónAceptar : Me.btnLimpiar = Me.ctrCancelar : Me.btnCancelar = Me.ctrCancelar
        Me.ctrBackgroundWorker = Me.ctrTarea : Me.bgwProceso = Me.ctrTarea
        ' Código y banco.
        Me.ctrCódigo = Me.ctrMoneda : Me.txtCódigo = Me.ctrMoneda : Me.txtCveCuenta = Me.ctrMoneda
        Me.ctrBanco = Me.ctrNumeroCliente : Me.cbxBanco = Me.ctrNumeroCliente : Me.txtBancoSAT = Me.ctrNumeroCliente
        ' Nombre y domicilio.
        Me.ctrNombre = Me.ctrEstadoText : Me.txtNombre = Me.ctrEstadoText
        Me.ctrCalle = Me.ctrMunicipioDelegacion : Me.txtCalle = Me.ctrMunicipioDelegacion
        Me.ctrNúmeroExterior = Me.ctrColonia : Me.txtNúmeroExterior = Me.ctrColonia
        Me.ctrNúmeroInterior = Me.ctrCalleNumero : Me.txtNúmeroInterior = Me.ctrCalleNumero
        Me.ctrCódigoPostal = Me.ctrCódigoPostalControl : Me.nmrCódigoPostal = Me.ctrCódigoPostalControl
        Me.txtColonia = Me.ctrReferenciasText
        Me.txtCiudad = Me.ctrCalleNumeroText
        Me.txtEstado = Me.ctrColoniaText
        Me.txtMunicipio = Me.ctrMunicipio
        Me.txtPais = Me.ctrCuentaBancaria : Me.txtPaís = Me.ctrCuentaBancaria
        ' Teléfonos, folio y reporte.
        Me.ctrTeléfono1 = Me.ctrPaís : Me.ctrTelefono1 = Me.ctrPaís : Me.txtTeléfono1 = Me.ctrPaís
        Me.ctrTeléfono2 = Me.ctrTelefonos : Me.ctrTelefono2 = Me.ctrTelefonos : Me.txtTeléfono2 = Me.ctrTelefonos
        Me.ctrFolio = Me.ctrCódigoSAT : Me.txtFolio = Me.ctrCódigoSAT : Me.nmrImprimir = Me.ctrCódigoSAT
        Me.ctrReporte = Me.ctrCódigoBanco : Me.optIncluirReportePOS = Me.ctrCódigoBanco

        ' Manejadores escritos sin Handles.
        For Each Cuadro As SearchTextBoxX In {Me.ctrCódigo, Me.ctrBanco}
            AddHandler Cuadro.ButtonCustomClick, AddressOf ToolBarItemActionChange_Handler
        Next
        For Each Cuadro As DevComponents.DotNetBar.Controls.TextBoxX In {Me.ctrBanco, Me.ctrEstadoText, Me.ctrMunicipioDelegacion, Me.ctrColonia, Me.ctrCalleNumero, Me.ctrReferenciasText, Me.ctrCalleNumeroText, Me.ctrColoniaText, Me.ctrMunicipio, Me.ctrCuentaBancaria, Me.ctrCódigoSAT}
            AddHandler Cuadro.TextChanged, AddressOf txtSetValuesChangeProperty_Handler
            AddHandler Cuadro.Enter, AddressOf ToolBarItmemAnyTextBox_GotFocus
            AddHandler Cuadro.Leave, AddressOf ToolBarItemAnyTextBox_LostFocus
        Next
        AddHandler Me.ctrCódigoPostalControl.ButtonCustomClick, AddressOf txtStatusDeCapsulaInstalada_Validated
        AddHandler Me.ctrCódigoPostalControl.IniciaVerificación, AddressOf ctrCódigoPostal_BeginLocalizarColonia
        AddHandler Me.ctrCódigoPostalControl.CódigoPostalVerificado, AddressOf ctrCódigoPostal_ColoniaLocalizada
        For Each Botón As DevComponents.DotNetBar.ButtonX In {Me.ctrBotónCancelar, Me.ctrBotónAceptar}
            AddHandler Botón.Click, AddressOf CancelarCuentaAction_Handled
        Next
    End Sub

    ' Nombres llamados y nunca escritos, unidos a la pieza que hace el trabajo.

    ''' <summary>Cuentas.vb: aplica FormularioAcción a la pantalla (= .Pantalla Limpiar).</summary>
    Private Sub BloqueaControles()
        Limpiar()
    End Sub

    ''' <summary>Bancos.Cuentas: aplica FormularioAcción a la pantalla (= .Pantalla Limpiar).</summary>
    Private Sub ConfigurarFormulario()
        Limpiar()
    End Sub

    ''' <summary>Bancos.Cuentas, al terminar la carga: la pantalla espera la cuenta.</summary>
    Private Sub MostrarInformación()
        ChangeNotificación(Módulos.Constantes.MensajeEsperandoSelección)
    End Sub

    ''' <summary>.Pantalla: la regla de guardar tras cada cambio (= .Manejadores txtSetValuesChangeProperty_Handler).</summary>
    Private Sub ctrBanco_RegistroSeleccionado(sender As Object, e As EventArgs)
        txtSetValuesChangeProperty_Handler(sender, e)
    End Sub

    ''' <summary>.Manejadores y Bancos.Cuentas: registro elegido en el código o el banco (= .Pantalla txtCódigo_RegistroSeleccionado).</summary>
    Private Sub CodigoTextBoxX_Handler(sender As Object, Valor As Object)
        txtCódigo_RegistroSeleccionado(sender, Valor)
    End Sub

    Private Sub txtCveCuenta_ToolBarItemActionChange(sender As Object, Valor As Object)
        txtCódigo_RegistroSeleccionado(sender, Valor)
    End Sub

    Private Sub txtBancoSAT_ToolBarItemActionChange(sender As Object, Valor As Object)
        txtCódigo_RegistroSeleccionado(sender, Valor)
    End Sub

    ''' <summary>Cuentas.vb: F6 en el código postal (= .Pantalla txtStatusDeCapsulaInstalada_Validated, que inicia la búsqueda).</summary>
    Private Sub ctrCódigoPostal_ButtonCustomClick(sender As Object, e As EventArgs)
        txtStatusDeCapsulaInstalada_Validated(sender, e)
    End Sub

End Class
End Namespace
