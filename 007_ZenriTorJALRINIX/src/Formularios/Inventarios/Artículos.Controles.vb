Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports ZenriTor.Core.Forms.Controles

' Artículos (007): the screen InitializeComponent (Artículos.Designer.vb) creates, declared here, and the other
' generations' names of the same controls (Artículos.Formulario, .Estados, .Búsquedas, .Botones, .Proceso, .Resultados, .Generales.Designer, .Opciones.designer) pointed at them by place,
' type and tab order (UneControles, called after InitializeComponent).
Namespace Formularios.Inventarios
    Partial Public Class Artículos

        ''' <summary>
        ''' The controls InitializeComponent builds. UneControles points every alias field below at
        ''' one of these, so a property set through an alias such as btnSeries.Enabled lands on the
        ''' control declared here.
        ''' </summary>
        Friend WithEvents ctrPanelBotones As DevComponents.DotNetBar.PanelEx
        Friend WithEvents ctrButtonAgregarComponenteArmado As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrButtonImportarProductosServicios As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrButtonActualizarPrecios As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrButtonPredeterminar As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrButtonVaciar As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrButtonOpciones As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrBotonCancelar As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrButtonAceptar As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' ctrShadowPanel and ctrPanelInformación both point at this panel.
        ''' </summary>
        Friend WithEvents ctrPanelGenerales As ZenriTor.Core.Forms.Controles.ShadowPanel
        ''' <summary>
        ''' panelEstado and ctrMensajePrecios both point at this label. The Agregar state makes it
        ''' visible and flashing only while the price button is enabled, and every other state stops
        ''' it and hides it.
        ''' </summary>
        Friend WithEvents ctrFlashLabelValor As ZenriTor.Core.Forms.Controles.FlashLabelX
        Friend WithEvents ctrTextBoxUnidadMedida As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents ctrLabel1 As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' This IntegerInput stands behind capLongitud, ctrLongitudDeSeries and ctrLongitudDeSerie.
        ''' It has its own ValueChanged hookup because its type differs from the two DoubleInput
        ''' fields.
        ''' </summary>
        Friend WithEvents ctrVentanaElección As DevComponents.Editors.IntegerInput
        Friend WithEvents SwitchEsImportacion As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ctrLabel13 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTextBoxEsServicio As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ctrLabel4 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTextBoxEmbalaje As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents ctrLabel15 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrLabel5 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTextBoxClaveServicio As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents TextBoxClaveUnidadSat As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrLabel3 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTextBoxClaveProductoServicio As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrLabel14 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrLabel7 As DevComponents.DotNetBar.LabelX
        Friend WithEvents SwitchTraslados As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ctrLabel16 As DevComponents.DotNetBar.LabelX
        Friend WithEvents SwitchEsInventariable As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ctrLabel17 As DevComponents.DotNetBar.LabelX
        Friend WithEvents SwitchRegimenFiscal As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ctrLabel2 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ComboBoxClaveTeneduria As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents ctrLabel22 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ComboBoxUnidadPresentacion As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents ctrLabel18 As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' ctrTextBoxLote is the cost entry (capCosto, ctrCosto) and ctrLabel9 is the conversion
        ''' factor entry (capFactorDeConversión and two other names). The names here do not match
        ''' that use, so go by the assignments in UneControles.
        ''' </summary>
        Friend WithEvents ctrTextBoxLote As DevComponents.Editors.DoubleInput
        Friend WithEvents ctrLabel9 As DevComponents.Editors.DoubleInput
        Friend WithEvents ctrTextBoxFolioOficial As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTextBoxPais As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrLabel20 As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' The item code box, reached through six names. A lookup, a Leave or a RegistroChanged on
        ''' it runs the handlers added in UneControles.
        ''' </summary>
        Friend WithEvents TextBoxTratoEspecial As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrTextBoxPermisoImportacion As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrLabel1A As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrLabel3A As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrLabel8 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrLabel24 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrTextBoxDescripción As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrLabel21 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrLabel10 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrLabel11 As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrLabel12 As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' bgwProceso and ctrBackgroundWorker both point at this worker. Handlers declared with
        ''' Handles under either name all receive its events.
        ''' </summary>
        Friend WithEvents ctrWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker

        ''' <summary>
        ''' The alias fields start here. Because they are WithEvents, assigning a control to one
        ''' detaches Handles handlers from its previous value and attaches them to the new control.
        ''' One control can therefore run handlers written against several names.
        ''' </summary>
        Friend WithEvents txtArtCodigo As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrTextBoxID As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents txtCódigo As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrCódigoArtículo As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents GetID As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents txtClasificacionCodigo As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrTextBoxClasificación As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrCódigoClasificación As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents GetClasificación As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents txtDescripción As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents txtArtDescripcion As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrTextBoxNombre As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents txtArtUnidadDeCompra As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrUnidadDeCompra As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents txtArtUnidadDeVenta As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrUnidadDeVenta As DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrTextBoxUnidadCantidad As DevComponents.DotNetBar.Controls.TextBoxX
        ''' <summary>
        ''' Both names hold ctrLabel9 after UneControles. Estados writes FactorDeConversión through
        ''' capFactorDeConversión, which raises ValueChanged on ctrLabel9 and so reaches
        ''' Controles_Changed.
        ''' </summary>
        Friend WithEvents capFactorDeConversión As DevComponents.Editors.DoubleInput
        Friend WithEvents ctrFactorDeConversión As DevComponents.Editors.DoubleInput
        Friend WithEvents capCosto As DevComponents.Editors.DoubleInput
        ''' <summary>
        ''' The purchase and sale tax combos are ComboBoxUnidadPresentacion and
        ''' ComboBoxClaveTeneduria. Estados casts every item to Impuestos.Registro, so whatever
        ''' fills these lists must add only that type.
        ''' </summary>
        Friend WithEvents cmbArtImpuestoDeCompra As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents ctrImpuestoDeCompra As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents cmbImpuestoDeCompra As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents cmbArtImpuestoDeVenta As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents ctrImpuestoDeVenta As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents cmbImpuestoDeVenta As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        ''' <summary>
        ''' Each switch name maps to one designer switch. For example, swControlDeExistencias is
        ''' SwitchEsInventariable, and its value decides btnAplicar's enabled state in Agregar.
        ''' </summary>
        Friend WithEvents swEsModificable As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ctrEsModificable As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents swControlDeExistencias As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ctrControlDeExistencias As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents swArtEsKit As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents ctrEsKit As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents swArtControlDeSeries As DevComponents.DotNetBar.Controls.SwitchButton
        Friend WithEvents capLongitud As DevComponents.Editors.IntegerInput
        Friend WithEvents ctrLongitudDeSeries As DevComponents.Editors.IntegerInput
        Friend WithEvents swEtiquetable As DevComponents.DotNetBar.Controls.SwitchButton
        ''' <summary>
        ''' The SAT product box is reached by six names here plus txtProductoSAT. The SAT unit box
        ''' follows the same pattern with txtUnidadSAT.
        ''' </summary>
        Friend WithEvents txtSatProductoCódigo As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrTextBoxProductoSAT As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrSatProducto As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents GetProductoSAT As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents txtBuscar1 As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents txtSatUnidadCódigo As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrTextBoxUnidadSAT As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrSatUnidad As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents GetUnidadSAT As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents txtBuscar2 As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents cmbArtMarca As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents cmbMarca As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        ''' <summary>
        ''' The movement lock combo is ctrTextBoxUnidadMedida. Estados sets its SelectedIndex
        ''' straight from BloquearMovimientos, so item order equals stored value.
        ''' </summary>
        Friend WithEvents cmbArtBloquearMovimientos As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents cmbBloqueoMovimientos As ZenriTor.Core.Forms.Controles.SpecialComboBoxX
        Friend WithEvents panelEstado As ZenriTor.Core.Forms.Controles.FlashLabelX
        Friend WithEvents btnAceptar As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrButtonSave As DevComponents.DotNetBar.ButtonX
        Friend WithEvents btnCancelar As DevComponents.DotNetBar.ButtonX
        Friend WithEvents ctrButtonClose As DevComponents.DotNetBar.ButtonX
        Friend WithEvents btnDescripción As DevComponents.DotNetBar.ButtonX
        Friend WithEvents btnArtDescripción As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' btnDescripción, btnOpciones, btnSeries and ctrToolDescripción all point at
        ''' ctrButtonOpciones. Modificar disables it through btnOpciones, and Agregar re-enables it
        ''' through btnSeries, so the last write wins.
        ''' </summary>
        Friend WithEvents btnOpciones As DevComponents.DotNetBar.ButtonX
        Friend WithEvents btnNiveles As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' btnNiveles, btnAplicar and ctrToolSucursal all point at ctrButtonVaciar.
        ''' </summary>
        Friend WithEvents btnAplicar As DevComponents.DotNetBar.ButtonX
        Friend WithEvents btnPaquete As DevComponents.DotNetBar.ButtonX
        Friend WithEvents btnSeries As DevComponents.DotNetBar.ButtonX
        Friend WithEvents btnListaDePrecios As DevComponents.DotNetBar.ButtonX
        Friend WithEvents btnMárgenes As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' A ButtonX despite its prefix. It shares ctrButtonImportarProductosServicios with
        ''' btnMárgenes, so hiding chkArtExistencias when the database action changes hides that
        ''' button.
        ''' </summary>
        Friend WithEvents chkArtExistencias As DevComponents.DotNetBar.ButtonX
        Friend WithEvents btnParámetrosEspeciales As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' btnTiposDePrecio, btnParámetrosEspeciales and ctrToolEspeciales all point at
        ''' ctrButtonAgregarComponenteArmado. Its visibility follows the database action the same
        ''' way as chkArtExistencias.
        ''' </summary>
        Friend WithEvents btnTiposDePrecio As DevComponents.DotNetBar.ButtonX
        Friend WithEvents bgwProceso As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
        Friend WithEvents ctrPanelInformación As ZenriTor.Core.Forms.Controles.ShadowPanel
        Friend WithEvents lblTitulo As DevComponents.DotNetBar.LabelX
        Friend WithEvents txtUnidadSAT As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents txtProductoSAT As ZenriTor.Core.Forms.Controles.SearchTextBoxX
        ''' <summary>
        ''' These are typed Object, so their members are reached only by late binding or a cast.
        ''' </summary>
        Private ctrNoVisible1 As Object
        Private ctrNoVisible2 As Object
        ''' <summary>
        ''' Fourteen plain references in tab order, one per editable field. They leave out the code
        ''' box, the classification box, the two SAT boxes and the lock combo. These fields are not
        ''' WithEvents, so assigning them attaches no handlers.
        ''' </summary>
        Private ctrCampo1 As Control
        Private ctrCampo2 As Control
        Private ctrCampo3 As Control
        Private ctrCampo4 As Control
        Private ctrCampo5 As Control
        Private ctrCampo6 As Control
        Private ctrCampo7 As Control
        Private ctrCampo8 As Control
        Private ctrCampo9 As Control
        Private ctrCampo10 As Control
        Private ctrCampo11 As Control
        Private ctrCampo12 As Control
        Private ctrCampo13 As Control
        Private ctrCampo14 As Control

        ''' <summary>
        ''' Must run after InitializeComponent has created every control, and only once. A second
        ''' call keeps the WithEvents aliases as they are, but it repeats each AddHandler, so every
        ''' handler added below would run twice per event.
        ''' </summary>
        Private Sub UneControles()
            ' The alias blocks are grouped by target control. Every name in a block reads and
            ' writes the same box.
            txtArtCodigo = TextBoxTratoEspecial
            ctrTextBoxID = TextBoxTratoEspecial
            txtCódigo = TextBoxTratoEspecial
            ctrCódigoArtículo = TextBoxTratoEspecial
            GetID = TextBoxTratoEspecial
            ctrCódigo = TextBoxTratoEspecial
            ' txtDescripción points at the classification box here, not at the description box.
            txtClasificacionCodigo = ctrTextBoxClaveServicio
            ctrTextBoxClasificación = ctrTextBoxClaveServicio
            ctrClasificación = ctrTextBoxClaveServicio
            ctrCódigoClasificación = ctrTextBoxClaveServicio
            GetClasificación = ctrTextBoxClaveServicio
            txtDescripción = ctrTextBoxClaveServicio
            ' The description box. It is the only field that also gets KeyPress and KeyDown
            ' handlers further down.
            txtArtDescripcion = ctrTextBoxDescripción
            ctrNombre = ctrTextBoxDescripción
            ctrTextBoxNombre = ctrTextBoxDescripción
            ' ctrLabel3A holds the purchase unit and ctrLabel1A holds the sale unit.
            ' ctrTextBoxUnidadCantidad is a fourth name for the sale unit.
            txtArtUnidadDeCompra = ctrLabel3A
            ctrUnidadDeCompra = ctrLabel3A
            ctrUnidadCompra = ctrLabel3A
            txtArtUnidadDeVenta = ctrLabel1A
            ctrUnidadDeVenta = ctrLabel1A
            ctrUnidadVenta = ctrLabel1A
            ctrTextBoxUnidadCantidad = ctrLabel1A
            capFactorDeConversión = ctrLabel9
            ctrFactorDeConversión = ctrLabel9
            ctrFactorConversión = ctrLabel9
            capCosto = ctrTextBoxLote
            ctrCosto = ctrTextBoxLote
            cmbArtImpuestoDeCompra = ComboBoxUnidadPresentacion
            ctrImpuestoDeCompra = ComboBoxUnidadPresentacion
            ctrImpuestoCompra = ComboBoxUnidadPresentacion
            cmbImpuestoDeCompra = ComboBoxUnidadPresentacion
            cmbArtImpuestoDeVenta = ComboBoxClaveTeneduria
            ctrImpuestoDeVenta = ComboBoxClaveTeneduria
            ctrImpuestoVenta = ComboBoxClaveTeneduria
            cmbImpuestoDeVenta = ComboBoxClaveTeneduria
            ' SwitchRegimenFiscal backs the "modifiable" flag, SwitchEsInventariable backs stock
            ' control, SwitchTraslados backs the kit flag, ctrTextBoxEsServicio backs serial
            ' control and SwitchEsImportacion backs the label flag.
            swEsModificable = SwitchRegimenFiscal
            ctrEsModificable = SwitchRegimenFiscal
            ctrModificable = SwitchRegimenFiscal
            swControlDeExistencias = SwitchEsInventariable
            ctrControlDeExistencias = SwitchEsInventariable
            ctrInventariable = SwitchEsInventariable
            swArtEsKit = SwitchTraslados
            ctrEsKit = SwitchTraslados
            ctrEsPaquete = SwitchTraslados
            swArtControlDeSeries = ctrTextBoxEsServicio
            ctrControlDeSeries = ctrTextBoxEsServicio
            capLongitud = ctrVentanaElección
            ctrLongitudDeSeries = ctrVentanaElección
            ctrLongitudDeSerie = ctrVentanaElección
            swEtiquetable = SwitchEsImportacion
            ctrEtiquetable = SwitchEsImportacion
            txtSatProductoCódigo = ctrTextBoxClaveProductoServicio
            ctrTextBoxProductoSAT = ctrTextBoxClaveProductoServicio
            ctrProductoSAT = ctrTextBoxClaveProductoServicio
            ctrSatProducto = ctrTextBoxClaveProductoServicio
            GetProductoSAT = ctrTextBoxClaveProductoServicio
            txtBuscar1 = ctrTextBoxClaveProductoServicio
            txtSatUnidadCódigo = TextBoxClaveUnidadSat
            ctrTextBoxUnidadSAT = TextBoxClaveUnidadSat
            ctrUnidadSAT = TextBoxClaveUnidadSat
            ctrSatUnidad = TextBoxClaveUnidadSat
            GetUnidadSAT = TextBoxClaveUnidadSat
            txtBuscar2 = TextBoxClaveUnidadSat
            ' The brand combo. Estados fills it through .Text rather than by index, which is why
            ' its change hookup below uses TextChanged.
            cmbArtMarca = ctrTextBoxEmbalaje
            ctrMarca = ctrTextBoxEmbalaje
            cmbMarca = ctrTextBoxEmbalaje
            cmbArtBloquearMovimientos = ctrTextBoxUnidadMedida
            cmbBloqueoMovimientos = ctrTextBoxUnidadMedida
            ctrBloquearMovimientos = ctrTextBoxUnidadMedida
            ' The price notice label. The Agregar state sets its visibility from
            ' btnArtDescripción.Enabled, which points at ctrButtonActualizarPrecios.
            panelEstado = ctrFlashLabelValor
            ctrMensajePrecios = ctrFlashLabelValor
            btnAceptar = ctrButtonAceptar ' .Botones saves with btnAceptar; .Estados's Agregar enables it and .Botones's rule (txtArtCodigo_TextChanged) then sets it
            ctrGuardar = ctrButtonAceptar
            ctrButtonSave = ctrButtonAceptar
            btnCancelar = ctrBotonCancelar
            ctrCancelar = ctrBotonCancelar
            ctrButtonClose = ctrBotonCancelar
            ' The eight bottom-bar buttons each receive two to four names here. All of them also
            ' share Botones_Click, added at the end.
            btnDescripción = ctrButtonOpciones
            btnArtDescripción = ctrButtonActualizarPrecios ' .Estados offers it by INVARTPRE, with the price notice
            ctrToolDescripción = ctrButtonOpciones
            btnOpciones = ctrButtonOpciones
            btnNiveles = ctrButtonVaciar
            btnAplicar = ctrButtonVaciar
            ctrToolSucursal = ctrButtonVaciar
            btnPaquete = ctrButtonPredeterminar
            ctrToolPaquete = ctrButtonPredeterminar
            btnSeries = ctrButtonOpciones
            btnListaDePrecios = ctrButtonActualizarPrecios
            ctrToolPrecios = ctrButtonActualizarPrecios
            btnMárgenes = ctrButtonImportarProductosServicios
            chkArtExistencias = ctrButtonImportarProductosServicios
            ctrToolMárgenes = ctrButtonImportarProductosServicios
            btnParámetrosEspeciales = ctrButtonAgregarComponenteArmado
            btnTiposDePrecio = ctrButtonAgregarComponenteArmado
            ctrToolEspeciales = ctrButtonAgregarComponenteArmado
            bgwProceso = ctrWorker
            ctrBackgroundWorker = ctrWorker
            ctrShadowPanel = ctrPanelGenerales
            ctrPanelInformación = ctrPanelGenerales
            ctrButtonsBar = ctrPanelBotones
            ' Estados writes the plain or clone title into this label through lblTitulo.
            lblTitulo = ctrLabel24
            txtUnidadSAT = TextBoxClaveUnidadSat
            txtProductoSAT = ctrTextBoxClaveProductoServicio
            ctrNoVisible1 = ctrStatusBarArea4 ' two spare status-bar areas
            ctrNoVisible2 = ctrStatusBarArea5
            ' Same order as the field list above, from description down to brand.
            ctrCampo1 = ctrTextBoxDescripción
            ctrCampo2 = ctrLabel3A
            ctrCampo3 = ctrLabel1A
            ctrCampo4 = ctrLabel9
            ctrCampo5 = ctrTextBoxLote
            ctrCampo6 = ComboBoxUnidadPresentacion
            ctrCampo7 = ComboBoxClaveTeneduria
            ctrCampo8 = SwitchRegimenFiscal
            ctrCampo9 = SwitchEsInventariable
            ctrCampo10 = SwitchTraslados
            ctrCampo11 = ctrTextBoxEsServicio
            ctrCampo12 = ctrVentanaElección
            ctrCampo13 = SwitchEsImportacion
            ctrCampo14 = ctrTextBoxEmbalaje
            ' Handlers the pieces wrote without Handles (.Búsquedas): lookups on leaving a box and on a pick, the character counter,
            ' the name's upper case and Enter.
            For Each Caja In {TextBoxTratoEspecial, ctrTextBoxClaveServicio, TextBoxClaveUnidadSat, ctrTextBoxClaveProductoServicio}
                ' Caja is inferred as SearchTextBoxX, since every array element has that type,
                ' which makes RegistroChanged reachable. Leaving any of these four lookup boxes
                ' runs ctrTextBoxID_Leave.
                AddHandler Caja.Leave, AddressOf ctrTextBoxID_Leave
                AddHandler Caja.RegistroChanged, AddressOf Me_OnRegistroChange
            Next
            For Each Caja In {ctrTextBoxDescripción, ctrLabel3A, ctrLabel1A}
                ' Only the three free-text boxes, the description and the two units, get KeyUp and
                ' the Leave check.
                AddHandler Caja.KeyUp, AddressOf Me_KeyUp
                AddHandler Caja.Leave, AddressOf Me_TextBoxNoDisponible
            Next
            ' KeyPress and KeyDown are wired only on the description box.
            AddHandler ctrTextBoxDescripción.KeyPress, AddressOf Me_TextBoxInvertirLetras
            AddHandler ctrTextBoxDescripción.KeyDown, AddressOf Me_TextBoxEnterPresionado
            ' .Botones's change rule (counter, dependent switches and buttons, CanSave and the save button) on every field, the
            ' lookups' acceptance (.Búsquedas's Me_TextBoxValidado) and .Botones's button handler on the bottom bar.
            For Each Campo As Control In {ctrTextBoxDescripción, ctrLabel3A, ctrLabel1A, ctrTextBoxEmbalaje}
                ' Campo is typed Control, so TextChanged from the Control base class is available
                ' for both the text boxes and the brand combo.
                AddHandler Campo.TextChanged, AddressOf Controles_Changed
            Next
            For Each Entrada In {ctrLabel9, ctrTextBoxLote}
                ' Loading a record writes both values and fires this handler. Estados clears
                ' Modificado afterwards, so the load does not count as an edit.
                AddHandler Entrada.ValueChanged, AddressOf Controles_Changed
            Next
            AddHandler ctrVentanaElección.ValueChanged, AddressOf Controles_Changed
            For Each Interruptor In {SwitchRegimenFiscal, SwitchEsInventariable, SwitchTraslados, ctrTextBoxEsServicio, SwitchEsImportacion}
                ' Five switches. Setting switch values in code, as Inicial and VisualizarRegistro
                ' do, also runs Controles_Changed.
                AddHandler Interruptor.ValueChanged, AddressOf Controles_Changed
            Next
            For Each Lista In {ComboBoxUnidadPresentacion, ComboBoxClaveTeneduria, ctrTextBoxUnidadMedida}
                ' Inicial sets the tax combos to index 1 or 0 and the lock combo to 0, and each of
                ' those changes fires Controles_Changed.
                AddHandler Lista.SelectedIndexChanged, AddressOf Controles_Changed
            Next
            For Each Caja In {ctrTextBoxClaveServicio, TextBoxClaveUnidadSat, ctrTextBoxClaveProductoServicio}
                ' Validated is wired only on the three lookup boxes other than the code box.
                AddHandler Caja.Validated, AddressOf Me_TextBoxValidado
            Next
            For Each Botón In {ctrButtonAceptar, ctrBotonCancelar, ctrButtonOpciones, ctrButtonVaciar, ctrButtonPredeterminar, ctrButtonActualizarPrecios, ctrButtonImportarProductosServicios, ctrButtonAgregarComponenteArmado}
                ' One handler serves all eight buttons, so it must tell them apart by sender. A
                ' Handles clause on any alias of these buttons would run as well.
                AddHandler Botón.Click, AddressOf Botones_Click
            Next
        End Sub

    End Class
End Namespace
