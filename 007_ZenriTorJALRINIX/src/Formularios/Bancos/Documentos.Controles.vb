Imports DevComponents.DotNetBar
Imports DevComponents.Editors
Imports ZenriTor.Core.Forms.Controles

Namespace Formularios.Bancos
Partial Public Class Documentos

    ' Documentos de bancos (007): Documentos.Designer.vb crea la pantalla (sus nombres, desordenados, no
    ' dicen el dato: se leen por su lugar y su tipo): tipo ctrClavesDocumento (fila 48); cuenta
    ' Ctr_Txt_ConceptoOperación con su nombre ctr_Txt_Folio al lado (fila 80); folio Ctr_Txt_Cuenta con la
    ' fecha ctrFechaRegistro (fila 111); tipo de beneficiario ctrClavesAuxiliar con el beneficiario
    ' Ctr_Txt_NumeroReferencia (fila 142); importe Ctr_Txt_Monto con el rubro ctrTxtBeneficiario (su cuenta
    ' contable del importe) y el botón ctrBotónBeneficiario (fila 202); concepto ctr_Txt_Observaciones
    ' (fila 233); estatus ctrEstadoDocumento; abajo ctrBotónGuardar y ctrBotónCancelar; ctrBackgroundWorker.
    ' Documentos.Formulario.Designer.vb y las piezas .Formulario, .Operaciones y .Botones nombran los mismos controles de otras maneras: aquí
    ' se declaran y UneControles (tras InitializeComponent) une cada nombre al control de la pantalla.

    ' Tipo de documento.
    Friend WithEvents ctrConsecutivo As SpecialComboBoxX
    Friend WithEvents cboTipo As SpecialComboBoxX
    ' Cuenta.
    Friend WithEvents ctrCtaContable As SearchTextBoxX
    Friend WithEvents txtCuenta As SearchTextBoxX
    Friend WithEvents ctrCuentaBancaria As SearchTextBoxX
    ' Folio y fecha.
    Friend WithEvents txtFolio As SearchTextBoxX
    Friend WithEvents dtpFecha As DevComponents.Editors.DateTimeAdv.DateTimeInput
    ' Tipo de beneficiario y beneficiario.
    Friend WithEvents ctrRefMódulo As SpecialComboBoxX
    Friend WithEvents txtBeneficiario As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents ctrContacto As DevComponents.DotNetBar.Controls.TextBoxX
    ' Importe y rubro.
    Friend WithEvents txtImporte As DoubleInput
    Friend WithEvents ctrCtaContableImporte As SearchTextBoxX
    Friend WithEvents txtRubro As SearchTextBoxX
    Friend WithEvents ctrCuentaContable As SearchTextBoxX
    ' Concepto.
    Friend WithEvents ctrConceptoGeneral As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtConcepto As DevComponents.DotNetBar.Controls.TextBoxX
    ' Estatus y botones.
    Friend WithEvents btnEstatus As FlashLabelX
    Friend WithEvents btnGuardar As ButtonX
    Friend WithEvents btnAceptar As ButtonX
    Friend WithEvents btnCerrar As ButtonX
    Friend WithEvents btnCancelar As ButtonX
    ' El botón junto al importe: trae el importe de los CFDI del SAT (se oculta cuando el importe sale de las aplicaciones).
    Friend WithEvents btnAutorizarFacturas As ButtonX
    Friend WithEvents ctrCapturaManual As ButtonX
    ' Proceso en segundo plano.
    Friend WithEvents bgwProceso As SpecialBackgroundWorker
    Friend WithEvents objBackgroundWorker As SpecialBackgroundWorker
    ' Primer campo de la captura y el que sigue al folio: la fecha.
    Friend ctrPrimerControl As Control
    Friend ctrSiguienteControl As Control

    ' Controles de otro diseño sin lugar en esta pantalla (forma de pago, póliza, folio interno, número de
    ' cuenta, CFDI sin relacionar): sueltos, fuera de la ventana.
    Friend ctrFormaPago As New Control
    Friend ctrPoliza As New Control
    Friend ctrNumeroCuenta As New Control
    Friend ctrFolioInterno As New DevComponents.DotNetBar.Controls.TextBoxX
    Friend ctrPanelSinCFDI As New PanelEx
    Friend ctrGridSinCFDI As New Control
    Friend ctrPanelTiposDocumentos As New PanelEx

    ' Controles que crea Documentos.Designer.vb y declara Documentos.Formulario.Designer.vb con otro nombre.
    Private Sub UneControles()
        ctrTipo = ctrClavesDocumento : ctrConsecutivo = ctrClavesDocumento : cboTipo = ctrClavesDocumento
        ctrCuenta = Ctr_Txt_ConceptoOperación : ctrCtaContable = Ctr_Txt_ConceptoOperación : txtCuenta = Ctr_Txt_ConceptoOperación : ctrCuentaBancaria = Ctr_Txt_ConceptoOperación
        ctrNombreCuenta = ctr_Txt_Folio
        ctrFolio = Ctr_Txt_Cuenta : txtFolio = Ctr_Txt_Cuenta
        ctrFecha = ctrFechaRegistro : dtpFecha = ctrFechaRegistro
        ctrTipoBeneficiario = ctrClavesAuxiliar : ctrRefMódulo = ctrClavesAuxiliar
        ctrBeneficiario = Ctr_Txt_NumeroReferencia : txtBeneficiario = Ctr_Txt_NumeroReferencia : ctrContacto = Ctr_Txt_NumeroReferencia
        ctrImporte = Ctr_Txt_Monto : txtImporte = Ctr_Txt_Monto
        ctrRubro = ctrTxtBeneficiario : ctrCtaContableImporte = ctrTxtBeneficiario : txtRubro = ctrTxtBeneficiario : ctrCuentaContable = ctrTxtBeneficiario
        ctrConcepto = ctr_Txt_Observaciones : ctrConceptoGeneral = ctr_Txt_Observaciones : txtConcepto = ctr_Txt_Observaciones
        ctrEstatus = ctrEstadoDocumento : btnEstatus = ctrEstadoDocumento
        ctrGuardar = ctrBotónGuardar : btnGuardar = ctrBotónGuardar : btnAceptar = ctrBotónGuardar
        ctrCancelar = ctrBotónCancelar : btnCerrar = ctrBotónCancelar : btnCancelar = ctrBotónCancelar
        btnAutorizarFacturas = ctrBotónBeneficiario : ctrCapturaManual = ctrBotónBeneficiario
        ctrButtonsBar = ctrPanelSuperior : ctrShadowPanel = ctrPanelPrincipal
        bgwProceso = ctrBackgroundWorker : objBackgroundWorker = ctrBackgroundWorker
        ctrPrimerControl = ctrFechaRegistro : ctrSiguienteControl = ctrFechaRegistro

        ' Manejadores escritos sin Handles: los botones de abajo y el de los CFDI (.Botones Botones_Click).
        AddHandler ctrBotónGuardar.Click, AddressOf Botones_Click
        AddHandler ctrBotónCancelar.Click, AddressOf Botones_Click
        AddHandler ctrBotónBeneficiario.Click, AddressOf Botones_Click
        ' Los pasos de la captura (Documentos.Textos.vb): tipo, búsquedas de cuenta, folio y rubro, y los campos que
        ' habilitan Guardar.
        AddHandler ctrClavesDocumento.SelectedIndexChanged, AddressOf TipoElegido
        AddHandler ctrClavesDocumento.KeyUp, AddressOf TipoTecleado
        AddHandler Ctr_Txt_ConceptoOperación.ButtonCustomClick, AddressOf Buscar_Click
        AddHandler ctrTxtBeneficiario.ButtonCustomClick, AddressOf Buscar_Click
        AddHandler Ctr_Txt_Cuenta.ButtonCustom2Click, AddressOf Buscar_Click
        AddHandler Ctr_Txt_Cuenta.ButtonCustomClick, AddressOf SiguienteFolio_Click
        AddHandler Ctr_Txt_ConceptoOperación.RegistroChanged, AddressOf SearchTextBox_RegistroSeleccionado
        AddHandler ctrTxtBeneficiario.RegistroChanged, AddressOf SearchTextBox_RegistroSeleccionado
        AddHandler Ctr_Txt_Monto.ValueChanged, AddressOf ctrLeave_Handler
        AddHandler ctr_Txt_Observaciones.TextChanged, AddressOf ctrLeave_Handler
    End Sub

End Class
End Namespace
