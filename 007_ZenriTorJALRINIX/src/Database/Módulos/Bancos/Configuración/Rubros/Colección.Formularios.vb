Namespace Database.Módulos.Bancos.Configuración.Rubros

  ''' <summary>
  ''' Nombres con que la pantalla de rubros (Formularios/Bancos/Configuración/Rubros) llama a la lista.
  ''' </summary>
  Partial Public Class Colección

    ''' <summary>Carga los registros que cumplen los parámetros (FillRecords).</summary>
    Public Function GetRegistrosPaginados(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
      Return FillRecords(Parámetros)
    End Function

    ''' <summary>Número de registros cargados.</summary>
    Public ReadOnly Property Registros As Integer
      Get
        Return Count
      End Get
    End Property

  End Class

End Namespace
