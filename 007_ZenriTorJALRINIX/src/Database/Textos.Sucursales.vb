Namespace Database
    ''' <summary>
    ''' Nombres que Formularios/Generales/Sucursales.OperaciónTerminada.vb lee como Database.X:
    ''' los textos de la barra de estado y el esquema de lo que devuelve la búsqueda de sucursales
    ''' (Sucursales.Colección: el resultado "Resultado" es cuántas halló; cada renglón se lee por el
    ''' nombre de su propiedad).
    ''' </summary>
    Public Module SucursalesFormulario
        Public Const SQL_Notificación As String = "Listo"
        Public Const SQL_Exito As String = "Operación realizada."
        Public NotInheritable Class Schema
            Public Const OutParamResultado As String = "Resultado"
            Public NotInheritable Class Registro
                Public Const Código As String = "Código"
                Public Const Nombre As String = "Nombre"
            End Class
        End Class
    End Module
End Namespace
