' Sets up the purchase documents catalog form when it is created. The constructor builds the
' designer controls, runs the local and base control setup, and sizes the form relative to the
' screen that shows the main form. It then puts small icons on the custom buttons of several
' fields and recolors them when the form's style supplies a color. The event-bound fields hold the
' document record, the tax collection and the configuration objects.
Imports ZenriTor.Core
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Funciones

Namespace Formularios.Compras

    Partial Public Class Documentos
        Inherits Core.Forms.Templates.CatalogForm

        Public WithEvents objRegistro As ZenriTor.JALRINIX.Database.Módulos.Compras.Documentos.Registro
        Private WithEvents objImpuestos As ZenriTor.JALRINIX.Database.Módulos.Generales.Impuestos.Colección
        Private WithEvents objConfiguraciónInventarios As ZenriTor.JALRINIX.Database.Módulos.Inventarios.Configuración.Parámetros.Registro
        Private WithEvents objConfiguraciónCompras As ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Parámetros.Registro
        Private WithEvents objConfiguraciónMovimientos As ZenriTor.JALRINIX.Database.Módulos.Compras.Configuración.Movimientos.Colección

        Private SeriesDeRenglones As New List(Of ZenriTor.JALRINIX.Módulos.Inventarios.ListadoDeSeries)
        Private MovimientoMáximo As Integer = 4
        Private ColorBotones As Object = Nothing

#Region "Constructor"

        ''' <summary>
        ''' Controls exist only after InitializeComponent, so every step below depends on it running
        ''' first.
        ''' </summary>
        Sub New()

            ' Llamada necesaria para el diseñador.
            InitializeComponent()
            UneControles()

            ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
            MyBase.InicializaControles()

            ' The width and height are each 90% of the working area of the main form's screen, so
            ' a 1920x1040 area gives 1728x936. CInt rounds any fractional result.
            Dim intAncho As Integer = CInt(Screen.FromControl(My.Forms.Main).WorkingArea.Width * 0.9)
            Dim intAlto As Integer = CInt(Screen.FromControl(My.Forms.Main).WorkingArea.Height * 0.9)
            Me.Size = New Size(intAncho, intAlto)
            Me.StartPosition = FormStartPosition.CenterScreen

            ' Every icon is scaled to 12x12 pixels before it is assigned.
            Me.ctrProveedor.ButtonCustom.Image() = Imágenes.Resize(My.Resources.Ubicación, 12, 12)

            Me.ctrFecha.ButtonCustom.Image() = Imágenes.Resize(My.Resources.Buscar, 12, 12)

            Me.ctrFecha.ButtonCustom2.Image() = Imágenes.Resize(My.Resources.Ubicación, 12, 12)

            Me.ctrHora.ButtonCustom.Image() = Imágenes.Resize(My.Resources.Ubicación, 12, 12)

            Me.ctrPrecioDeVenta.ButtonCustom.Image() = Imágenes.Resize(My.Resources.ListaDePrecios, 12, 12)

            ' When the style has no color, ColorBotones stays Nothing and the icons keep their
            ' original colors.
            ColorBotones = MyBase.GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(Me.ctrProveedor), "")
            If ColorBotones IsNot Nothing Then
                ' Recoloring reads each button's already-resized image, so these lines must stay
                ' after the resize assignments. A non-Nothing value that is not a Color makes
                ' CType throw.
                Me.ctrProveedor.ButtonCustom.Image = Imágenes.ChangeColor(Me.ctrProveedor.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBotones, Color), True)
                Me.ctrFecha.ButtonCustom.Image = Imágenes.ChangeColor(Me.ctrFecha.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBotones, Color), True)
                Me.ctrFecha.ButtonCustom2.Image = Imágenes.ChangeColor(Me.ctrFecha.ButtonCustom2.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBotones, Color), True)
                Me.ctrHora.ButtonCustom.Image = Imágenes.ChangeColor(Me.ctrHora.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBotones, Color), True)
                Me.ctrPrecioDeVenta.ButtonCustom.Image = Imágenes.ChangeColor(Me.ctrPrecioDeVenta.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBotones, Color), True)
            End If

        End Sub

#End Region

    End Class

End Namespace
