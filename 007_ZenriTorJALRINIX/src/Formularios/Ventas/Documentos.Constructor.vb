' Declares the objects the sales documents form holds for its lifetime and builds the form. The
' constructor runs the designer and control setup, sizes the window to the screen showing the main
' form, centers it, and puts 12×12 add and search icons on the lookup buttons. If the movement
' control's style yields a value, that value is used as a Color to recolor all four icons.
' WithEvents fields let the form handle events raised by the record, tax collection, configuration
' and seller objects.
Imports System.Math

Namespace Formularios.Ventas
Partial Public Class Documentos
    Inherits Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' Public and WithEvents, so other code can reach the record and this form can attach Handles
    ''' clauses to its events.
    ''' </summary>
    Public WithEvents objRegistro As Database.Módulos.Ventas.Documentos.Registro
    Dim WithEvents objImpuestos As Database.Módulos.Generales.Impuestos.Colección
    Dim WithEvents objConfiguraciónInventarios As Database.Módulos.Inventarios.Configuración.Parámetros.Registro
    Dim WithEvents objConfiguraciónVentas As Database.Módulos.Ventas.Configuración.Parámetros.Registro
    Dim WithEvents objConfiguraciónMovimientos As Database.Módulos.Ventas.Configuración.Movimientos.Colección
    Dim WithEvents objVendedor As Database.Módulos.Ventas.Vendedores.Registro
    Dim lstListadoSeries As New List(Of ZenriTor.JALRINIX.Módulos.Inventarios.ListadoDeSeries)
    Dim iColumnasVersión As Integer = 4
    Dim objMateriaPrimaImage As Object = Nothing
    Dim bEmpezarCambioFolio As Boolean = False

    Public Sub New()
        InitializeComponent() : UneControles()
        InicializaControles()

        ' The window takes 90% of the working area, e.g. 1920 wide gives 1728, on whichever screen
        ' holds the main form.
        Dim iAncho As Integer = CInt(Screen.FromControl(My.Forms.Principal).WorkingArea.Width * 0.9)
        Dim iAlto As Integer = CInt(Screen.FromControl(My.Forms.Principal).WorkingArea.Height * 0.9)
        Me.Size = New Size(iAncho, iAlto)
        Me.StartPosition = FormStartPosition.CenterScreen

        ctrMovimiento.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
        ctrArtículo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Agregar, 12, 12)
        ctrArtículo.ButtonCustom2.Image = Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)
        ctrVendedor.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Buscar, 12, 12)

        ' When no style value is found, the icons keep their resized default colors.
        objMateriaPrimaImage = GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(ctrMovimiento), "")
        If objMateriaPrimaImage IsNot Nothing Then
            ctrMovimiento.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrMovimiento.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objMateriaPrimaImage, Color), True)
            ctrArtículo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrArtículo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objMateriaPrimaImage, Color), True)
            ctrArtículo.ButtonCustom2.Image = Core.Funciones.Imágenes.ChangeColor(ctrArtículo.ButtonCustom2.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objMateriaPrimaImage, Color), True)
            ctrVendedor.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrVendedor.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objMateriaPrimaImage, Color), True)
        End If
    End Sub

End Class
End Namespace
