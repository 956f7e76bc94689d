' Restaurantes (007): nombres que Controles/RestauranteServidor lee de Restaurantes, Comunes y Ventas
' (valores de sus nombres y usos): llaves del registro de Windows, nodos y atributos del XML del
' ticket temporal (pvtatem) y claves de la petición JSON de la comanda.
Namespace Database.Módulos.Restaurantes
    Public NotInheritable Class VariablesLocales
        Public NotInheritable Class Root
            ' Registro de Windows (bajo DirectorioRegEdit).
            Public Const DefaultPrinter As String = "DefaultPrinter"
            Public Const TableSelected As String = "TableSelected"
            Public Const PreparaciónSeleccionadas As String = "PreparaciónSeleccionadas"
            Public Const Port As String = "Port"
            ' Petición JSON.
            Public Const Mesero As String = "Mesero"
            Public Const Sucursal As String = "Sucursal"
            Public Const Artículos As String = "Artículos"
            ' XML del ticket temporal.
            Public Const Comanda As String = "Comanda"
            Public Const TipoVenta As String = "TipoVenta"
        End Class
    End Class

    Public NotInheritable Class ExceptionMessages
        Public Const ArchivoTenporalEnUso As String = "Archivo temporal en uso"
    End Class
End Namespace

Namespace Database.Módulos.Comunes
    Public NotInheritable Class VariablesLocales
        Public NotInheritable Class Root
            Public Const Cliente As String = "Cliente"
            Public Const Detalle As String = "Detalle"
            Public Const Renglón As String = "Renglón"
            Public Const Cantidad As String = "Cantidad"
            Public Const Unidad As String = "Unidad"
            Public Const Código As String = "Código"
            Public Const Descripción As String = "Descripción"
            Public Const Precio As String = "Precio"
            Public Const Impuesto As String = "Impuesto"
            Public Const PrecioTotal As String = "PrecioTotal"
            Public Const Descuento As String = "Descuento"
            Public Const ImpuestoTotal As String = "ImpuestoTotal"
            Public Const RetenciónISR As String = "RetenciónISR"
            Public Const RetenciónIVA As String = "RetenciónIVA"
            Public Const Total As String = "Total"
        End Class
    End Class

    Public NotInheritable Class General
        ''' <summary>Cliente de la comanda cuando el ticket temporal no trae otro (el cliente de mostrador del seed, PUBLICO EN GENERAL).</summary>
        Public Const ClientePrincipal As String = "PUBLICO"
    End Class
End Namespace

Namespace Database.Módulos.Ventas.Cliente
    Public NotInheritable Class VariablesLocales
        Public NotInheritable Class Root
            Public Const Clave As String = "Clave"
            Public Const Documento As String = "Documento"
        End Class
    End Class
End Namespace

Namespace Database.Módulos.Ventas.Producto
    Public NotInheritable Class VariablesLocales
        Public NotInheritable Class Root
            Public Const Cantidad As String = "Cantidad"
        End Class
    End Class
End Namespace
