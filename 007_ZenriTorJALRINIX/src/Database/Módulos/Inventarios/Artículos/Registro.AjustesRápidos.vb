Namespace Database.Módulos.Inventarios.Artículos

    ' Inventarios: nombres con que la pantalla de ajustes rápidos (Formularios/Inventarios/AjustesRápidos)
    ' lee, late-bound, el artículo elegido; cada uno es un dato que el registro ya tiene.
    Partial Public Class Registro

        ''' <summary>Código del artículo.</summary>
        Public ReadOnly Property Articulo As String
            Get
                Return Código
            End Get
        End Property

        ''' <summary>Nombre (descripción) del artículo.</summary>
        Public ReadOnly Property Descripcion As String
            Get
                Return Nombre
            End Get
        End Property

        ''' <summary>Unidad en que entra el artículo al almacén: la de compra.</summary>
        Public ReadOnly Property UnidadDeEntrada As String
            Get
                Return UnidadDeCompra
            End Get
        End Property

        ''' <summary>Unidades por unidad de entrada: el factor de conversión (el ajuste lo graba como tal en su renglón).</summary>
        Public ReadOnly Property Cantidad As Decimal
            Get
                Return FactorDeConversión
            End Get
        End Property

        ''' <summary>Valor de una unidad de entrada: costo por Cantidad (el ajuste toma ValorInventario / Cantidad como costo unitario).</summary>
        Public ReadOnly Property ValorInventario As Decimal
            Get
                Return Costo * FactorDeConversión
            End Get
        End Property

    End Class

End Namespace
