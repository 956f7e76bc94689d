Namespace Database.Módulos.Ventas.Configuración.Giros
    Partial Public Class Colección

        ''' <summary>
        ''' Nombre con que el formulario Ventas/Configuración/Giros llena la lista: FillRecords.
        ''' </summary>
        Public Function GetRecords(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function

        ''' <summary>
        ''' Ventas: cuántos registros trae la lista (= Count); el formulario de giros lo lee
        ''' para saber si el código tecleado existe.
        ''' </summary>
        Public ReadOnly Property Registros As Integer
            Get
                Return Count
            End Get
        End Property

    End Class
End Namespace
