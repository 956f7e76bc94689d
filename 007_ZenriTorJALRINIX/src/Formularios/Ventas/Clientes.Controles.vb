Imports DevComponents.DotNetBar

' Clientes junta cinco generaciones de nombres para los mismos controles: InitializeComponent (Clientes.Diseño.vb)
' crea los controles, Clientes.vb y Clientes.Designer.vb los declaran con otros nombres, y Clientes.Formulario,
' .Acciones, .EventosControles, .BotonesYSegundoPlano y .Resultados los llaman de otros más. Cada control tiene
' una sola copia (el campo WithEvents); los demás nombres lo devuelven.
Namespace Formularios.Ventas
    Partial Public Class Clientes

        '{Controles que crea InitializeComponent (Clientes.Diseño.vb) sin declaración en otra pieza}
        Friend WithEvents btnMaestroNew As DevComponents.DotNetBar.ButtonX
        ''' <summary>
        ''' This field and the other LabelX and ButtonX fields in this group have no alias property,
        ''' so this is their only name. Without As New they hold Nothing until something assigns
        ''' them. Because each is WithEvents, a Handles clause naming one of them follows whatever
        ''' control the field currently holds.
        ''' </summary>
        Friend WithEvents btnMaestroDelete As DevComponents.DotNetBar.ButtonX
        Friend WithEvents btnMaestroEdit As DevComponents.DotNetBar.ButtonX
        Friend WithEvents lblÚltimaSemanaCobranza As DevComponents.DotNetBar.LabelX
        Friend WithEvents lblDíasPermitidosCrédito As DevComponents.DotNetBar.LabelX
        Friend WithEvents lblÚltimoPago As DevComponents.DotNetBar.LabelX
        Friend WithEvents lblCrédito As DevComponents.DotNetBar.LabelX
        Friend WithEvents lblDescuento As DevComponents.DotNetBar.LabelX
        Friend WithEvents lblNegociaciónProgramadorPromedio As DevComponents.DotNetBar.LabelX
        ''' <summary>
        ''' Reading one of these labels before it has been assigned returns Nothing, so code that
        ''' touches them must run after the control is created.
        ''' </summary>
        Friend WithEvents ctrlLabelPrecio As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrlLabelÁrea As DevComponents.DotNetBar.LabelX
        Friend WithEvents lblUsrFNU As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrlLabelLínea As DevComponents.DotNetBar.LabelX
        Friend WithEvents lblDíasPermitidosCréditoSolicitado As DevComponents.DotNetBar.LabelX
        Friend WithEvents lblUsrFRM As DevComponents.DotNetBar.LabelX
        Friend WithEvents tbDescripciónOperativa As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrlLabelInformación As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrlLabelNivelDeDemanda As DevComponents.DotNetBar.LabelX
        Friend WithEvents lblTelAlt As DevComponents.DotNetBar.LabelX
        Friend WithEvents lblDE As DevComponents.DotNetBar.LabelX
        Friend WithEvents lblSDV As DevComponents.DotNetBar.LabelX
        Friend WithEvents lblEstado As DevComponents.DotNetBar.LabelX
        Friend WithEvents lblPaísCódigoPostal As DevComponents.DotNetBar.LabelX
        Friend WithEvents lblMoneda As DevComponents.DotNetBar.LabelX
        Friend WithEvents ctrlLabelDescripciónLocal As DevComponents.DotNetBar.LabelX

        '{Nombres de InitializeComponent unidos a los controles que declaran Clientes.vb y Clientes.Designer.vb: una sola copia de cada control}
        Friend Property pnlContent As DevComponents.DotNetBar.PanelEx
            Get
                ' The getter returns the ctrButtonsBar field itself and makes no copy. A panel
                ' stored through pnlContent and one read back through ctrButtonsBar are therefore
                ' the same object.
                Return ctrButtonsBar
            End Get
            Set(value As DevComponents.DotNetBar.PanelEx)
                ' Assigning here rebinds the WithEvents field ctrButtonsBar. Any Handles clause on
                ' ctrButtonsBar detaches from the previous panel and attaches to value.
                ctrButtonsBar = value
            End Set
        End Property
        ''' <summary>
        ''' btnMaestroSave is a writable name for ctrGuardar. The Click handler declared with
        ''' Handles ctrGuardar.Click fires for whichever button was last stored through this setter.
        ''' </summary>
        Friend Property btnMaestroSave As DevComponents.DotNetBar.ButtonX
            Get
                ' The click handler tests sender Is tlbbarButtonGuardar. That alias and this
                ' getter both return ctrGuardar, so a click on the button stored under this name
                ' takes the save branch.
                Return ctrGuardar
            End Get
            Set(value As DevComponents.DotNetBar.ButtonX)
                ctrGuardar = value
            End Set
        End Property
        ''' <summary>
        ''' btnMaestroClose writes ctrCancelar. A click on that button matches tlbbarButtonCancelar
        ''' and sets DialogResult to Cancel.
        ''' </summary>
        Friend Property btnMaestroClose As DevComponents.DotNetBar.ButtonX
            Get
                Return ctrCancelar
            End Get
            Set(value As DevComponents.DotNetBar.ButtonX)
                ctrCancelar = value
            End Set
        End Property
        ''' <summary>
        ''' The property type repeats the field type, Core.Forms.Controles.ShadowPanel. If the field
        ''' type changes, this property must change with it or the assignment no longer compiles.
        ''' </summary>
        Friend Property pnlMaestroContainer As Core.Forms.Controles.ShadowPanel
            Get
                Return ctrShadowPanel
            End Get
            Set(value As Core.Forms.Controles.ShadowPanel)
                ctrShadowPanel = value
            End Set
        End Property
        ''' <summary>
        ''' cbÚltimaSemanaCobranza reads and writes ctrRégimenFiscal. The save reads this same
        ''' search box as cntlRégimenFiscal.RegistroSeleccionado, and the GetRégimenFiscalSAT lookup
        ''' filters by its Text.
        ''' </summary>
        Friend Property cbÚltimaSemanaCobranza As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrRégimenFiscal
            End Get
            Set(value As Core.Forms.Controles.SearchTextBoxX)
                ctrRégimenFiscal = value
            End Set
        End Property
        ''' <summary>
        ''' nudCrédito writes ctrRetenciónIVA, whose Value the save copies into RetenciónIVA through
        ''' cntrRIVA. nudDescuento below writes ctrRetenciónISR, which the save reads through
        ''' cntrRISR.
        ''' </summary>
        Friend Property nudCrédito As DevComponents.Editors.DoubleInput
            Get
                Return ctrRetenciónIVA
            End Get
            Set(value As DevComponents.Editors.DoubleInput)
                ctrRetenciónIVA = value
            End Set
        End Property
        Friend Property nudDescuento As DevComponents.Editors.DoubleInput
            Get
                Return ctrRetenciónISR
            End Get
            Set(value As DevComponents.Editors.DoubleInput)
                ctrRetenciónISR = value
            End Set
        End Property
        ''' <summary>
        ''' cbActivo writes ctrListaDePrecios. The save reads SelectedItem.Precio from this same
        ''' combo and converts it with CShort, so the items placed in the control stored here decide
        ''' the saved ListaDePrecios.
        ''' </summary>
        Friend Property cbActivo As Core.Forms.Controles.SpecialComboBoxX
            Get
                Return ctrListaDePrecios
            End Get
            Set(value As Core.Forms.Controles.SpecialComboBoxX)
                ctrListaDePrecios = value
            End Set
        End Property
        ''' <summary>
        ''' tbNegociaciónProgramadorPromedio writes ctrNombreFiscal. After the notices, notes and
        ''' parameters dialogs close, focus returns to that field when it is enabled.
        ''' </summary>
        Friend Property tbNegociaciónProgramadorPromedio As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrNombreFiscal
            End Get
            Set(value As DevComponents.DotNetBar.Controls.TextBoxX)
                ctrNombreFiscal = value
            End Set
        End Property
        ''' <summary>
        ''' ctrlTextBoxBusqueda writes ctrCódigo. Its Text is the input of the GetRegistro lookup,
        ''' so the box stored here decides which clients the worker loads.
        ''' </summary>
        Friend Property ctrlTextBoxBusqueda As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrCódigo
            End Get
            Set(value As Core.Forms.Controles.SearchTextBoxX)
                ctrCódigo = value
            End Set
        End Property
        ''' <summary>
        ''' tbProveedorPrioritario writes ctrGiro, and tbPrecio below writes ctrTipo. Their Text
        ''' feeds the GetGiroCliente and GetTipoCliente lookups, and their RegistroSeleccionado
        ''' becomes Giro and Tipo on save.
        ''' </summary>
        Friend Property tbProveedorPrioritario As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrGiro
            End Get
            Set(value As Core.Forms.Controles.SearchTextBoxX)
                ctrGiro = value
            End Set
        End Property
        ''' <summary>
        ''' The save stores this IntegerInput's Value as DíasDeCrédito, reading it through
        ''' cntlDíasCrédito.
        ''' </summary>
        Friend Property nudDíasPermitidosCrédito As DevComponents.Editors.IntegerInput
            Get
                Return ctrDíasDeCrédito
            End Get
            Set(value As DevComponents.Editors.IntegerInput)
                ctrDíasDeCrédito = value
            End Set
        End Property
        ''' <summary>
        ''' tbÚltimoPago writes ctrRFC. The save trims that Text before storing RFC, so "  ABC " is
        ''' saved as "ABC".
        ''' </summary>
        Friend Property tbÚltimoPago As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrRFC
            End Get
            Set(value As DevComponents.DotNetBar.Controls.TextBoxX)
                ctrRFC = value
            End Set
        End Property
        Friend Property tbPrecio As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrTipo
            End Get
            Set(value As Core.Forms.Controles.SearchTextBoxX)
                ctrTipo = value
            End Set
        End Property
        ''' <summary>
        ''' ctrlTextBoxDescripciónLocal, tbLínea, tbDE and cbSDV write ctrEstado, ctrNúmeroInterior,
        ''' ctrNúmeroExterior and ctrCalle, in that order. The save trims each Text into the
        ''' matching Domicilio property.
        ''' </summary>
        Friend Property ctrlTextBoxDescripciónLocal As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrEstado
            End Get
            Set(value As DevComponents.DotNetBar.Controls.TextBoxX)
                ctrEstado = value
            End Set
        End Property
        Friend Property tbLínea As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrNúmeroInterior
            End Get
            Set(value As DevComponents.DotNetBar.Controls.TextBoxX)
                ctrNúmeroInterior = value
            End Set
        End Property
        Friend Property tbDE As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrNúmeroExterior
            End Get
            Set(value As DevComponents.DotNetBar.Controls.TextBoxX)
                ctrNúmeroExterior = value
            End Set
        End Property
        Friend Property cbSDV As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrCalle
            End Get
            Set(value As DevComponents.DotNetBar.Controls.TextBoxX)
                ctrCalle = value
            End Set
        End Property
        ''' <summary>
        ''' tbSSD writes ctrTeléfono2, and tbCorreoElectrónicoAlternativo below writes ctrTeléfono1.
        ''' Both are typed PhoneControl, and the save reads their Text through txtTeléfono2 and
        ''' txtTeléfono1.
        ''' </summary>
        Friend Property tbSSD As Core.Forms.Controles.PhoneControl
            Get
                Return ctrTeléfono2
            End Get
            Set(value As Core.Forms.Controles.PhoneControl)
                ctrTeléfono2 = value
            End Set
        End Property
        ''' <summary>
        ''' tbSDV writes ctrNombreComercial, which the save trims into NombreComercial.
        ''' </summary>
        Friend Property tbSDV As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrNombreComercial
            End Get
            Set(value As DevComponents.DotNetBar.Controls.TextBoxX)
                ctrNombreComercial = value
            End Set
        End Property
        Friend Property tbCorreoElectrónicoAlternativo As Core.Forms.Controles.PhoneControl
            Get
                Return ctrTeléfono1
            End Get
            Set(value As Core.Forms.Controles.PhoneControl)
                ctrTeléfono1 = value
            End Set
        End Property
        ''' <summary>
        ''' tbDomicilio1 to tbDomicilio4 map, in order, to ctrColonia, ctrCiudad, ctrMunicipio and
        ''' ctrPaís. Between them, ctrlPanelFamilia maps to ctrCódigoPostal.
        ''' </summary>
        Friend Property tbDomicilio1 As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrColonia
            End Get
            Set(value As DevComponents.DotNetBar.Controls.TextBoxX)
                ctrColonia = value
            End Set
        End Property
        ''' <summary>
        ''' The save reads this control's Value through txtCodigoPostal and formats it with
        ''' FormatosDatosEnum.CódigoPostal before storing it in Domicilio.CódigoPostal.
        ''' </summary>
        Friend Property ctrlPanelFamilia As Core.Forms.Controles.CódigoPostalControl
            Get
                Return ctrCódigoPostal
            End Get
            Set(value As Core.Forms.Controles.CódigoPostalControl)
                ctrCódigoPostal = value
            End Set
        End Property
        Friend Property tbDomicilio2 As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrCiudad
            End Get
            Set(value As DevComponents.DotNetBar.Controls.TextBoxX)
                ctrCiudad = value
            End Set
        End Property
        Friend Property tbDomicilio3 As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrMunicipio
            End Get
            Set(value As DevComponents.DotNetBar.Controls.TextBoxX)
                ctrMunicipio = value
            End Set
        End Property
        Friend Property tbDomicilio4 As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrPaís
            End Get
            Set(value As DevComponents.DotNetBar.Controls.TextBoxX)
                ctrPaís = value
            End Set
        End Property
        ''' <summary>
        ''' bwWorker writes ctrBackgroundWorker. DoWork is handled on ctrBackgroundWorker, and the
        ''' save calls RunWorkerAsync on bgwGrabando. After an assignment here, all three names
        ''' refer to the one worker whose IsBusy check guards the start.
        ''' </summary>
        Friend Property bwWorker As Core.Forms.Controles.SpecialBackgroundWorker
            Get
                Return ctrBackgroundWorker
            End Get
            Set(value As Core.Forms.Controles.SpecialBackgroundWorker)
                ctrBackgroundWorker = value
            End Set
        End Property

        '{Nombres de las otras generaciones (Clientes.Formulario, Clientes.Acciones, Clientes.EventosControles, Clientes.BotonesYSegundoPlano y Clientes.Resultados) unidos al mismo control}
        ' el código del cliente
        Friend ReadOnly Property ctrTextClave As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrCódigo
            End Get
        End Property
        ''' <summary>
        ''' The names from here on have no setter, so a control can be replaced only through its
        ''' field or a writable name above. Every getter reads the field on each call and caches
        ''' nothing, so it follows such a replacement at once.
        ''' </summary>
        Friend ReadOnly Property txtCódigo As Core.Forms.Controles.SearchTextBoxX
            Get
                ' When the save assigns the next code to txtCódigo.Text, it writes into ctrCódigo,
                ' so the new code appears in the search box that GetRegistro later reads.
                Return ctrCódigo
            End Get
        End Property
        Friend ReadOnly Property cmbCliente As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrCódigo
            End Get
        End Property
        ''' <summary>
        ''' txtId, cmbCliente, ctrTextClave and txtCódigo all return ctrCódigo. A selection reported
        ''' to txtId_SearchChangeSelection therefore concerns this same box.
        ''' </summary>
        Friend ReadOnly Property txtId As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrCódigo
            End Get
        End Property
        ' el nombre fiscal (obligatorio)
        Friend ReadOnly Property ctrTextNombre As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrNombreFiscal
            End Get
        End Property
        ''' <summary>
        ''' txtFiscal, txtNombre, txtNombres, ctrTextNombre and txtNombreFiscal all return
        ''' ctrNombreFiscal. Text typed under any of these names is what the save trims into
        ''' NombreFiscal.
        ''' </summary>
        Friend ReadOnly Property txtFiscal As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrNombreFiscal
            End Get
        End Property
        Friend ReadOnly Property txtNombre As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrNombreFiscal
            End Get
        End Property
        ''' <summary>
        ''' The notices, notes and parameters dialogs each receive txtNombreFiscal.Text as their
        ''' reference name. Each handler then refocuses this field only when Enabled is true.
        ''' </summary>
        Friend ReadOnly Property txtNombreFiscal As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrNombreFiscal
            End Get
        End Property
        Friend ReadOnly Property txtNombres As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrNombreFiscal
            End Get
        End Property
        ' el nombre comercial
        Friend ReadOnly Property ctrTextNombreComercial As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrNombreComercial
            End Get
        End Property
        ''' <summary>
        ''' txtComercial, ctrTextNombreComercial and txtNombreComercial share ctrNombreComercial,
        ''' and the save reads it through txtNombreComercial.
        ''' </summary>
        Friend ReadOnly Property txtComercial As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrNombreComercial
            End Get
        End Property
        Friend ReadOnly Property txtNombreComercial As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrNombreComercial
            End Get
        End Property
        ' la calle
        Friend ReadOnly Property ctrTextCalle As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrCalle
            End Get
        End Property
        ''' <summary>
        ''' The save reads Domicilio.Calle through txtCalle. txtDomicilio and ctrTextCalle return
        ''' the same ctrCalle, so a change made under either name is saved too.
        ''' </summary>
        Friend ReadOnly Property txtCalle As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrCalle
            End Get
        End Property
        Friend ReadOnly Property txtDomicilio As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrCalle
            End Get
        End Property
        ' el número exterior
        Friend ReadOnly Property txtNúmeroExterior As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                ' The save reads the exterior and interior numbers through these two names and
                ' trims each value separately.
                Return ctrNúmeroExterior
            End Get
        End Property
        ' el número interior
        Friend ReadOnly Property txtNúmeroInterior As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrNúmeroInterior
            End Get
        End Property
        ' el código postal
        Friend ReadOnly Property ctrTextCódigoPostal As Core.Forms.Controles.CódigoPostalControl
            Get
                Return ctrCódigoPostal
            End Get
        End Property
        Friend ReadOnly Property cnCP As Core.Forms.Controles.CódigoPostalControl
            Get
                Return ctrCódigoPostal
            End Get
        End Property
        ''' <summary>
        ''' txtCódigoPostal and txtCodigoPostal are distinct identifiers in Visual Basic because the
        ''' accented letter makes them differ. Both return ctrCódigoPostal, so either spelling
        ''' reaches the same control.
        ''' </summary>
        Friend ReadOnly Property txtCódigoPostal As Core.Forms.Controles.CódigoPostalControl
            Get
                Return ctrCódigoPostal
            End Get
        End Property
        ''' <summary>
        ''' This unaccented name is the one the save reads for the postal code Value.
        ''' </summary>
        Friend ReadOnly Property txtCodigoPostal As Core.Forms.Controles.CódigoPostalControl
            Get
                Return ctrCódigoPostal
            End Get
        End Property
        ' la colonia
        Friend ReadOnly Property ctrComboColonia As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrColonia
            End Get
        End Property
        ''' <summary>
        ''' txtColonia, txtCiudad, txtMunicipio, txtEstado and txtPaís are the names the save reads.
        ''' Each is trimmed into the matching Domicilio property.
        ''' </summary>
        Friend ReadOnly Property txtColonia As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrColonia
            End Get
        End Property
        Friend ReadOnly Property cmbColonia As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrColonia
            End Get
        End Property
        ' la ciudad
        Friend ReadOnly Property ctrComboCiudad As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrCiudad
            End Get
        End Property
        Friend ReadOnly Property txtPoblación As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrCiudad
            End Get
        End Property
        Friend ReadOnly Property cmbCiudad As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrCiudad
            End Get
        End Property
        ''' <summary>
        ''' txtPoblación, cmbCiudad, ctrComboCiudad and txtCiudad all return ctrCiudad, even though
        ''' several are typed TextBoxX under combo-style names.
        ''' </summary>
        Friend ReadOnly Property txtCiudad As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrCiudad
            End Get
        End Property
        ' el municipio
        Friend ReadOnly Property ctrTextMunicipioDelegación As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrMunicipio
            End Get
        End Property
        Friend ReadOnly Property txtMunicipio As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrMunicipio
            End Get
        End Property
        ''' <summary>
        ''' Three names return ctrMunicipio, and the save reads it through txtMunicipio.
        ''' </summary>
        Friend ReadOnly Property txtDelegaciónMunicipio As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrMunicipio
            End Get
        End Property
        ' el estado
        Friend ReadOnly Property ctrComboRegión As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrEstado
            End Get
        End Property
        Friend ReadOnly Property txtEstado As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrEstado
            End Get
        End Property
        ''' <summary>
        ''' cmbEntidadFederativa, ctrComboRegión and txtEstado all return ctrEstado, which is typed
        ''' TextBoxX.
        ''' </summary>
        Friend ReadOnly Property cmbEntidadFederativa As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrEstado
            End Get
        End Property
        ' el país
        Friend ReadOnly Property txtPaís As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrPaís
            End Get
        End Property
        ' el primer teléfono
        Friend ReadOnly Property ctrTextTeléfono1 As Core.Forms.Controles.PhoneControl
            Get
                Return ctrTeléfono1
            End Get
        End Property
        Friend ReadOnly Property mtxTeléfono1 As Core.Forms.Controles.PhoneControl
            Get
                Return ctrTeléfono1
            End Get
        End Property
        Friend ReadOnly Property txtTeléfonoCelular As Core.Forms.Controles.PhoneControl
            Get
                Return ctrTeléfono1
            End Get
        End Property
        ''' <summary>
        ''' The save reads Teléfono1 through txtTeléfono1. maskedClaveLada1, mtxTeléfono1,
        ''' txtTeléfonoCelular and ctrTextTeléfono1 return the same ctrTeléfono1.
        ''' </summary>
        Friend ReadOnly Property txtTeléfono1 As Core.Forms.Controles.PhoneControl
            Get
                Return ctrTeléfono1
            End Get
        End Property
        Friend ReadOnly Property maskedClaveLada1 As Core.Forms.Controles.PhoneControl
            Get
                Return ctrTeléfono1
            End Get
        End Property
        ' el segundo teléfono
        Friend ReadOnly Property ctrTextTeléfono2 As Core.Forms.Controles.PhoneControl
            Get
                Return ctrTeléfono2
            End Get
        End Property
        Friend ReadOnly Property mtxTeléfono2 As Core.Forms.Controles.PhoneControl
            Get
                Return ctrTeléfono2
            End Get
        End Property
        Friend ReadOnly Property txtTeléfono As Core.Forms.Controles.PhoneControl
            Get
                Return ctrTeléfono2
            End Get
        End Property
        ''' <summary>
        ''' The save reads Teléfono2 through txtTeléfono2, which shares ctrTeléfono2 with
        ''' txtTeléfono, mtxTeléfono2, maskedClaveLada2 and ctrTextTeléfono2.
        ''' </summary>
        Friend ReadOnly Property txtTeléfono2 As Core.Forms.Controles.PhoneControl
            Get
                Return ctrTeléfono2
            End Get
        End Property
        Friend ReadOnly Property maskedClaveLada2 As Core.Forms.Controles.PhoneControl
            Get
                Return ctrTeléfono2
            End Get
        End Property
        ' el RFC
        Friend ReadOnly Property ctrTextRFC As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrRFC
            End Get
        End Property
        Friend ReadOnly Property txtRFC As DevComponents.DotNetBar.Controls.TextBoxX
            Get
                Return ctrRFC
            End Get
        End Property
        ' los días de crédito
        Friend ReadOnly Property ctrTextDíasCrédito As DevComponents.Editors.IntegerInput
            Get
                Return ctrDíasDeCrédito
            End Get
        End Property
        Friend ReadOnly Property nriDíasDeCrédito As DevComponents.Editors.IntegerInput
            Get
                Return ctrDíasDeCrédito
            End Get
        End Property
        ''' <summary>
        ''' The save reads DíasDeCrédito from Value through cntlDíasCrédito.
        ''' </summary>
        Friend ReadOnly Property cntlDíasCrédito As DevComponents.Editors.IntegerInput
            Get
                Return ctrDíasDeCrédito
            End Get
        End Property
        ' la lista de precios
        Friend ReadOnly Property cmbListaDePrecios As Core.Forms.Controles.SpecialComboBoxX
            Get
                ' The save reads SelectedItem late-bound through this name, so the combo needs a
                ' selected item with a Precio member when Guardar is clicked.
                Return ctrListaDePrecios
            End Get
        End Property
        ''' <summary>
        ''' cmbTipoRegimenFiscal also returns ctrListaDePrecios, the price-list combo, not
        ''' ctrRégimenFiscal. Code reading it gets the price-list items.
        ''' </summary>
        Friend ReadOnly Property cmbTipoRegimenFiscal As Core.Forms.Controles.SpecialComboBoxX
            Get
                Return ctrListaDePrecios
            End Get
        End Property
        ' el tipo de cliente
        Friend ReadOnly Property rgeTipo As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrTipo
            End Get
        End Property
        Friend ReadOnly Property cmbTipoCliente As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrTipo
            End Get
        End Property
        ''' <summary>
        ''' The save takes RegistroSeleccionado from cntlTipoCliente, and GetTipoCliente escapes its
        ''' Text to match a type by name or by Cuenta.
        ''' </summary>
        Friend ReadOnly Property cntlTipoCliente As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrTipo
            End Get
        End Property
        Friend ReadOnly Property txtTipoCliente As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrTipo
            End Get
        End Property
        ' el giro
        Friend ReadOnly Property rgeGiro As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrGiro
            End Get
        End Property
        Friend ReadOnly Property cmbGiroCliente As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrGiro
            End Get
        End Property
        ''' <summary>
        ''' The save takes Giro from cntlGiro.RegistroSeleccionado, and GetGiroCliente escapes its
        ''' Text to match a line by name or by description.
        ''' </summary>
        Friend ReadOnly Property cntlGiro As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrGiro
            End Get
        End Property
        Friend ReadOnly Property txtNombreGiro As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrGiro
            End Get
        End Property
        ' el régimen fiscal
        Friend ReadOnly Property rgeRégimen As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrRégimenFiscal
            End Get
        End Property
        Friend ReadOnly Property cmbRégimenFiscal As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrRégimenFiscal
            End Get
        End Property
        ''' <summary>
        ''' The save takes RégimenFiscal from cntlRégimenFiscal.RegistroSeleccionado, and
        ''' GetRégimenFiscalSAT escapes its Text to match by description or by code.
        ''' </summary>
        Friend ReadOnly Property cntlRégimenFiscal As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrRégimenFiscal
            End Get
        End Property
        Friend ReadOnly Property txtRégimenFiscalSAT As Core.Forms.Controles.SearchTextBoxX
            Get
                Return ctrRégimenFiscal
            End Get
        End Property
        ' la retención de ISR
        Friend ReadOnly Property nudRetenciónISR As DevComponents.Editors.DoubleInput
            Get
                Return ctrRetenciónISR
            End Get
        End Property
        ''' <summary>
        ''' The save assigns cntrRISR.Value to RetenciónISR. nudRetenciónISR and the writable
        ''' nudDescuento reach the same DoubleInput.
        ''' </summary>
        Friend ReadOnly Property cntrRISR As DevComponents.Editors.DoubleInput
            Get
                Return ctrRetenciónISR
            End Get
        End Property
        ' la retención de IVA
        Friend ReadOnly Property nudRetenciónIVA As DevComponents.Editors.DoubleInput
            Get
                Return ctrRetenciónIVA
            End Get
        End Property
        ''' <summary>
        ''' The save assigns cntrRIVA.Value to RetenciónIVA. nudRetenciónIVA and the writable
        ''' nudCrédito reach the same DoubleInput.
        ''' </summary>
        Friend ReadOnly Property cntrRIVA As DevComponents.Editors.DoubleInput
            Get
                Return ctrRetenciónIVA
            End Get
        End Property
        ' el botón Guardar
        Friend ReadOnly Property btnGuardar As DevComponents.DotNetBar.ButtonX
            Get
                Return ctrGuardar
            End Get
        End Property
        ''' <summary>
        ''' The click handler compares sender against this name. Because the getter returns
        ''' ctrGuardar, the object that raised Click, the Is test matches.
        ''' </summary>
        Friend ReadOnly Property tlbbarButtonGuardar As DevComponents.DotNetBar.ButtonX
            Get
                Return ctrGuardar
            End Get
        End Property
        ' el botón Cerrar/Cancelar
        Friend ReadOnly Property btnCerrar As DevComponents.DotNetBar.ButtonX
            Get
                Return ctrCancelar
            End Get
        End Property
        Friend ReadOnly Property btnCancelar As DevComponents.DotNetBar.ButtonX
            Get
                Return ctrCancelar
            End Get
        End Property
        ''' <summary>
        ''' The cancel branch matches through this name, and btnCerrar and btnCancelar return the
        ''' same ctrCancelar.
        ''' </summary>
        Friend ReadOnly Property tlbbarButtonCancelar As DevComponents.DotNetBar.ButtonX
            Get
                Return ctrCancelar
            End Get
        End Property
        ' el botón de avisos (VENCLIAVI)
        Friend ReadOnly Property btnComentarios As DevComponents.DotNetBar.ButtonX
            Get
                Return ctrToolAvisos
            End Get
        End Property
        ''' <summary>
        ''' sender Is tlbbarAvisos matches a click on ctrToolAvisos. btnComentarios also returns
        ''' this notices button, while the notes branch uses ctrToolComentarios.
        ''' </summary>
        Friend ReadOnly Property tlbbarAvisos As DevComponents.DotNetBar.ButtonX
            Get
                Return ctrToolAvisos
            End Get
        End Property
        ' el botón de comentarios (VENCLICOM)
        Friend ReadOnly Property btnEliminarComentarios As DevComponents.DotNetBar.ButtonX
            Get
                Return ctrToolComentarios
            End Get
        End Property
        ''' <summary>
        ''' The notes branch matches through tlbbarButtonNotas. btnEliminarComentarios returns the
        ''' same ctrToolComentarios.
        ''' </summary>
        Friend ReadOnly Property tlbbarButtonNotas As DevComponents.DotNetBar.ButtonX
            Get
                Return ctrToolComentarios
            End Get
        End Property
        ' el botón de parámetros especiales (VENCLIPARESP)
        Friend ReadOnly Property btnCancelarModificaciones As DevComponents.DotNetBar.ButtonX
            Get
                Return ctrToolEspeciales
            End Get
        End Property
        ''' <summary>
        ''' The parameters branch matches through this name. btnCancelarModificaciones returns the
        ''' same ctrToolEspeciales, so clicking it opens ParámetrosEspeciales.
        ''' </summary>
        Friend ReadOnly Property tlbbarButtonParámetros As DevComponents.DotNetBar.ButtonX
            Get
                Return ctrToolEspeciales
            End Get
        End Property
        ' el proceso en segundo plano
        Friend ReadOnly Property EBackgroundWorker As Core.Forms.Controles.SpecialBackgroundWorker
            Get
                Return ctrBackgroundWorker
            End Get
        End Property
        ''' <summary>
        ''' The save checks IsBusy and calls RunWorkerAsync through bgwGrabando. Since this is
        ''' ctrBackgroundWorker, the DoWork handler declared on that field receives the
        ''' GrabandoInformación argument.
        ''' </summary>
        Friend ReadOnly Property bgwGrabando As Core.Forms.Controles.SpecialBackgroundWorker
            Get
                Return ctrBackgroundWorker
            End Get
        End Property

        '{Controles que nombra la generación de Clientes.Formulario.vb y que ningún diseño crea ni coloca (correo, sitio web,
        ' contacto, forma y método de pago, uso del CFDI, límite de crédito, casillas y barra): existen para que el
        ' constructor y los manejadores que los leen corran; no se muestran ni se graban (el Registro no tiene esos campos).}
        Friend WithEvents ctrTextCorreoElectrónico As New DevComponents.DotNetBar.Controls.TextBoxX
        ''' <summary>
        ''' As New creates each of these controls during field initialization, which runs before the
        ''' constructor body. Code that reads their Text, Value or Checked therefore finds an object
        ''' rather than Nothing.
        ''' </summary>
        Friend WithEvents ctrTextSitioWeb As New DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrTextContacto As New DevComponents.DotNetBar.Controls.TextBoxX
        Friend WithEvents ctrTextFormaPago As New Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrTextMétodoPago As New Core.Forms.Controles.SearchTextBoxX
        Friend WithEvents ctrTextUsoCFDi As New Core.Forms.Controles.SearchTextBoxX
        ''' <summary>
        ''' ctrTextLímiteCrédito is a DoubleInput and the two check boxes are CheckBoxX, so code
        ''' reading them gets the default values of freshly created controls.
        ''' </summary>
        Friend WithEvents ctrTextLímiteCrédito As New DevComponents.Editors.DoubleInput
        Friend WithEvents ctrCheckSoloCargarCatálogos As New DevComponents.DotNetBar.Controls.CheckBoxX
        Friend WithEvents chkEnFicha As New DevComponents.DotNetBar.Controls.CheckBoxX
        Friend WithEvents ctrExplorerBar As New DevComponents.DotNetBar.ExplorerBar

        '{Métodos que las generaciones nombran de otro modo, unidos al que hace el trabajo}
        ''' <summary>Aplican el estado del formulario (FormularioAcción) a los controles: Clientes.Formulario (CargarAccionesEspeciales),
        ''' Clientes.EventosControles (Actualizar) y Clientes.Resultados (CargarElementos) lo piden así tras cambiar FormularioAcción; lo hace
        ''' CambioAcciónFormulario (Clientes.Acciones).</summary>
        Private Sub CargarAccionesEspeciales()
            ' Each wrapper is a single call, so behaviour changes belong in
            ' CambioAcciónFormulario. Giving one wrapper extra work would make the three names act
            ' differently.
            CambioAcciónFormulario()
        End Sub
        Private Sub Actualizar()
            CambioAcciónFormulario()
        End Sub
        Private Sub CargarElementos()
            CambioAcciónFormulario()
        End Sub
        ''' <summary>Tras la carga, los elementos visuales que dependen de la acción (el icono del código): CambioAcciónDatabase.</summary>
        Private Sub GenerarElementosVisuales()
            ' Unlike the three wrappers above, this one calls CambioAcciónDatabase, not
            ' CambioAcciónFormulario.
            CambioAcciónDatabase()
        End Sub
        ''' <summary>Datos cambiados (Clientes.Acciones): OnControlCambiado (Clientes.EventosControles) recalcula Modificado y CanSave.</summary>
        Private Sub ChangeDatos(sender As Object, e As EventArgs)
            ' sender and e pass through unchanged, so OnControlCambiado sees the control that
            ' raised the change.
            OnControlCambiado(sender, e)
        End Sub
        ''' <summary>Registro elegido en una búsqueda (Clientes.Resultados): OnControlBuscarClicked (Clientes.EventosControles) lo atiende según el control.</summary>
        Private Sub txtId_SearchChangeSelection(sender As Object, Registro As Object)
            ' The four search handlers forward sender and the chosen record untouched.
            ' OnControlBuscarClicked tells the boxes apart by sender, so a pick made in ctrTipo
            ' arrives with sender being that box.
            OnControlBuscarClicked(sender, Registro)
        End Sub
        Private Sub txtTipoCliente_SearchChangeSelection(sender As Object, Registro As Object)
            OnControlBuscarClicked(sender, Registro)
        End Sub
        Private Sub txtNombreGiro_SearchChangeSelection(sender As Object, Registro As Object)
            OnControlBuscarClicked(sender, Registro)
        End Sub
        Private Sub txtRégimenFiscalSAT_SearchChangeSelection(sender As Object, Registro As Object)
            OnControlBuscarClicked(sender, Registro)
        End Sub
        ''' <summary>Botón del código postal (F6 en Clientes.Formulario): IniciarValidaciónCP (Clientes.Acciones) busca sus colonias.</summary>
        Private Sub ctrTextCódigoPostal_ButtonCustomClick(sender As Object, e As EventArgs)
            ' The sender and e from the postal code button go straight to IniciarValidaciónCP.
            IniciarValidaciónCP(sender, e)
        End Sub

    End Class
End Namespace
