' Defines the integer codes that the catalog modules use to select report and query kinds and
' template kinds, and to set rules for editing costs and prices, blocking article movements,
' recalculating prices and validating input. Most enums number their members implicitly from 0, so
' a member's value depends on its position. The report-kind enums also reserve 99 for
' Personalizable, which keeps it apart from the sequential kinds. Some enums give two names to one
' value, so converting such a value to text yields only one of the names.
Namespace Módulos

    Public Module Enumeraciones

#Region "Catálogos"

#Region "Proveedores"

        ''' <summary>
        ''' Values 0 to 5 are the fixed report kinds, and Personalizable stays at 99, so new kinds
        ''' can take 6 onward without moving it.
        ''' </summary>
        Enum TipoReportesYConsultasComprasEnum
            Tipos = 0
            Giros = 1
            Proveedores = 2
            Documentos = 3
            Movimientos = 4
            Auxiliar = 5
            Personalizable = 99
        End Enum

#End Region

#Region "Banco"

        Enum TipoReportesYConsultasBancosEnum
            Bancos = 0
            Rubros = 1
            Acreedores = 2
            Cuentas = 3
            Documentos = 4
            Movimientos = 5
            Auxiliar = 6
            Personalizable = 99
        End Enum
        ''' <summary>
        ''' Implicit values are Ninguno 0, SumarAlSaldo 1 and DescontarDelSaldo 2, so reordering the
        ''' members changes the stored numbers.
        ''' </summary>
        Enum TipoMovimientosEnum
            Ninguno
            SumarAlSaldo
            DescontarDelSaldo
        End Enum

        ''' <summary>
        ''' AlGenerarCheque is 1, AlGenerarTransferencia 2 and AlGenerarCFDI 3, while AlGenerarPago
        ''' and AlGenerarCobro reuse 1 and 2. Cotización3 follows AlGenerarTicketPVTA as 102, so
        ''' changing 101 also moves it.
        ''' </summary>
        Enum TipoPlantillasEnum
            AlGenerarCheque = 1
            AlGenerarTransferencia
            AlGenerarCFDI
            AlGenerarPago = AlGenerarCheque ' Impresión (007): Templates trata los documentos de bancos 1 y 2 con las plantillas 1 y 2
            AlGenerarCobro = AlGenerarTransferencia
            AlGenerarTicketPVTA = 101
            Cotización3 ' Comunes/Plantillas (Generales): tipo con que nace un registro nuevo
            Template = 0 ' WhatsApp/Mensajes edita con él un mensaje (sin plantilla: las variables del código 0)
        End Enum

        ''' <summary>
        ''' These members are 0 and 1, not the 1 and 3 held by the same names in TipoPlantillasEnum,
        ''' so a value cannot be cast between the two enums.
        ''' </summary>
        Enum TipoCondiciónAvisoEnum
            AlGenerarPago
            AlGenerarCFDI
        End Enum

#End Region

#Region "Inventarios"

        ''' <summary>
        ''' Implicit numbering runs from Productos 0 to Paquetes 11, and inserting a member shifts
        ''' every later value.
        ''' </summary>
        Enum TipoReportesYConsultasInventariosEnum
            Productos = 0
            Unidades
            Clasificaciones
            Artículos
            Lista_De_Precios
            Movimientos
            Auxiliar
            Nombres_De_Lista_De_Precios
            Documentos
            Números_De_Serie
            Etiquetas
            Paquetes
            Personalizable = 99
        End Enum

        Enum ModificarCostoEnum
            Permitir = 0
            Inferior_Al_Actual
            Bloquear
        End Enum

        Enum ModificarPrecioEnum
            Permitir = 0
            Superior_Al_Costo
            Superior_Al_Actual
            Bloquear
        End Enum

        Enum TipoArtículosBloqueoMovimientosEnum
            No_Bloquear
            Compras_y_Entradas
            Ventas_y_Salidas
            Todos
        End Enum

        ''' <summary>
        ''' Ninguno and No_Recalcular are both 0, so either name tests the same case.
        ''' </summary>
        Enum RecalcularPreciosEnum
            No_Recalcular = 0
            Si_Costo_Cambia
            Si_Costo_Es_Superior
            Ninguno = No_Recalcular ' Movimientos de inventario (007)
        End Enum

        Enum TipoMargenEnum
            Porcentaje
            Importe
        End Enum

        Enum TipoValidaciónEnum
            Permitir = 0
            Avisar = 1
            Bloquear = 2
        End Enum

#End Region

#Region "Ventas"

        Enum TipoReportesYConsultasVentasEnum
            Formas_De_Pago = 0
            Métodos_De_Pago
            Tipos
            Giros
            Clientes
            Documentos
            Movimientos
            Auxiliar
            Recepción_De_Pago
            Vendedores
            Personalizable = 99
        End Enum

#End Region

#Region "Puntos de Venta"

        Enum TipoReportesYConsultasPuntoDeVentaEnum
            Documentos = 0
            Efectivo
            Personalizable = 99
        End Enum

#End Region

#Region "Restaurantes"

        Enum TipoReportesYConsultasRestaurantesEnum
            Personalizable = 99
        End Enum

#End Region

#Region "Cooperativas"

        Enum TipoReportesYConsultasCooperativasEnum
            Documentos = 0
            Personalizable = 99
        End Enum

#End Region

#Region "Dashboards"

        Enum TipoReportesYConsultasDashboardsEnum
            Personalizable = 99
        End Enum

#End Region

#Region "Reportes Gerenciales"

        Enum TipoReportesYConsultasGerencialesEnum
            Análisis = 0
            Inventarios_Auxiliar_De_Artículos = 1
            Personalizable = 99
        End Enum

#End Region

#End Region

    End Module

End Namespace
