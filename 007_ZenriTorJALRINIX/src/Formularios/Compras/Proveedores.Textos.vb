Namespace Formularios.Compras
Partial Public Class Proveedores

    ' Proveedores (007): nombres que las piezas leen.

    ''' <summary>.Pantalla: nombres de estilo que el Designer da a cada control: cada uno es su propio nombre.</summary>
    Private NotInheritable Class Estilos
        Public Const Barra_Herramientas As String = "Barra_Herramientas"
        Public Const Descripción_BarraHerramientas As String = "Descripción_BarraHerramientas"
        Public Const BarraHerramientas_Botones As String = "BarraHerramientas_Botones"
        Public Const Barra_Estado As String = "Barra_Estado"
        Public Const BarraEstado_Texto As String = "BarraEstado_Texto"
        Public Const BarraEstado_BarraProgreso As String = "BarraEstado_BarraProgreso"
        Public Const Barra_Información As String = "Barra_Información"
        Public Const BarraInfo_Título As String = "BarraInfo_Título"
        Public Const Panel_ÁreaTrabajo As String = "Panel_ÁreaTrabajo"
        Public Const Panel_Contenedor As String = "Panel_Contenedor"
        Public Const Globan_ToolTipSúper As String = "Globan_ToolTipSúper"
        Public Const Botones As String = "Botones"
        Public Const CTextBoxX As String = "CTextBoxX"
        Public Const CLabelX As String = "CLabelX"
        Public Const CEnteroX As String = "CEnteroX"
    End Class

    ''' <summary>.Pantalla: títulos de la barra de herramientas y de la barra de información.</summary>
    Private NotInheritable Class TextosGlobales
        Public Const Proveedores As String = "Proveedores"
        Public Const Contactos As String = "Contactos"
    End Class

    ''' <summary>.Pantalla: símbolos (glifos de la fuente de símbolos del conjunto de controles, que no se tiene): sin símbolo.</summary>
    Private NotInheritable Class MaterialDesign
        Public NotInheritable Class MaterialDesign
            Public Const MenuAddressBook As String = ""
            Public Const Home As String = ""
        End Class
    End Class
    Private NotInheritable Class CuentasPorPagar_Proveedores
        Public Const Página_Fiscal As String = ""
        Public Const EtiquetaPalabrasInteres As String = ""
        Public Const EtiquetaInfoPago As String = ""
        Public Const EtiquetaMisProductos As String = ""
    End Class

    ''' <summary>.Constructor: atributo de estilo que da el color de validación de las cajas de texto.</summary>
    Private NotInheritable Class ControlEstiloProvider
        Public NotInheritable Class eAtributos
            Public Const ColorValidaciónTextBox As String = "ColorValidaciónTextBox"
        End Class
    End Class

    ''' <summary>.Resultados: aviso de listo y el último dígito del primer código.</summary>
    Private NotInheritable Class Textos
        Public Const PreparadoListo As String = Módulos.Constantes.MensajeEstadoListo
        Public Const PrimerRegistro As String = "1"
    End Class

    ''' <summary>.Resultados: propiedades que lee por su nombre: cuántos halló la colección, el código y el nombre de cada proveedor.</summary>
    Private NotInheritable Class DataAccess
        Public Const ColumnName As String = "Count"
        Public Const PrimaryKeyName As String = "Código"
        Public Const DescColumnName As String = "NombreFiscal"
        Public Const BusquedaColumnName As String = "NombreFiscal"
    End Class

    ''' <summary>.Búsquedas: título de la ventana de búsqueda (todos los registros).</summary>
    Private NotInheritable Class Categorias
        Public Const TodosText As String = "Todos"
    End Class

    ''' <summary>.Acciones: el rubro y el tipo por omisión son los de código vacío (los que carga el trabajo de fondo al abrir).</summary>
    Private Function ObtenerCódigoBanco() As String
        Return String.Empty
    End Function
    Private Function ObtenerCódigoTipo() As String
        Return String.Empty
    End Function

    ''' <summary>.Acciones: columnas de las colonias que trae el código postal (Core.Funciones.CódigosPostales) y el país de la búsqueda.</summary>
    Private Function ObtenerNombreCampoColoniaLocalizacion() As String
        Return "placeName"
    End Function
    Private Function ObtenerNombreCampoMunicipioLocalizacion() As String
        Return "adminName2"
    End Function
    Private Function ObtenerNombreCampoEstadoLocalizacion() As String
        Return "adminName1"
    End Function
    Private Function ObtenerNombreCampoPaísLocalizacion() As String
        Return "countrycode"
    End Function
    Private Function ObtenerOrdenColoniaLocalizacion() As String
        Return "placeName"
    End Function
    Private Function ObtenerDeterminanteLocalizacion() As String
        Return Me.ctrCódigoPostal.País
    End Function

End Class
End Namespace

Namespace Módulos
    Partial Public Module Constantes
        ' Proveedores (007)
        Public MensajeCapturandoInformación As String = "Capturando información..."
        Public Const CaracteresInicial As String = " de "
        Public Const MensajeEstándarCierreFormulario As String = PreguntarGuardarCambios
        Public Const dbNull As String = "" ' sin valor (ningún correo del aviso)
        Public Const dbTablasTabla As String = "compro" ' la tabla del catálogo al que se refieren el aviso y el comentario
    End Module
End Namespace

' Proveedores (007): las colecciones que el trabajo de fondo de la pantalla llena por el nombre UpdateCollection
' (late-bound: proveedores por código o nombre, rubros, tipos y giros): es su FillRecords.
Namespace Database.Módulos.Compras.Proveedores
    Partial Public Class Registro
        ''' <summary>El aviso de eliminación (Mensajes.ShowEliminarRegistro) nombra la razón social NombreLegal: es el nombre fiscal.</summary>
        Public ReadOnly Property NombreLegal As String
            Get
                Return Me.NombreFiscal
            End Get
        End Property
    End Class
    Partial Public Class Colección
        Public Function UpdateCollection(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            Return Me.FillRecords(Parámetros)
        End Function
    End Class
End Namespace
Namespace Database.Módulos.Bancos.Configuración.Rubros
    Partial Public Class Colección
        Public Function UpdateCollection(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            Return Me.FillRecords(Parámetros)
        End Function
    End Class
End Namespace
Namespace Database.Módulos.Compras.Configuración.Tipos
    Partial Public Class Colección
        Public Function UpdateCollection(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            Return Me.FillRecords(Parámetros)
        End Function
    End Class
End Namespace
Namespace Database.Módulos.Compras.Configuración.Giros
    Partial Public Class Colección
        Public Function UpdateCollection(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            Return Me.FillRecords(Parámetros)
        End Function
    End Class
End Namespace
