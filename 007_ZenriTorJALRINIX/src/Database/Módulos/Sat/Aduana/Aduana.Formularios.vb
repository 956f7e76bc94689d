Namespace Database.Módulos.Sat.Aduana

    ''' <summary>Nombres con que el formulario Formularios/SAT/Aduanas lee la colección.</summary>
    Partial Public Class Colección

        ''' <summary>Carga las aduanas que cumplen los parámetros (todas sin ellos).</summary>
        Public Function Cargar(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function

        ''' <summary>Aduanas cargadas.</summary>
        Public ReadOnly Property NumeroRegistros As Integer
            Get
                Return Count
            End Get
        End Property

    End Class

End Namespace
