Namespace Database.Módulos.Bancos.Acreedores

''' <summary>
''' Nombres con que la pantalla de acreedores (Formularios/Bancos/Acreedores) llama a la lista.
''' </summary>
Partial Public Class Colección

    ''' <summary>Carga los registros que cumplen los parámetros (FillRecords).</summary>
    Public Function Obtener(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
        Return FillRecords(Parámetros)
    End Function

    ''' <summary>Número de registros cargados.</summary>
    Public ReadOnly Property Length As Integer
        Get
            Return Count
        End Get
    End Property

End Class
End Namespace
