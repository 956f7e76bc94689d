Namespace Controles
    ' Ventas Documentos (007): Formularios/Ventas/Documentos lee cada celda de un renglón por el
    ' encabezado de su columna (GetColumnaValue(Nodo, ctrGrid.Columnas.Cantidad) ...).
    Partial Public Class CaptureGrid

        ''' <summary>Encabezados de las columnas de un renglón de documento, en el orden en que se llenan.</summary>
        Public NotInheritable Class NombresDeColumnas
            Public ReadOnly Property Cantidad As String = "Cantidad"
            Public ReadOnly Property Unidad As String = "Unidad"
            Public ReadOnly Property Artículo As String = "Artículo"
            Public ReadOnly Property Descripción As String = "Descripción"
            Public ReadOnly Property SubTotalUnitario As String = "Precio unitario"
            Public ReadOnly Property ImpuestoUnitario As String = "Impuesto unitario"
            Public ReadOnly Property SubTotalTotal As String = "Importe"
            Public ReadOnly Property Descuento As String = "Descuento"
            Public ReadOnly Property ImpuestoTotal As String = "Impuesto"
            Public ReadOnly Property ISRRetenido As String = "ISR retenido"
            Public ReadOnly Property IVARetenido As String = "IVA retenido"
            Public ReadOnly Property Total As String = "Total"
        End Class

        Private ReadOnly NombresColumnas As New NombresDeColumnas
        Public ReadOnly Property Columnas As NombresDeColumnas
            Get
                Return NombresColumnas
            End Get
        End Property

    End Class
End Namespace
