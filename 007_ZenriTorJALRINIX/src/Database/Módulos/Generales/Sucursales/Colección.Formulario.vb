Namespace Database.Módulos.Generales.Sucursales
''' <summary>
''' Nombres con que Formularios/Generales/Sucursales (.Manejadores/.OperaciónTerminada) lee la colección.
''' </summary>
Partial Public Class Colección

    ''' <summary>El nombre del formulario para FillRecords.</summary>
    Public Function GetInstance(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
        Return Me.FillRecords(Parámetros)
    End Function

    ''' <summary>Por nombre: Database.Schema.OutParamResultado ("Resultado") es cuántos registros se hallaron.</summary>
    Default Public Overloads ReadOnly Property Item(Nombre As String) As Object
        Get
            If Nombre = ZenriTor.JALRINIX.Database.Schema.OutParamResultado Then Return Me.Count
            Throw New ArgumentException(Nombre)
        End Get
    End Property

End Class
End Namespace
