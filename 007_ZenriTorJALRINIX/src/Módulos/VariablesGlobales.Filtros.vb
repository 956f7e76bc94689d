Namespace Módulos
    Partial Public Module VariablesGlobales
        ' Filtros (007): el filtro de análisis arma la lista de claves de sucursal como valores SQL:
        ' N clave N, y cada clave siguiente V clave N, con N = "'" y V = ",'" da 'a','b','c'.
        Public Const PlaceHolderNumerosDuros As String = "'"
        Public Const PlaceHolderValoresDuros As String = ",'"
    End Module
End Namespace
