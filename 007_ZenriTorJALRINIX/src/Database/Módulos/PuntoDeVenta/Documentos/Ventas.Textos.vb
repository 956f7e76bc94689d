Namespace Database.Módulos.Ventas
    ' Punto de venta formularios: nombres de Ventas que Cancelación lee y ningún archivo tiene.

    Namespace Documentos
        ''' <summary>Los tipos de documento de venta por su código (Documentos.Constantes: 3 remisión, 4 factura, 5 pago, 6 nota de crédito).</summary>
        Public Enum TiposEnum
            Remisión = Constantes.TipoRemisión
            Factura = Constantes.TipoFactura
            Pago = Constantes.TipoPago
            NotaDeCrédito = Constantes.TipoNotaDeCrédito
        End Enum
    End Namespace

    Public NotInheritable Class VariablesGlobalesDB
        ''' <summary>El estatus de un documento de venta como lo guarda vdoc_sta (texto), para compararlo con Registro.Estatus.</summary>
        Public NotInheritable Class EstatusEnum
            Public Shared ReadOnly Property Activo As String
                Get
                    Return Global.ZenriTor.JALRINIX.Módulos.Constantes.EstatusActivo
                End Get
            End Property
            Public Shared ReadOnly Property Cancelado As String
                Get
                    Return Global.ZenriTor.JALRINIX.Módulos.Constantes.EstatusCancelado
                End Get
            End Property
        End Class
    End Class
End Namespace
