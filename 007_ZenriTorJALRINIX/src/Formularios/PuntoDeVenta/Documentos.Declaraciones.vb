Option Explicit On
Option Strict On

Imports DevComponents.DotNetBar
Imports System.IO
Imports System.Net.Mail

Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Base
Imports ZenriTor.JALRINIX.Database
Imports ZenriTor.JALRINIX.Formularios.PuntoDeVenta.Productos

Namespace Formularios.PuntoDeVenta
Partial Public Class Documentos
  Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region " Controles "

#End Region

#Region " Declaración de Objetos "

  Public WithEvents objRegistro As Database.Módulos.PuntoDeVenta.Documentos.Registro '<- Objeto del Registro de base de datos
	Private WithEvents objImpuestos As Database.Módulos.Generales.Impuestos.Colección '<- Objeto que almacena los impuestos a calcular
	Private WithEvents objConfiguraciónInventarios As Database.Módulos.Inventarios.Configuración.Parámetros.Registro '<- Objeto de la configuración global de inventarios
	Private WithEvents objConfiguraciónVentas As Database.Módulos.Ventas.Configuración.Parámetros.Registro '<- Objeto de la configuración global de ventas
	Private WithEvents objConfiguraciónPuntoDeVenta As Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro '<- Objeto de la configuración global puntos de venta
  Private WithEvents objConfiguraciónMovimientos As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Colección '<- Objeto de la configuración de movimientos para el registro del documento
	Private WithEvents objTiposDeCambio As Database.Módulos.Generales.TiposDeCambio.Colección '<- Colección de tipos de cambio
	Private WithEvents objTipoDocumentoRemisión As Database.Módulos.Ventas.Configuración.Movimientos.Registro '<- Objeto de la configuración de movimientos que utiliza para generar la remisión directa
	Private WithEvents objTipoDocumentoPago As Database.Módulos.Ventas.Configuración.Movimientos.Registro '<- Objeto de la configuración de movimientos que utiliza para generar el pago del documento
	Private WithEvents objTipoDocumento As Database.Módulos.PuntoDeVenta.Configuración.Movimientos.Registro '<- Objeto de la configuración del concepto del documento
  Private WithEvents objClientePúblicoEnGeneral As Database.Módulos.Ventas.Clientes.Registro '<- Objeto del cliente: Público en General
  Private WithEvents objCliente As Database.Módulos.Ventas.Clientes.Registro '<- Objeto de datos del cliente seleccionado
  Private WithEvents objListasDePrecios As Database.Módulos.Inventarios.ListaDePrecios.Nombres.Colección '<- Objeto de listas de precios ´para cargarlo durante la búsqueda de artículos
  Private WithEvents objArtículoAdicional As Database.Módulos.Inventarios.Artículos.Registro '<- Objeto del artículo seleccionado en el campo de búsqueda de artículos adicionales
  Private WithEvents objVendedor As Database.Módulos.Ventas.Vendedores.Registro '<- Objeto de datos del vendedor seleccionado
  Private WithEvents objSiguienteFolio As String '<- Guardará el siguiente número de folio del documento (solo cuando cambia la serie del documento)

  ''' <summary>
  ''' Each form instance starts with its own empty list of serial-number rows.
  ''' </summary>
  Dim renglonesSeries As New List(Of Módulos.Inventarios.ListadoDeSeries)
  Private nombreCliente As String = Licencia.mbg
	Private folioPedido As String = Licencia.mbg
	Private usuarioAutorizó As String = Licencia.mbg
	Private claveArtículo As String = Licencia.mbg
	Private objEstiloCantidadCapas As Object = Nothing
  Private puedeCambiarPrecioUnitario As Boolean = False
  Private claveArtículoBarras As String = Licencia.mbg 'Variable que almacenará la clave del articulo capturada cuando el puerto serial se encuentre habilitado

#End Region

#Region " Buscador de PuertoSerial "
  ''' <summary>Objeto del Puerto Serial al cual se encontrará conectado el equipo de lectura de código de barras</summary>
  Private WithEvents objPuertoSerial As PuertoSerial = Nothing

  Dim lecturaPesoInicio As DateTime = Now
  Dim exactItem As Boolean = False

#End Region

#Region " Inventarios de Restaurante "
	Private WithEvents objConfiguraciónRestaurantes As Database.Módulos.Restaurantes.Configuración.Parámetros.Registro '<- Contendrá el objeto de la configuración de parámetros que se utilizan para el resurante
	''' <summary>
	''' Each form instance starts with its own empty list of preparation rows.
	''' </summary>
	Private renglonesPreparación As New List(Of Módulos.Restaurantes.RenglonesPreparación)
#End Region

#Region " Constructor "

  ''' <summary>
  ''' InitializeComponent must run first, because every control this constructor styles or shows is
  ''' created there.
  ''' </summary>
  Public Sub New()
    InitializeComponent() : UneControles()
    MyBase.InicializaControles()

    ' The size comes from the working area of the screen holding the main form, so it leaves out
    ' the taskbar; a 1920x1080 screen with a 40-pixel taskbar gives 1920x1040.
    Dim anchoPantalla As Integer = Screen.FromControl(My.Forms.Principal).WorkingArea.Width
    Dim altoPantalla As Integer = Screen.FromControl(My.Forms.Principal).WorkingArea.Height
    Me.Size = New System.Drawing.Size(anchoPantalla, altoPantalla)
    Me.StartPosition = FormStartPosition.CenterScreen

    ' The icon is shrunk to 12x12 before any recolouring, so the colour change works on the small
    ' image.
    ctrBuscarArtículo.ButtonCustom.Image = Imágenes.Resize(My.Resources.Buscar, 12, 12)
    ' The colour comes from the style set on the search box; when no value is found the white icon
    ' is kept.
    objEstiloCantidadCapas = MyBase.GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(ctrBuscarArtículo), "")
    If objEstiloCantidadCapas IsNot Nothing Then
      ' The stored style value must be a Color, or the conversion throws and the form is not
      ' built.
      ctrBuscarArtículo.ButtonCustom.Image = Imágenes.ChangeColor(ctrBuscarArtículo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(objEstiloCantidadCapas, Color), True)
    End If

    If File.Exists("") Then
      ctrPanelDocumento.Style.BackgroundImage = Image.FromFile("")
    End If

    ' Restaurant-only buttons are shown only when the licence is for a restaurant, and stay hidden
    ' for retail.
    ctrComentarioPreparación.Visible = Módulos.Licencia.EsRestaurante()
    ctrHerramientaCambiarMesa.Visible = Módulos.Licencia.EsRestaurante()
    ' The exact-search switch is read back from the Windows registry and is off when nothing is
    ' stored; the stored value must convert to Boolean.
    ctrBúsquedaExacta.Value = CBool(ZenriTor.Core.Funciones.Registro.Windows.Leer(ZenriTor.Core.Aplicación.RegistroWindows.Path & "" & Módulos.VariablesGlobales.EstructuraGlobal.DirectorioRegEdit, "", False))
  End Sub

#End Region

End Class
End Namespace
