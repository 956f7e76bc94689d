Namespace Database.Módulos.Sat.Unidad

    ''' <summary>Nombres con que el formulario Formularios/SAT/Unidades lee la colección (por enlace tardío).</summary>
    Partial Public Class Colección

        ''' <summary>Carga las unidades que cumplen los parámetros (todas sin ellos).</summary>
        Public Function AddKnownType(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function

        ''' <summary>Unidades cargadas.</summary>
        Public ReadOnly Property Cuenta As Integer
            Get
                Return Count
            End Get
        End Property

    End Class

End Namespace
