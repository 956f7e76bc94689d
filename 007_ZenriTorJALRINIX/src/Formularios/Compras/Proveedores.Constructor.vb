' Constructor part of the supplier catalog form: it builds the designer controls, puts 12×12 icons
' on the lookup buttons, tints them with the style's validation color when one is defined, and
' applies global settings to the postal-code, phone and fax controls. The steps run in order
' because each one works on controls created by InitializeComponent.
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Forms.Templates

Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Document
Imports ZenriTor.Core.Forms.Base

Imports ZenriTor.Core.Forms.Controles.SearchTextBoxX
Imports ZenriTor.Core.Forms.FieldValidateChangeEventArgs
Imports ZenriTor.Core.Internet.Paquetes
Imports ZenriTor.Core.Internet.Paquetes.Parámetros
Imports ZenriTor.Core.Media
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.Core.Modules

Imports ZenriTor.JALRINIX.Database.Módulos.Compras.Proveedores
Imports ZenriTor.JALRINIX.Database.Módulos.Compras.Proveedores.ConvertirClienteProveedor
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Namespace Formularios.Compras
Partial Public Class Proveedores
    Inherits Core.Forms.Templates.CatalogForm

#Region "TAB Principal"


#End Region

    ''' <summary>
    ''' Starts as the decimal text of the construction time's hash code, converted implicitly from
    ''' Integer to String.
    ''' </summary>
    Private _usuarioCódigoPostal As String = Now.GetHashCode
    ''' <summary>
    ''' Holds the ColorValidaciónTextBox style attribute read in the constructor; stays Nothing when
    ''' the style does not define it, which skips the recoloring.
    ''' </summary>
    Private _objColorValidaciónTextBox As Object = Nothing
    Private _usuarioDirecciones As String = Now.GetHashCode

#Region "Controles"

#If False Then ' Proveedores (007): objRegistro repite el de Proveedores.Acciones.vb (se construye una copia: la de .Acciones)
    Public WithEvents objRegistro As Registro
#End If


#End Region


#Region "Métodos"

    Public Sub New()
        MyBase.New

        ' InitializeComponent must run first, because UneControles, InicializaControles and every
        ' ctr* line below use controls it creates.
        Call InitializeComponent() : UneControles()

        Call Me.InicializaControles()

        ' The code field gets the add icon, while the rubro, CP, tipo and giro buttons get the
        ' search icon, all scaled to 12×12.
        ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Resources.AgregarX12, 12, 12)

        ctrRubro.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Resources.BuscarX16, 12, 12)
        ctrCP.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Resources.BuscarX16, 12, 12)

        ctrTipo.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Resources.BuscarX16, 12, 12)
        ctrGiro.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(My.Resources.Resources.BuscarX16, 12, 12)


        ' The color is read only from ctrCódigo's style and is then used for all five buttons.
        _objColorValidaciónTextBox = GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrCódigo), ControlEstiloProvider.eAtributos.ColorValidaciónTextBox)
        If _objColorValidaciónTextBox IsNot Nothing Then
            ' Each image goes through ChangeColor with transparent black, opaque white and the
            ' style color, so the icons follow the theme.
            ctrCódigo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrCódigo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), _objColorValidaciónTextBox, True)

            ctrRubro.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrRubro.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), _objColorValidaciónTextBox, True)
            ctrCP.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrCP.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), _objColorValidaciónTextBox, True)
            ctrTipo.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrTipo.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), _objColorValidaciónTextBox, True)
            ctrGiro.ButtonCustom.Image = Core.Funciones.Imágenes.ChangeColor(ctrGiro.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), _objColorValidaciónTextBox, True)
        End If

        ctrCP.Usuario = EstructuraGlobal.CódigoPostal.Usuario  'se asigna el criterio para agregar las colonias no definidas
        ctrCP.País = EstructuraGlobal.CódigoPostal.País  ' se asigna el criterio para agregar las colonias no definidas
        ctrCP.CausesValidation = EstructuraGlobal.Parámetros.BuscarColoniasAutomáticamente  ' criterio para proceder con la búsqueda automática

        ' Phone and fax share one global flag, so lada checking is on for both or off for both.
        ctrTeléfono.AutoValidar = EstructuraGlobal.Parámetros.ValidarClavesLada
        ctrFax.AutoValidar = EstructuraGlobal.Parámetros.ValidarClavesLada
    End Sub

#End Region


End Class
End Namespace
