Imports ZenriTor.Core.Forms.Controles

Namespace Formularios.Bancos
Partial Public Class Acreedores

    ' Acreedores (007): la pantalla es la que crea el InitializeComponent de Acreedores.Designer.vb, con nombres
    ' desordenados que se leen por su lugar y su tipo: código/rubro ctrBusquedaDesdeBaseDato/ctrDesdeBaseDato
    ' (fila 45), nombre TextBoxX15 (76), calle/núm. exterior/interior ctrLimiteCrédito/CURP/RFC (130), CP/colonia
    ' ctrCódigoPostal/TextBoxX7 (162), ciudad/estado TextBoxX9/TextBoxX32 (193), municipio/país TextBoxX30/TextBoxX26
    ' (224), teléfonos ctrTeléfono/ctrTeléfono2 (278); barra ctrPanelSéparador con Avisos a la izquierda (ctrSalvar),
    ' Guardar (ctrBtnFiltro, F10, junto a Cancelar) y Cancelar; trabajo de fondo ctrNúmeroRegimenFiscal.
    ' Acreedores.vb/.Formulario.Designer y las piezas .Formulario, .Acciones, .Botones y .Resultados usan otras cinco generaciones de nombres: UneControles
    ' (InicializaControles de .Formulario, tras InitializeComponent) une cada una al control de su lugar y une con
    ' AddHandler los manejadores escritos sin Handles.

    ' Controles que crea Acreedores.Designer.vb y nadie declaraba.
    Friend WithEvents ctrPanelSéparador As DevComponents.DotNetBar.PanelEx
    Friend WithEvents ctrSalvar, ctrBtnFiltro As DevComponents.DotNetBar.ButtonX
    Friend WithEvents ShadowPanel1 As ShadowPanel
    Friend WithEvents ctrDesdeBaseDato, ctrBusquedaDesdeBaseDato As SearchTextBoxX
    Friend WithEvents TextBoxX26, RFC, CURP, ctrLimiteCrédito, TextBoxX15, TextBoxX30, TextBoxX32, TextBoxX7, TextBoxX9 As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX31, LabelX1, LabelX10, LabelX30, LabelX27, LabelX37, LabelX43 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrTeléfono As PhoneControl
    Friend WithEvents ctrNúmeroRegimenFiscal As SpecialBackgroundWorker

    ' .Formulario (sin lugar en la pantalla: ctrFecha, ctrContacto, RepresentanteLegal quedan en Nothing).
    Private ctrTelefonoA, ctrFAX As PhoneControl
    Private ctrFecha, ctrContacto, RepresentanteLegal As Control
    Private ctrDirección, ctrAlcaldíaMunicipio, ctrEntidad As DevComponents.DotNetBar.Controls.TextBoxX
    Private ctrSeachPanel As Control
    ' .Acciones
    Private ctrTextBoxCódigo, ctrNavegadorRubro As SearchTextBoxX
    Private ctrTextBoxNombre, ctrTextBoxCalle, ctrTextBoxNúmeroEx, ctrTextBoxNúmeroIn, ctrTextBoxColonia, ctrTextBoxCiudad, ctrTextBoxMunicipio, ctrTextBoxEstado, ctrTextBoxPaís As DevComponents.DotNetBar.Controls.TextBoxX
    Private ctrNumericCódigoPostal As CódigoPostalControl
    Private ctrMaskedTxtBoxTeléfono1, ctrMaskedTxtBoxTeléfono2 As PhoneControl
    Private ctrCheckBoxActivo As New CheckBox() ' suelto: la pantalla no tiene "activo" (banacr no guarda ese dato)
    Private ctrButtonGuardar, ctrButtonCerrar As DevComponents.DotNetBar.ButtonX
    Private MyBackgroundWorker As SpecialBackgroundWorker
    ' .Botones
    Private txtCódigo, btnBuscarRubro As SearchTextBoxX
    Private txtNombre, txtCalle, txtNumeroExterior, txtNumeroInterior, txtColonia, txtCiudad, txtMunicipio, txtEstado, txtPais As DevComponents.DotNetBar.Controls.TextBoxX
    Private txtCódigoPostal As CódigoPostalControl
    Private txtTeléfono1, txtTeléfono2 As PhoneControl
    Private btnGrabar, btnCancelar, btnAvisos As DevComponents.DotNetBar.ButtonX
    Private BackgroundWorker As SpecialBackgroundWorker
    ' .Resultados
    Private txtAcreedor, txtRubro As SearchTextBoxX

    ''' <summary>Une cada nombre de las piezas al control de Acreedores.Designer.vb que ocupa su lugar (InicializaControles de .Formulario).</summary>
    Private Sub InicializaControles()
        ' Barra de botones, panel y trabajo de fondo.
        Me.ctrButtonsBar = Me.ctrPanelSéparador : Me.ctrSeachPanel = Me.ctrPanelSéparador : Me.ctrShadowPanel = Me.ShadowPanel1
        Me.ctrGuardar = Me.ctrBtnFiltro : Me.ctrButtonGuardar = Me.ctrBtnFiltro : Me.btnGrabar = Me.ctrBtnFiltro
        Me.ctrButtonCerrar = Me.ctrCancelar : Me.btnCancelar = Me.ctrCancelar
        Me.ctrToolAvisos = Me.ctrSalvar : Me.btnAvisos = Me.ctrSalvar
        Me.ctrBackgroundWorker = Me.ctrNúmeroRegimenFiscal : Me.MyBackgroundWorker = Me.ctrNúmeroRegimenFiscal : Me.BackgroundWorker = Me.ctrNúmeroRegimenFiscal
        ' Código y rubro (su Tag lleva el propio cuadro: .Botones pregunta sender.Tag.IsValid).
        Me.ctrCódigo = Me.ctrBusquedaDesdeBaseDato : Me.ctrTextBoxCódigo = Me.ctrCódigo : Me.txtCódigo = Me.ctrCódigo : Me.txtAcreedor = Me.ctrCódigo
        Me.ctrRubro = Me.ctrDesdeBaseDato : Me.ctrNavegadorRubro = Me.ctrRubro : Me.btnBuscarRubro = Me.ctrRubro : Me.txtRubro = Me.ctrRubro
        Me.ctrCódigo.Tag = Me.ctrCódigo : Me.ctrRubro.Tag = Me.ctrRubro
        ' Nombre y domicilio.
        Me.ctrNombre = Me.TextBoxX15 : Me.ctrTextBoxNombre = Me.ctrNombre : Me.txtNombre = Me.ctrNombre
        Me.ctrCalle = Me.ctrLimiteCrédito : Me.ctrDirección = Me.ctrCalle : Me.ctrTextBoxCalle = Me.ctrCalle : Me.txtCalle = Me.ctrCalle
        Me.ctrNúmeroExterior = Me.CURP : Me.ctrTextBoxNúmeroEx = Me.CURP : Me.txtNumeroExterior = Me.CURP
        Me.ctrNúmeroInterior = Me.RFC : Me.ctrTextBoxNúmeroIn = Me.RFC : Me.txtNumeroInterior = Me.RFC
        Me.ctrNumericCódigoPostal = Me.ctrCódigoPostal : Me.txtCódigoPostal = Me.ctrCódigoPostal
        Me.ctrColonia = Me.TextBoxX7 : Me.ctrTextBoxColonia = Me.TextBoxX7 : Me.txtColonia = Me.TextBoxX7
        Me.ctrCiudad = Me.TextBoxX9 : Me.ctrTextBoxCiudad = Me.TextBoxX9 : Me.txtCiudad = Me.TextBoxX9
        Me.ctrEstado = Me.TextBoxX32 : Me.ctrEntidad = Me.TextBoxX32 : Me.ctrTextBoxEstado = Me.TextBoxX32 : Me.txtEstado = Me.TextBoxX32
        Me.ctrMunicipio = Me.TextBoxX30 : Me.ctrAlcaldíaMunicipio = Me.TextBoxX30 : Me.ctrTextBoxMunicipio = Me.TextBoxX30 : Me.txtMunicipio = Me.TextBoxX30
        Me.ctrPaís = Me.TextBoxX26 : Me.ctrTextBoxPaís = Me.TextBoxX26 : Me.txtPais = Me.TextBoxX26
        ' Teléfonos.
        Me.ctrTeléfono1 = Me.ctrTeléfono : Me.ctrTelefonoA = Me.ctrTeléfono : Me.ctrMaskedTxtBoxTeléfono1 = Me.ctrTeléfono : Me.txtTeléfono1 = Me.ctrTeléfono
        Me.ctrFAX = Me.ctrTeléfono2 : Me.ctrMaskedTxtBoxTeléfono2 = Me.ctrTeléfono2 : Me.txtTeléfono2 = Me.ctrTeléfono2

        ' Manejadores escritos sin Handles.
        AddHandler Me.ctrNúmeroRegimenFiscal.DoWork, AddressOf BackgroundWorker_DoWork
        For Each Cuadro As SearchTextBoxX In {Me.ctrCódigo, Me.ctrRubro}
            AddHandler Cuadro.ButtonCustomClick, AddressOf Buscar_ButtonCustomClick
        Next
        For Each Cuadro As DevComponents.DotNetBar.Controls.TextBoxX In {Me.ctrNombre, Me.ctrCalle, Me.CURP, Me.RFC, Me.TextBoxX7, Me.TextBoxX9, Me.TextBoxX32, Me.TextBoxX30, Me.TextBoxX26}
            AddHandler Cuadro.TextChanged, AddressOf Controles_ControlTextoCambiado
            AddHandler Cuadro.MouseEnter, AddressOf Controles_MouseEnter
            AddHandler Cuadro.MouseLeave, AddressOf Controles_MouseLeave
        Next
        For Each Teléfono As PhoneControl In {Me.ctrTeléfono, Me.ctrTeléfono2}
            AddHandler Teléfono.TextChanged, AddressOf Controles_ControlTextoCambiado
        Next
        AddHandler Me.ctrCódigoPostal.ButtonCustomClick, AddressOf BuscarCódigoPostal
        AddHandler Me.ctrCódigoPostal.IniciaVerificación, AddressOf BúsquedaCódigoPostalIniciada
        AddHandler Me.ctrCódigoPostal.CódigoPostalVerificado, AddressOf BúsquedaCódigoPostalFinalizada
        For Each Botón As DevComponents.DotNetBar.ButtonX In {Me.ctrBtnFiltro, Me.ctrCancelar, Me.ctrSalvar}
            AddHandler Botón.Click, AddressOf Botones_Click
        Next
    End Sub

    ' Nombres llamados y nunca escritos, unidos a la pieza que hace el trabajo.

    ''' <summary>.Formulario: aplica FormularioAcción a la pantalla (= .Acciones CambiarAcción).</summary>
    Private Sub ActualizarFormularioAcción()
        CambiarAcción()
    End Sub

    ''' <summary>.Resultados: aplica su estado a la pantalla; su Edición es el estado de captura de .Acciones (EditarRegistro).</summary>
    Private Sub DatabaseAcciónTerminó()
        If FormularioAcción = FormularioAcciónEnum.Edición Then FormularioAcción = FormularioAcciónEnum.EditarRegistro
        CambiarAcción()
    End Sub

    ''' <summary>.Resultados: prepara los controles para la acción elegida (= .Acciones CambiarTipoDeBusqueda).</summary>
    Private Sub InicializarControles()
        CambiarTipoDeBusqueda()
    End Sub

    ''' <summary>.Acciones: la regla de guardar tras cada cambio (= .Botones Controles_ControlTextoCambiado).</summary>
    Private Sub ctrTextBoxNombre_TextChanged(sender As Object, e As EventArgs)
        Controles_ControlTextoCambiado(sender, e)
    End Sub

    ''' <summary>.Botones: registro elegido en el cuadro de código o de rubro (= .Acciones SeleccionarRegistro).</summary>
    Private Sub txtCódigo_ControlTextoCambiado(sender As Object, Registro As Object)
        SeleccionarRegistro(sender, Registro)
    End Sub

    ''' <summary>.Formulario: F6 en el código postal (= .Acciones BuscarCódigoPostal).</summary>
    Private Sub ctrCódigoPostal_ButtonCustomClick(sender As Object, e As EventArgs)
        BuscarCódigoPostal(sender, e)
    End Sub

End Class
End Namespace
