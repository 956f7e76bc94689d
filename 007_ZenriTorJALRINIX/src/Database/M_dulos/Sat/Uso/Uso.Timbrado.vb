Namespace Database.Módulos.Sat.Uso

    ''' <summary>Nombre con que Formularios/Especiales/InformaciónTimbradoPuntoDeVenta lee la colección (late-bound).</summary>
    Partial Public Class Colección

        ''' <summary>Carga los usos del CFDI que cumplen los parámetros (todos sin ellos).</summary>
        Public Function Recuperar(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function

    End Class

End Namespace
