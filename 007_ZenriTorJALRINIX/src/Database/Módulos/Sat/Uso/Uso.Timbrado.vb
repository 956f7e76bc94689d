Namespace Database.Módulos.Sat.Uso

    ''' <summary>Nombres con que Formularios/Especiales/InformaciónTimbradoPuntoDeVenta y InformaciónTimbradoFactura leen la colección (late-bound).</summary>
    Partial Public Class Colección

        ''' <summary>Carga los usos del CFDI que cumplen los parámetros (todos sin ellos).</summary>
        Public Function Recuperar(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function

        ''' <summary>Carga los registros que cumplen los parámetros (todos sin ellos).</summary>
        Public Function Seleccionar(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function

        ''' <summary>Registros cargados.</summary>
        Public ReadOnly Property Cantidad As Integer
            Get
                Return Count
            End Get
        End Property

    End Class

    ''' <summary>InformaciónTimbradoFactura muestra el nombre como Descripción.</summary>
    Partial Public Class Registro

        Public ReadOnly Property Descripción As String
            Get
                Return Nombre
            End Get
        End Property

    End Class

End Namespace
