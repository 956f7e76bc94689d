Namespace Controles
Partial Public Class SearchTextBoxX

    ''' <summary>
    ''' Nombre con que el formulario de Clientes de JALRINIX (Clientes.Resultados.vb) llama a MostrarResultados:
    ''' ofrece los registros hallados (tabla o lista) para elegir el del control.
    ''' </summary>
    Public Sub LlenarListaRegistros(Datos As DataTable, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

    Public Sub LlenarListaRegistros(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

    ''' <summary>El mismo trabajo con el nombre que usa Ventas/ClientesResumido.vb.</summary>
    Public Sub BuscandoClave(Datos As IList, NombreColumnas() As String, AnchoColumnas() As Integer)
        MostrarResultados(Datos, NombreColumnas, AnchoColumnas)
    End Sub

End Class
End Namespace
