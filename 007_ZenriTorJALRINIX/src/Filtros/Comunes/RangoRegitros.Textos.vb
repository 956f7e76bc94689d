Namespace Filtros.Comunes
    ' Filtros: textos que nombra el filtro de rangos de catálogos.
    ' El texto de Ordenación sirve a la vez de ORDER BY y de prefijo de los límites del
    ' rango, así que con un rango su WHERE no es SQL válido; la consulta la da CrearConsultaFiltro,
    ' que se llama sin tipo y ningún Registro tiene.
    Partial Public Class RangoRegitros

        ''' <summary>Texto vacío: las etiquetas empiezan así y el filtro lo compara para saber si hay valor.</summary>
        Private Const NTD As String = ""
        ''' <summary>Une lo capturado y lo disponible en la barra de estado ("3 de 10").</summary>
        Private Const Caracteres As String = " de "
        Private Const MensajeIngresarInformación As String = "Ingrese la información"
        ''' <summary>Las cuentas de bancos se limitan a la sucursal de trabajo: el WHERE queda "código = bcta_suc".</summary>
        Private Const BuscarEnSucursal As String = " = bcta_suc"

        ''' <summary>Constantes de este filtro (evita la ambigüedad con Ventas.Clientes.Constantes).</summary>
        Private NotInheritable Class Constantes
            Public Const OrdenandorAscendente As String = "Ascendente"
            Public Const OrdenadorDescendente As String = "Descendente"
            Public Shared ReadOnly Property MóduloBancos As String
                Get
                    Return Módulos.Constantes.MóduloBancos
                End Get
            End Property
            Public Shared ReadOnly Property MóduloCompras As String
                Get
                    Return Módulos.Constantes.MóduloCompras
                End Get
            End Property
            Public Shared ReadOnly Property MóduloInventarios As String
                Get
                    Return Módulos.Constantes.MóduloInventarios
                End Get
            End Property
            Public Shared ReadOnly Property MóduloVentas As String
                Get
                    Return Módulos.Constantes.MóduloVentas
                End Get
            End Property
        End Class

        ' Los catálogos que el filtro nombra en singular (Banco.Consultas…): sus Consultas son las del catálogo.
        Private NotInheritable Class Banco
            Public Class Consultas
                Inherits Database.Módulos.Sat.Banco.Consultas
            End Class
        End Class
        Private NotInheritable Class Rubro
            Public Class Consultas
                Inherits Database.Módulos.Bancos.Configuración.Rubros.Consultas
            End Class
        End Class
        Private NotInheritable Class Acreedor
            Public Class Consultas
                Inherits Database.Módulos.Bancos.Acreedores.Consultas
            End Class
        End Class
        Private NotInheritable Class Producto
            Public Class Consultas
                Inherits Database.Módulos.Sat.Producto.Consultas
            End Class
        End Class
        Private NotInheritable Class Unidad
            Public Class Consultas
                Inherits Database.Módulos.Sat.Unidad.Consultas
            End Class
        End Class
        Private NotInheritable Class Clasificación
            Public Class Consultas
                Inherits Database.Módulos.Inventarios.Clasificaciones.Consultas
            End Class
        End Class
        Private NotInheritable Class Cliente
            Public Class Consultas
                Inherits Database.Módulos.Ventas.Clientes.Consultas
            End Class
        End Class

    End Class
End Namespace
