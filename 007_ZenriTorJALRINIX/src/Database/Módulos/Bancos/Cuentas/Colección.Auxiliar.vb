Namespace Database.Módulos.Bancos.Cuentas
    ''' <summary>Nombres con que Filtros/Bancos/Auxiliar busca la cuenta tecleada (enlace tardío).</summary>
    Partial Public Class Colección
        Public Function GetRegistro(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function
        Public ReadOnly Property Cantidad As Integer
            Get
                Return Count
            End Get
        End Property
    End Class
End Namespace
