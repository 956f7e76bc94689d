' Filtros: Filtros/Comunes/RangoRegitros nombra <catálogo>.Consultas de cada catálogo que filtra:
' el título de su búsqueda y su ordenación por código (Parámetros.OrderBy; Core antepone ORDER BY).

Namespace Database.Módulos.Sat.Banco
    ''' <summary>
    ''' This class is left inheritable because RangoRegitros nests a private Banco.Consultas that
    ''' inherits it. The filter reaches these constants under that singular name.
    ''' </summary>
    Public Class Consultas
        ''' <summary>
        ''' This is plain display text for the lookup. Unlike the two ordering constants, it names
        ''' no column.
        ''' </summary>
        Public Const BuscarPorCódigo As String = "Seleccione el banco"
        ''' <summary>
        ''' The value holds only the column and its direction, for example "sban_cod ASC", with no
        ''' ORDER BY keyword. Adding the keyword here would make it appear twice once Core prepends
        ''' its own.
        ''' </summary>
        Public Const OrdenarPorCódigoAscendente As String = "sban_cod ASC"
        ''' <summary>
        ''' It uses the same column as the ascending form, so switching direction changes only the
        ''' suffix and the sort key stays the same.
        ''' </summary>
        Public Const OrdenarPorCódigoDescendente As String = "sban_cod DESC"
    End Class
End Namespace

Namespace Database.Módulos.Bancos.Configuración.Rubros
    ''' <summary>
    ''' Rubros, Acreedores and Cuentas keep the same three-constant shape. Each ordering names its
    ''' table's code column through that table's prefix: bcr, bacr or bcta.
    ''' </summary>
    Public Class Consultas
        Public Const BuscarPorCódigo As String = "Seleccione el rubro"
        Public Const OrdenarPorCódigoAscendente As String = "bcr_cod ASC"
        Public Const OrdenarPorCódigoDescendente As String = "bcr_cod DESC"
    End Class
End Namespace

Namespace Database.Módulos.Bancos.Acreedores
    Public Class Consultas
        Public Const BuscarPorCódigo As String = "Seleccione el acreedor"
        Public Const OrdenarPorCódigoAscendente As String = "bacr_cod ASC"
        Public Const OrdenarPorCódigoDescendente As String = "bacr_cod DESC"
    End Class
End Namespace

Namespace Database.Módulos.Bancos.Cuentas
    ''' <summary>
    ''' RangoRegitros pairs this catalog with BuscarEnSucursal, whose column bcta_suc has the same
    ''' bcta prefix as the bcta_cod used for ordering here.
    ''' </summary>
    Public Class Consultas
        Public Const BuscarPorCódigo As String = "Seleccione la cuenta"
        Public Const OrdenarPorCódigoAscendente As String = "bcta_cod ASC"
        Public Const OrdenarPorCódigoDescendente As String = "bcta_cod DESC"
    End Class
End Namespace

Namespace Database.Módulos.Sat.Producto
    Public Class Consultas
        Public Const BuscarPorCódigo As String = "Seleccione el producto"
        Public Const OrdenarPorCódigoAscendente As String = "spro_cod ASC"
        Public Const OrdenarPorCódigoDescendente As String = "spro_cod DESC"
    End Class
End Namespace

Namespace Database.Módulos.Sat.Unidad
    Public Class Consultas
        Public Const BuscarPorCódigo As String = "Seleccione la unidad"
        Public Const OrdenarPorCódigoAscendente As String = "suni_cod ASC"
        Public Const OrdenarPorCódigoDescendente As String = "suni_cod DESC"
    End Class
End Namespace

Namespace Database.Módulos.Inventarios.Clasificaciones
    Public Class Consultas
        Public Const BuscarPorCódigo As String = "Seleccione la clasificación"
        Public Const OrdenarPorCódigoAscendente As String = "iclf_cod ASC"
        Public Const OrdenarPorCódigoDescendente As String = "iclf_cod DESC"
    End Class
End Namespace

Namespace Database.Módulos.Inventarios.ListaDePrecios.Nombres
    Public Class Consultas
        Public Const BuscarPorCódigo As String = "Seleccione la lista de precios"
        Public Const OrdenarPorCódigoAscendente As String = "ilpr_cod ASC"
        Public Const OrdenarPorCódigoDescendente As String = "ilpr_cod DESC"
    End Class
End Namespace

Namespace Database.Módulos.Compras.Configuración.Giros
    ''' <summary>
    ''' Compras and Ventas give their giro and tipo lookups identical titles. Only the column
    ''' prefixes, ccg against vcg and cct against vct, tell the catalogs apart.
    ''' </summary>
    Public Class Consultas
        Public Const BuscarPorCódigo As String = "Seleccione el giro"
        Public Const OrdenarPorCódigoAscendente As String = "ccg_cod ASC"
        Public Const OrdenarPorCódigoDescendente As String = "ccg_cod DESC"
    End Class
End Namespace

Namespace Database.Módulos.Compras.Configuración.Tipos
    Public Class Consultas
        Public Const BuscarPorCódigo As String = "Seleccione el tipo"
        Public Const OrdenarPorCódigoAscendente As String = "cct_cod ASC"
        Public Const OrdenarPorCódigoDescendente As String = "cct_cod DESC"
    End Class
End Namespace

Namespace Database.Módulos.Compras.Proveedores
    Public Class Consultas
        Public Const BuscarPorCódigo As String = "Seleccione el proveedor"
        Public Const OrdenarPorCódigoAscendente As String = "cpro_cod ASC"
        Public Const OrdenarPorCódigoDescendente As String = "cpro_cod DESC"
    End Class
End Namespace

Namespace Database.Módulos.Sat.FormaDePago
    Public Class Consultas
        Public Const BuscarPorCódigo As String = "Seleccione la forma de pago"
        Public Const OrdenarPorCódigoAscendente As String = "sfpa_cod ASC"
        Public Const OrdenarPorCódigoDescendente As String = "sfpa_cod DESC"
    End Class
End Namespace

Namespace Database.Módulos.Sat.MétodoDePago
    Public Class Consultas
        Public Const BuscarPorCódigo As String = "Seleccione el método de pago"
        Public Const OrdenarPorCódigoAscendente As String = "smpa_cod ASC"
        Public Const OrdenarPorCódigoDescendente As String = "smpa_cod DESC"
    End Class
End Namespace

Namespace Database.Módulos.Ventas.Configuración.Giros
    Public Class Consultas
        Public Const BuscarPorCódigo As String = "Seleccione el giro"
        Public Const OrdenarPorCódigoAscendente As String = "vcg_cod ASC"
        Public Const OrdenarPorCódigoDescendente As String = "vcg_cod DESC"
    End Class
End Namespace

Namespace Database.Módulos.Ventas.Configuración.Tipos
    Public Class Consultas
        Public Const BuscarPorCódigo As String = "Seleccione el tipo"
        Public Const OrdenarPorCódigoAscendente As String = "vct_cod ASC"
        Public Const OrdenarPorCódigoDescendente As String = "vct_cod DESC"
    End Class
End Namespace

Namespace Database.Módulos.Ventas.Clientes
    ''' <summary>
    ''' RangoRegitros.Cliente.Consultas inherits this class. Renaming or removing a constant here
    ''' also breaks every use made through that alias.
    ''' </summary>
    Public Class Consultas
        Public Const BuscarPorCódigo As String = "Seleccione el cliente"
        Public Const OrdenarPorCódigoAscendente As String = "vcli_cod ASC"
        ''' <summary>
        ''' All sixteen classes here build the descending form the same way: the code column, a
        ''' space, then DESC.
        ''' </summary>
        Public Const OrdenarPorCódigoDescendente As String = "vcli_cod DESC"
    End Class
End Namespace
