Namespace Módulos
    Partial Public Module Constantes
        ''' <summary>
        ''' Empty texts the data classes use as defaults (Cadena.Vacía, Texto.Vacío, Texto.String).
        ''' </summary>
        Public NotInheritable Class Cadena
            Public Const Vacía As String = ""
            Public Const Vacia As String = ""
        End Class
        Public NotInheritable Class Texto
            Public Const Vacío As String = ""
            Public Const [String] As String = ""
        End Class
        ''' <summary>
        ''' Separators of the user and group parameter text: ";SUCURSALESACCESO=NP_ALL;SUCURSALINICIO=01;"
        ''' (sql/02-datos.sql). SeparadorEspeciales splits an action's value from its special part.
        ''' </summary>
        Public NotInheritable Class Caracteres
            Public Const SeparadorAcciones As String = ";"
            Public Const SeparadorNombreParams As String = "="
            Public Const SeparadorEspeciales As String = ":"
        End Class
        ''' <summary>
        ''' SQL of the company record (table genemp, one row). The _gemp_* names are the parameters
        ''' (column name after "@"); the SET of UPDATE names each changed column, "=", its parameter.
        ''' FillRecordFromDataReader reads the columns by those same names (so SelectWhere gives them as
        ''' aliases) and RégimenFiscal's srfi_cod/srfi_nom (so FromSingle joins satregfis).
        ''' </summary>
        Public NotInheritable Class Empresa
            Public Const SelectSingle As String = "SELECT "
            Public Const FromSingle As String = " FROM genemp LEFT JOIN satregfis ON srfi_cod=gemp_reg_fis"
            Public Const SelectWhere As String = "gemp_nom_fis AS `@gemp_nom_fis`,gemp_nom_com AS `@gemp_nom_com`,gemp_cal AS `@gemp_cal`,gemp_num_ext AS `@gemp_num_ext`,gemp_num_int AS `@gemp_num_int`,gemp_col AS `@gemp_col`,gemp_cp AS `@gemp_cp`,gemp_ciu AS `@gemp_ciu`,gemp_mun AS `@gemp_mun`,gemp_est AS `@gemp_est`,gemp_pai AS `@gemp_pai`,gemp_tel1 AS `@gemp_tel1`,gemp_tel2 AS `@gemp_tel2`,gemp_rfc AS `@gemp_rfc`,gemp_web AS `@gemp_web`,gemp_reg_fis AS `@gemp_reg_fis`,srfi_cod,srfi_nom"
            Public Const SelectForReports As String = "SELECT gemp_nom_fis AS Empresa_NombreFiscal,gemp_nom_com AS Empresa_NombreComercial,gemp_rfc AS Empresa_RFC,gemp_reg_fis AS Empresa_RégimenFiscal FROM genemp"
            Public Const UpdateSet As String = "UPDATE genemp SET "
            Public Const UpdateWhere As String = " WHERE gemp_rfc=@gemp_rfc_Original"
            Public Const Igual As String = "="
            Public Const _punto_coma As String = ","
            Public Const _Original As String = "_Original"
            Public Const Vacío As String = ""
            Public Const _gemp_nom_fis As String = "@gemp_nom_fis"
            Public Const _gemp_nom_com As String = "@gemp_nom_com"
            Public Const _gemp_cal As String = "@gemp_cal"
            Public Const _gemp_num_ext As String = "@gemp_num_ext"
            Public Const _gemp_num_int As String = "@gemp_num_int"
            Public Const _gemp_col As String = "@gemp_col"
            Public Const _gemp_cp As String = "@gemp_cp"
            Public Const _gemp_ciu As String = "@gemp_ciu"
            Public Const _gemp_mun As String = "@gemp_mun"
            Public Const _gemp_est As String = "@gemp_est"
            Public Const _gemp_pai As String = "@gemp_pai"
            Public Const _gemp_tel1 As String = "@gemp_tel1"
            Public Const _gemp_tel2 As String = "@gemp_tel2"
            Public Const _gemp_rfc As String = "@gemp_rfc"
            Public Const _gemp_web As String = "@gemp_web"
            Public Const _gemp_reg_fis As String = "@gemp_reg_fis"
        End Class
    End Module
End Namespace
