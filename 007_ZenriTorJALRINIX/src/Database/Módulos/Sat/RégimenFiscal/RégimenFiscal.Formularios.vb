Namespace Database.Módulos.Sat.RégimenFiscal

    ''' <summary>Nombre con que el formulario Formularios/SAT/RegímenesFiscales carga la colección (por enlace tardío).</summary>
    Partial Public Class Colección

        ''' <summary>Carga los regímenes fiscales que cumplen los parámetros (todos sin ellos).</summary>
        Public Function GetRecords(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function

    End Class

End Namespace
