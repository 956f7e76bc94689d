Namespace Database
    ' Inicio (007): Especiales/SeleccionarEmpresa lee la lista de empresas de Access. El archivo de Access y su tabla son los mismos que lee 008 (Empresas: Id, CadenaConexion cifrada "nombre|cadena").
    ' Columnas de la tabla Empresas del archivo de Access.
    Public NotInheritable Class Empresas
        Public NotInheritable Class Campos
            Public Const Descripcion As String = "CadenaConexion"
        End Class
    End Class
End Namespace
