Namespace Database.Módulos.Sat.FormaDePago

    ''' <summary>Piezas de las sentencias de satforpag (formas de pago del SAT).</summary>
    Friend Module TextosFormaDePago
        Friend Const CódigoCol As String = "sfpa_cod"
        Friend Const NombreCol As String = "sfpa_nom"
        Friend Const CódigoPrm As String = "@sfpa_cod"
        Friend Const NombrePrm As String = "@sfpa_nom"
        Friend Const InicioSelect As String = "SELECT "
        Friend Const FinSelect As String = " FROM " & Estructura.TableName
        Friend Const FinSelectForReports As String = "SELECT " & Estructura.ListaCamposForReports & " FROM " & Estructura.TableName
        Friend Const SentenciaInsert As String = "INSERT INTO " & Estructura.TableName & " (sfpa_cod,sfpa_nom) VALUES (@sfpa_cod,@sfpa_nom)"
        Friend Const SentenciaDelete As String = "DELETE FROM " & Estructura.TableName & " WHERE sfpa_cod=@sfpa_cod"
        Friend Const InicioUpdate As String = "UPDATE " & Estructura.TableName & " SET "
        ''' <summary>Cada asignación termina en la coma que GetSentenciaUpdate quita de la última.</summary>
        Friend Const ParámetroUpdateCódigo As String = "sfpa_cod=@sfpa_cod,"
        Friend Const ParámetroUpdateNombre As String = "sfpa_nom=@sfpa_nom,"
    End Module

    ''' <summary>Sufijo de los parámetros con los valores originales (condición del UPDATE).</summary>
    Friend NotInheritable Class Plano
        Public Const SufijoLlave As String = Database.SufijoOriginal
    End Class

    ''' <summary>Condición del UPDATE de satforpag: la fila original.</summary>
    Friend NotInheritable Class Texto
        Public Const FinUpdate As String = " WHERE sfpa_cod=@sfpa_cod" & Plano.SufijoLlave
    End Class

End Namespace
