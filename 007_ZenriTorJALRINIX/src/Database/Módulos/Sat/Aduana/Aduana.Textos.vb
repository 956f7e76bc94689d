Namespace Database.Módulos.Sat.Aduana

    ''' <summary>Textos de estado, listas y valores vacíos de Colección y Registro de satadu.</summary>
    Friend NotInheritable Class Etiquetas
        Public Const Vacío As String = ""
        Public Const LeyendoDatos As String = Database.Estatus.Consulta
        Public Const Guardando As String = Database.Estatus.Update
        Public Const Agregando As String = Database.Estatus.Insert
        Public Const Borrando As String = Database.Estatus.Borrando
        Public Const ConError As String = Database.Estatus.Error
        Public Const ListaCampos As String = Estructura.ListaCampos
        Public Const ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord
        Public Const Código As String = "Código"
        Public Const Nombre As String = "Nombre"
        Public Const PrefijoParámetro As String = "@"
        ''' <summary>Sufijo de los parámetros con los valores originales (condición del UPDATE).</summary>
        Public Const EliminaInicializador As String = Database.SufijoOriginal
    End Class

    ''' <summary>Columnas de satadu.</summary>
    Friend NotInheritable Class Columnas
        Public Const satadu_cod As String = "sadu_cod"
        Public Const satadu_nom As String = "sadu_nom"
    End Class

    ''' <summary>Piezas de las sentencias de satadu.</summary>
    Friend NotInheritable Class SentSql
        Public Const Inicio As String = "SELECT "
        Public Const Fin As String = " FROM satadu"
        Public Const Select_satadu As String = "SELECT " & Estructura.ListaCamposForReports & " FROM satadu"
        Public Const Insert_satadu As String = "INSERT INTO satadu (sadu_cod,sadu_nom) VALUES (@sadu_cod,@sadu_nom)"
        Public Const Delete_satadu As String = "DELETE FROM satadu WHERE sadu_cod=@sadu_cod"
        Public Const Update_satadu As String = "UPDATE satadu SET "
        ''' <summary>Cada asignación termina en la coma que GetSentenciaUpdate quita de la última.</summary>
        Public Const Update_satadu_Campo_1 As String = "sadu_cod=@sadu_cod,"
        Public Const Update_satadu_Campo_2 As String = "sadu_nom=@sadu_nom,"
        Public Const Update_satadu_Condición As String = " WHERE sadu_cod=@sadu_cod" & Etiquetas.EliminaInicializador
    End Class

End Namespace
