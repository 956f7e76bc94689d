Namespace Database.Módulos.Sat.Producto

    ''' <summary>Nombres con que el formulario Formularios/SAT/Productos carga la colección (por enlace tardío).</summary>
    Partial Public Class Colección

        ''' <summary>Carga los productos que cumplen los parámetros (todos sin ellos).</summary>
        Public Function GetRecords(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function

        ''' <summary>Productos cargados.</summary>
        Public ReadOnly Property lngNumRecords As Integer
            Get
                Return Count
            End Get
        End Property

    End Class

End Namespace
