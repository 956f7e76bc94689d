Namespace Database.Módulos.Sat.MétodoDePago

    ''' <summary>Nombre con que el formulario Formularios/SAT/MétodosDePago (ClaveProdServ.vb) carga la colección (por enlace tardío).</summary>
    Partial Public Class Colección

        ''' <summary>Carga los métodos de pago que cumplen los parámetros (todos sin ellos).</summary>
        Public Function LoadRecords(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function

    End Class

End Namespace
