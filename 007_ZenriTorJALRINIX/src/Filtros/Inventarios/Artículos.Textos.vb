Namespace Filtros.Inventarios
    ' Filtros: textos que nombra el filtro de artículos (tablas invart/invexi). Los rangos se arman
    ' como "(" & Tab & valor & ")", que no es una condición SQL.
    Partial Public Class Artículos

        ''' <summary>Constantes de este filtro (Módulos.Constantes.OrderBy es otra cosa: Core ya antepone ORDER BY/GROUP BY).</summary>
        Private NotInheritable Class Constantes
            Public Const ValorCadenaVacía As String = ""
            Public Const Tab As String = ControlChars.Tab
            Public Const CierraParéntesis As String = ")"
            Public Const Parentesis As String = "("
            Public Const Apostrofe As String = "'"
            Public Const ComparerQuoted As String = "'"
            Public Const GreaterThan As String = " > "
            Public Const LessThan As String = " < "
            Public Const [And] As String = " AND "
            Public Const GroupBy As String = ""
            Public Const OrderBy As String = ""
            Public Const Igual As String = " = "
            Public Const Punto As String = "."
            Public Const FiltroSoloExistencia As String = "iexi_exi > 0"
            Public Const FiltroSoloExistenciaAnd As String = " AND iexi_exi > 0"
            Public Const MensajeListoParaTrabajar As String = "Listo para trabajar"
            Public Const MensajeOfDisponibles As String = " de "
            ''' <summary>Títulos de las búsquedas de clasificación y artículo (BuscarRegistro los recibe como TextoTítulo).</summary>
            Public Const ContainerCodigo As String = "Código"
            Public Const ContainerCodigoBarras As String = "Código o código de barras"
            Public Shared ReadOnly Property MensajeGrabandoInformación As String
                Get
                    Return Módulos.Constantes.MensajeGrabandoInformación
                End Get
            End Property
            Public Shared ReadOnly Property ParámetroAgregar As String
                Get
                    Return Módulos.Constantes.ParámetroAgregar
                End Get
            End Property
            Public Shared ReadOnly Property ParámetroEditar As String
                Get
                    Return Módulos.Constantes.ParámetroEditar
                End Get
            End Property
            Public Shared ReadOnly Property ParámetroEliminar As String
                Get
                    Return Módulos.Constantes.ParámetroEliminar
                End Get
            End Property
        End Class

        ''' <summary>Nombre de tabla por clave de aplicación (sólo la que el filtro usa).</summary>
        Private NotInheritable Class AplicacionesTableEnum
            Public Shared ReadOnly INVART As New Database.Módulos.Inventarios.Artículos.ColumnasEnum.Valor("invart")
        End Class

        Private Shared ReadOnly Property SucursalDeTrabajo As Database.Módulos.Generales.Sucursales.Registro
            Get
                Return EstructuraGlobal.SucursalDeTrabajo
            End Get
        End Property

    End Class
End Namespace

Namespace Database.Módulos.Inventarios.Artículos
    ''' <summary>Filtros: columnas de invart que nombra Filtros/Inventarios/Artículos (.Value de cada una).</summary>
    Public NotInheritable Class ColumnasEnum
        Public NotInheritable Class Valor
            Public ReadOnly Property Value As String
            Public Sub New(ByVal Value As String)
                Me.Value = Value
            End Sub
        End Class
        ''' <summary>Sucursal: invart no la tiene (la existencia por sucursal está en invexi); la condición va con o sin rango.</summary>
        Public Shared ReadOnly InvArtSUCCLV As New Valor("iart_suc")
        Public Shared ReadOnly InvArtCTGCLV As New Valor("iart_clf")
        Public Shared ReadOnly InvArtCTGDSC As New Valor("iclf_nom")
    End Class
End Namespace

Namespace Database.Módulos.Inventarios.Artículos
    ''' <summary>Filtros: columnas de invart que nombra Filtros/Inventarios/Etiquetas (.Value de cada una).</summary>
    Public NotInheritable Class Campos
        Public Shared ReadOnly Codigo As New ColumnasEnum.Valor("iart_cod")
        Public Shared ReadOnly Nombre As New ColumnasEnum.Valor("iart_nom")
        Public Shared ReadOnly Descripcion As New ColumnasEnum.Valor("iart_des")
    End Class
End Namespace

Namespace Database.Módulos.Inventarios.Documentos
    ''' <summary>Filtros: columna de los renglones (invren) por la que Etiquetas agrupa y ordena.</summary>
    Public NotInheritable Class Campos
        Public Shared ReadOnly TipoId As New Artículos.ColumnasEnum.Valor("iren_tip")
    End Class
End Namespace

Namespace Database.Módulos.Inventarios.Configuración.Movimientos
    ''' <summary>Filtros: columna de invcfgmov por la que Etiquetas ordena los tipos de movimiento.</summary>
    Public NotInheritable Class Campos
        Public Shared ReadOnly Codigo As New Artículos.ColumnasEnum.Valor("icm_cod")
    End Class
End Namespace
