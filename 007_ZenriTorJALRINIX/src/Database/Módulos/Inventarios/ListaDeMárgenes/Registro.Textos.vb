Namespace Database.Módulos.Inventarios.ListaDeMárgenes

    Partial Public Class Registro
        ' Columnas de invlismar y sus parámetros; los del registro original llevan además
        ' NombreSufijoParámetroWhere, que nombra el WHERE del UPDATE.
        Private Const NommbreCampoListaDePrecios As String = "ilm_lis"
        Private Const NommbreCampoCatálogo As String = "ilm_cat"
        Private Const NommbreCampoCódigoRegistro As String = "ilm_cod"
        Private Const NommbreCampoMargen As String = "ilm_mar"
        Private Const NommbreCampoTipo As String = "ilm_tip"
        Private Const NombreParámetroListaDePrecios As String = "@ilm_lis"
        Private Const NombreParámetroCatálogo As String = "@ilm_cat"
        Private Const NombreParámetroCódigoRegistro As String = "@ilm_cod"
        Private Const NombreParámetroMargen As String = "@ilm_mar"
        Private Const NombreParámetroTipo As String = "@ilm_tip"
        ''' <summary>
        ''' The WHERE clause below spells this suffix out as Where, so its names match the bound
        ''' parameters only while this constant holds that text.
        ''' </summary>
        Private Const NombreSufijoParámetroWhere As String = Core.Database.Constantes.SufijoParámetrosWhere
        Private Const SENTENCIASELECT As String = "SELECT "
        ''' <summary>
        ''' The leading space keeps the table name apart from the last selected field.
        ''' </summary>
        Private Const NombreTablaListaDeMárgenesPorClienteDetalle As String = " FROM invlismar"
        Private Const SENTENCISELECTFIN As String = ""
        Private Const SENTENCISELECTFROM As String = " FROM invlismar"
        ''' <summary>
        ''' All five parameters are unsuffixed, so they are bound with the default empty suffix of
        ''' AddParámetros.
        ''' </summary>
        Private Const SENTENCIAINSERT As String = "INSERT INTO invlismar (ilm_lis,ilm_cat,ilm_cod,ilm_mar,ilm_tip) VALUES (@ilm_lis,@ilm_cat,@ilm_cod,@ilm_mar,@ilm_tip)"
        ''' <summary>
        ''' Rows match on the three key columns only; margin and type play no part in finding the
        ''' row.
        ''' </summary>
        Private Const SENTENCIADETELE As String = "DELETE FROM invlismar WHERE ilm_lis=@ilm_lis AND ilm_cat=@ilm_cat AND ilm_cod=@ilm_cod"
        Private Const SENTENCIAUPDATESET As String = "UPDATE invlismar SET "
        Private Const SENTENCIAUPDATEWHEREREGISTROUNICO As String = " WHERE ilm_lis=@ilm_lisWhere AND ilm_cat=@ilm_catWhere AND ilm_cod=@ilm_codWhere"
    End Class

End Namespace
