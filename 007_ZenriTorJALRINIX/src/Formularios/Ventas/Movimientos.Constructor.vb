' Builds the sales movements form: the constructor creates and links the designer controls, then
' sizes and centers the window. It also puts small search and key icons on the folio and client
' buttons. When the client control's style supplies a character attribute, those icons are
' recolored with it. The WithEvents fields hold the sales document record and the tax and
' configuration objects whose events the class can handle.
Imports ZenriTor.Core.Forms
Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Imports ZenriTor.JALRINIX.Database.Módulos
Imports System.Math
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Aplicaciones

Namespace Formularios.Ventas
Partial Public Class Movimientos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    Public WithEvents objRegistro As Database.Módulos.Ventas.Documentos.Registro
    Private WithEvents objImpuestos As Database.Módulos.Generales.Impuestos.Colección
    Private WithEvents objConfiguraciónMovimientos As Database.Módulos.Ventas.Configuración.Movimientos.Colección
    Private WithEvents objConfiguraciónVentas As Database.Módulos.Ventas.Configuración.Parámetros.Registro
    Private WithEvents objConfiguraciónPuntoDeVenta As Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro

    Private mintTamañoImagenBotones As Integer = 5

    ''' <summary>
    ''' Set in the constructor from the client control's style. When it is not Nothing it must hold
    ''' a Color, or the CType casts below throw InvalidCastException.
    ''' </summary>
    Private mobjValorOriginalAtributoEditado As Object = Nothing
    Private mobjAplicacionesAuxiliar As Database.Módulos.Ventas.Aplicaciones.Colección = Nothing
    Private mblnAfectarCampos As Boolean = True
    Private mblnBajaViaActualizarEstatus As Boolean = False
    Private mstrCodigoRol As String = atrVentas
    Private mblnNumeroEnParentesis As Boolean = False

    Public Sub New()
        InitializeComponent() : UneControles()

        InicializaControles()

        ' Configurar tamaño
        Dim intAmpliaPantalla = CInt(System.Windows.Forms.Screen.FromControl(ObtenerVentanaPrincipal).WorkingArea.Width * 0.6)
        Dim intAlto = Me.Height

        ' The width is 60% of the working area of the screen that shows the main window, rounded
        ' by CInt (for example, 1366 px gives 819.6, so 820). The designer height is kept.
        Me.Size = New System.Drawing.Size(intAmpliaPantalla, intAlto)
        Me.StartPosition = FormStartPosition.CenterScreen

        'Cargamos iconos de inicio
        Me.ctrFolio.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.icoSearch, 12, 12)
        Me.ctrFolio.ButtonCustom2.Image = Core.Funciones.Imágenes.Resize(My.Resources.icoKey, 12, 12)

        Me.ctrCliente.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.icoKey, 12, 12)

        ' This is read after the icons are assigned, so the recoloring below works on the 12x12
        ' copies.
        mobjValorOriginalAtributoEditado = GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(ctrCliente), constCaracter)

        ' Nothing means the style sets no such attribute, and the icons keep their loaded colors.
        If mobjValorOriginalAtributoEditado IsNot Nothing Then
            ctrFolio.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrFolio.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(mobjValorOriginalAtributoEditado, Color), True)
            ctrFolio.ButtonCustom2.Image = Core.Funciones.Imágenes.ChangeColor(ctrFolio.ButtonCustom2.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(mobjValorOriginalAtributoEditado, Color), True)

            ctrCliente.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrCliente.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(mobjValorOriginalAtributoEditado, Color), True)
        End If
    End Sub
End Class
End Namespace
