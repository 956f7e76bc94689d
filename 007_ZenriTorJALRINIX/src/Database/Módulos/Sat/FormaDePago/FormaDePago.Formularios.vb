Namespace Database.Módulos.Sat.FormaDePago

    ''' <summary>Nombres con que el formulario Formularios/SAT/FormasDePago lee la colección (late-bound).</summary>
    Partial Public Class Colección

        ''' <summary>Carga las formas de pago que cumplen los parámetros (todas sin ellos).</summary>
        Public Function Load(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function

        ''' <summary>Lo mismo, con el nombre que usa Formularios/Especiales/InformaciónTimbradoPago.</summary>
        Public Function GetData(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function

        ''' <summary>Formas de pago cargadas.</summary>
        Public ReadOnly Property Recuento As Integer
            Get
                Return Count
            End Get
        End Property

    End Class

End Namespace
