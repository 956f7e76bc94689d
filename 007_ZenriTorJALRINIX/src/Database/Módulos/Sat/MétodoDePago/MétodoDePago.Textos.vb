Namespace Database.Módulos.Sat.MétodoDePago

    ''' <summary>Textos de estado de Colección y Registro; Actualmente es el sufijo de los parámetros con los valores originales.</summary>
    Friend NotInheritable Class DatabaseStatusEnum
        Public Const Fill As String = Database.Estatus.Consulta
        Public Const FillError As String = Database.Estatus.Error
        Public Const Add As String = Database.Estatus.Insert
        Public Const Update As String = Database.Estatus.Update
        Public Const Delete As String = Database.Estatus.Delete
        Public Const Actualmente As String = Database.SufijoOriginal
    End Class

    ''' <summary>Nombres de los parámetros de satmetpag.</summary>
    Friend NotInheritable Class MySqlParameters
        Public Const Código As String = "@smpa_cod"
        Public Const Nombre As String = "@smpa_nom"
    End Class

    ''' <summary>Columnas y piezas de las sentencias de satmetpag.</summary>
    Friend NotInheritable Class Text
        Friend NotInheritable Class Estructura
            Public Const Código As String = "smpa_cod"
            Public Const Nombre As String = "smpa_nom"
            Public Const [Select] As String = "SELECT "
            Public Const From As String = " FROM satmetpag"
            Public Const Insert As String = "INSERT INTO satmetpag (smpa_cod,smpa_nom) VALUES (@smpa_cod,@smpa_nom)"
            Public Const Delete As String = "DELETE FROM satmetpag WHERE smpa_cod=@smpa_cod"
            Public Const Update As String = "UPDATE satmetpag SET "
            ''' <summary>Cada asignación termina en la coma que GetSentenciaUpdate quita de la última.</summary>
            Public Const UpdateCódigo As String = "smpa_cod=@smpa_cod,"
            Public Const UpdateNombre As String = "smpa_nom=@smpa_nom,"
            Public Const UpdateWhere As String = " WHERE smpa_cod=@smpa_cod" & DatabaseStatusEnum.Actualmente
        End Class
    End Class

End Namespace
