Namespace Formularios.PuntoDeVenta.Configuración
    ' Punto de venta: los nombres que las piezas de Parámetros leen.
    Partial Public Class Parámetros

        ''' <summary>El texto vacío con que se limpian los campos (NuloPorNegocio, ValorDefault).</summary>
        Private Const NuloPorNegocio As String = ""
        Private Const ValorDefault As String = ""

        ''' <summary>Subclave del registro de Windows del punto de venta (la que Cancelación también lee: "Punto de Venta").</summary>
        Private Const SubDirectorioRegEdit As String = "Punto de Venta"

        ''' <summary>Los valores de esta máquina que .Estados lee y .Proceso graba (en el mismo orden: impresora de tickets, de cortes, nombre de la caja, método de descuento, título y mensaje de la referencia).</summary>
        Private Const NoParámetro_EstaciónClientePuerto As String = "ImpresoraTickets"
        Private Const NoParámetro_EstaciónClienteTipoSerie As String = "ImpresoraCortes"
        Private Const NoParámetro_EstaciónClienteCalibración As String = "NombreCaja"
        Private Const NoParámetro_EstaciónClienteIncluyeNombreMovimientoEntFecha As String = "MétodoDescuento"
        Private Const NoParámetro_EstaciónClientePosIniDescripción As String = "TítuloReferencia"
        Private Const NoParámetro_EstaciónClientePosFinDescripción As String = "MensajeReferencia"
        Private Const KeyNotificaciónApp As String = NoParámetro_EstaciónClientePuerto
        Private Const keyBackGroundNotificación As String = NoParámetro_EstaciónClienteTipoSerie
        Private Const keyNotificaciónAppSize As String = NoParámetro_EstaciónClienteCalibración
        Private Const keyNotificaciónAppDirección As String = NoParámetro_EstaciónClienteIncluyeNombreMovimientoEntFecha
        Private Const keyCreditoCliente As String = NoParámetro_EstaciónClientePosIniDescripción
        Private Const keyÚltimosTraspasos As String = NoParámetro_EstaciónClientePosFinDescripción

        ''' <summary>.Proceso arma la misma ruta que .Estados con Logger.ApplicationNamespace en lugar de SubDirectorioRegEdit.</summary>
        Private NotInheritable Class Logger
            Public Const ApplicationNamespace As String = SubDirectorioRegEdit
        End Class

        ''' <summary>Los textos de las listas de la pantalla.</summary>
        Private NotInheritable Class Lenguaje
            Public NotInheritable Class Propiedad
                Public NotInheritable Class Elemento
                    Public NotInheritable Class Digitador
                        ''' <summary>La primera entrada de las listas (ninguna impresora, ningún método, ningún movimiento); se graba vacía.</summary>
                        Public Const Inexistente As String = "(Ninguno)"
                        ''' <summary>Formato del número de días de cada entrada del movimiento de crédito.</summary>
                        Public Const CerosPunto As String = "00"
                    End Class
                    Public NotInheritable Class Duración
                        Public Const Días_Menor As String = "Días "
                    End Class
                End Class
            End Class
        End Class

        ''' <summary>El atributo de estilo con el color de los símbolos (el que leen los demás formularios).</summary>
        Private NotInheritable Class Tipos
            Public NotInheritable Class DevComponents
                Public NotInheritable Class DotNetBar
                    Public Const Office2007ColorTable As String = "ColorSymbolEstandar"
                End Class
            End Class
        End Class

        ''' <summary>La pregunta al cerrar con cambios sin guardar.</summary>
        Private NotInheritable Class frmPrincipal
            Public Shared ReadOnly Property MsgSave As String
                Get
                    Return Módulos.Constantes.MensajeSalirSinGuardar
                End Get
            End Property
        End Class

        ''' <summary>Datos de la venta, el pago y el movimiento de muestra que se imprimen como prueba.</summary>
        Private Const RFC_Generico As String = "XAXX010101000"
        Private Const PLACEHOLD_Unidad As String = "PZA"
        Private Const PLACEHOLD_Articulo As String = "ARTÍCULO DE MUESTRA"
        Private Const ClaveTipoComprobanteFactura As String = "FAC"
        Private NotInheritable Class Comprobantes
            Public Enum TiposDeComprobante As Short
                FACTURA = Database.Módulos.Ventas.Documentos.Constantes.TipoFactura
            End Enum
        End Class
        Private NotInheritable Class TiposDeEntradaOsalida
            ''' <summary>Un préstamo otorgado sale de la caja.</summary>
            Public Const OtorgamientoDePréstamo As Short = Módulos.Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo
        End Class

        Private Const MensajeEditandoInformación As String = "Editando información..."
        Private Const MensajePruebasError As String = "Error al probar el puerto."
        ''' <summary>El título y el mensaje de la referencia que se graban cuando quedan vacíos.</summary>
        Private Const AvisoReconocimientoHostPorDefault As String = "Referencia"
        Private Const AvisoReconocimientoControlRemotoPorDefault As String = "Capture la referencia"

        ''' <summary>Une la marca del movimiento de crédito con su valor y lo cierra (lo que .Estados lee con DosPuntos/Asignación).</summary>
        Private Const KeySetter As String = ":"
        Private Const KeyGetter As String = ";"

    End Class
End Namespace

Namespace Módulos
    ' Punto de venta (Parámetros).
    Partial Public Module Constantes
        Public ParámetrosEspeciales_DosPuntos As String = ":"
        Public ParámetrosEspeciales_Asignación As String = ";"
        ''' <summary>Une los caracteres escritos con el máximo en la barra de estado (= CaracteresDisponibles).</summary>
        Public SiguienteCadena As String = " de "
    End Module
    Partial Public Module Mensajes
        Public SaveTittle As String = "Guardar"
    End Module
End Namespace
