Namespace Database.Módulos.Sat.Uso

    ''' <summary>Nombres con que el formulario Formularios/SAT/Usos lee la colección (por enlace tardío).</summary>
    Partial Public Class Colección

        ''' <summary>Carga los usos que cumplen los parámetros (todos sin ellos).</summary>
        Public Function DataBind(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function

        ''' <summary>Usos cargados.</summary>
        Public ReadOnly Property RegistrosEncontrados As Integer
            Get
                Return Count
            End Get
        End Property

    End Class

End Namespace
