Namespace Controles
Partial Public Class SearchTextBoxX

    ''' <summary>
    ''' Nombre con que los formularios de JALRINIX llaman a MostrarResultados: ofrece los datos
    ''' hallados (tabla o lista de registros) para elegir el registro del control.
    ''' </summary>
    Public Sub BuscarRegistro(Datos As DataTable, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

    Public Sub BuscarRegistro(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

End Class
End Namespace
