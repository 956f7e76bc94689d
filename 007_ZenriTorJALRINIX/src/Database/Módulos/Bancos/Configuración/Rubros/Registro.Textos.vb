Namespace Database.Módulos.Bancos.Configuración.Rubros

Partial Public Class Registro

    ' Columnas y parámetros de bancfgrub (Estructura.TableName, ListaCampos); los parámetros se
    ' llaman como las columnas.
    Private Const CampoCódigo As String = "bcr_cod"
    Private Const CampoNombre As String = "bcr_nom"
    Private Const ParámetroCódigo As String = "@bcr_cod"
    Private Const ParámetroNombre As String = "@bcr_nom"
    Private Const ParámetrosWhere As String = Core.Database.Constantes.SufijoParámetrosWhere
    Private Const OrderByCódigoDesc As String = "bcr_cod DESC"

    ' GetSentenciaSelect arma NombreTabla, [Alias], la lista de campos y CamposListaCampos, en ese
    ' orden: "SELECT  campos FROM bancfgrub".
    Private Const NombreTabla As String = "SELECT"
    Private Const [Alias] As String = ""
    Private Const CamposListaCampos As String = "FROM " & Estructura.TableName
    Private Const CamposReporte As String = "SELECT " & Estructura.ListaCamposForReports & " FROM " & Estructura.TableName

    Private Const SentenciaInsert As String = "INSERT INTO bancfgrub (bcr_cod,bcr_nom) VALUES (@bcr_cod,@bcr_nom)"
    Private Const SentenciaDelete As String = "DELETE FROM bancfgrub WHERE bcr_cod=@bcr_cod"
    ' Cada pieza del SET termina en la coma que GetSentenciaUpdate quita de la última.
    Private Const SentenciaUpdate As String = "UPDATE bancfgrub SET "
    Private Const SentenciaUpdateCódigo As String = "bcr_cod=@bcr_cod,"
    Private Const SentenciaUpdateNombre As String = "bcr_nom=@bcr_nom,"
    Private Const SentenciaUpdateWhere As String = " WHERE bcr_cod=@bcr_codWhere"

    ''' <summary>Títulos de las columnas de búsqueda.</summary>
    Private NotInheritable Class Columnas
        Public Const txtCódigo As String = "Código"
        Public Const txtNombre As String = "Nombre"
    End Class

End Class

End Namespace
