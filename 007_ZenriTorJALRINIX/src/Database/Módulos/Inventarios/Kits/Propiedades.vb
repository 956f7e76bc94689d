Namespace Database.Módulos.Inventarios.Kits
    ' Reportes (007): la etiqueta de kits (reporte de inventarios tipo 10) recibe del filtro cuál de las
    ' tres listas quiere (componentes, reemplazo, reemplazo por documento) y lee los renglones por el
    ' nombre de su tabla y el prefijo de las columnas de los componentes.
    Partial Public Class Registro
        Public Const DATABASE_TABLA As String = "invkit"
        Public Const KitsComponentes As String = "componentes_"
        Public Const SelectComponentes As String = "SelectComponentes"
        Public Const SelectReemplazo As String = "SelectReemplazo"
        Public Const SelectReemplazoDocumento As String = "SelectReemplazoDocumento"
    End Class
End Namespace
