Namespace Database.Módulos.Inventarios.Documentos

    Partial Public Class Colección
        ''' <summary>
        ''' Piezas de condición que FillRecords arma como Database.Registro.X (columna IGUAL_QUE valor SEPARADOR ...);
        ''' anidadas aquí para no tapar otros Registro del programa.
        ''' </summary>
        Private NotInheritable Class Database
            Public NotInheritable Class Registro
                Public Const IGUAL_QUE As String = " = "
                Public Const SEPARADOR As String = " AND "
            End Class
        End Class
    End Class

End Namespace
