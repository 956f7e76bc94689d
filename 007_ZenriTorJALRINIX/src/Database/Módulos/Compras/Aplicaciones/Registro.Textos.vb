Namespace Database.Módulos.Compras.Aplicaciones

    ''' <summary>
    ''' Columnas, parámetros y piezas de SQL de comapl que nombra Registro. Los nombres no dicen su
    ''' texto: llevan el valor que su uso fija (columna que lee FillRecordFromDataReader, parámetro de
    ''' AddParámetros, "SELECT ", " FROM comapl", "=@", ","); los que su uso no fija (o que usos
    ''' distintos fijarían con valores distintos) devuelven su propio nombre.
    ''' </summary>
    Partial Public Class Registro
        ' Columnas que lee FillRecordFromDataReader.
        Friend Const CASC1 As String = "capl_suc"
        Friend Const CASP1 As String = "capl_tip"
        Friend Const CASS2 As String = "capl_fol"
        Friend Const CARP0 As String = "capl_ref_tip"
        Friend Const CARS1 As String = "capl_ref_fol"
        Friend Const CARSP As String = "capl_ref_pro"
        Friend Const CANN1 As String = "capl_imp"
        ' Parámetros de AddParámetros (MySql.Data los encuentra también sin "@"); las piezas del UPDATE
        ' los usan como columna y, tras CAI ("=@"), como parámetro.
        Private Const CAS As String = "capl_suc"
        Private Const CAP As String = "capl_tip"
        Private Const CAF As String = "capl_fol"
        Private Const CAR As String = "capl_ref_tip"
        Private Const CARF As String = "capl_ref_fol"
        Private Const CARV As String = "capl_ref_pro"
        Private Const CAN As String = "capl_imp"
        Private Const CAI As String = "=@"
        Private Const CaComa As String = ","
        Private Const CIG As String = "="
        Private Const CaY As String = " AND "
        ' Sentencias.
        Private Const SSELECT As String = "SELECT "
        Private Const CAR3 As String = " FROM comapl"
        Private Const SINSERT As String = "INSERT INTO comapl "
        Private Const SUPDATE As String = "UPDATE comapl SET "
        Private Const SDELETE As String = "DELETE FROM comapl WHERE "
        ' Piezas cuyo uso no fija un texto.
        Private Const CAR15 As String = "CAR15"
        Private Const CAR16 As String = "CAR16"
        Private Const CASS3 As String = "CASS3"
        Private Const CASP2 As String = "CASP2"
        Private Const CASP3 As String = "CASP3"
        Private Const CASP4 As String = "CASP4"
        Private Const CASS4 As String = "CASS4"
        Private Const CARP3 As String = "CARP3"
        Private Const CARS3 As String = "CARS3"
        Private Const CARS4 As String = "CARS4"
        Private Const CANS3 As String = "CANS3"
        Private Const CARC1 As String = "CARC1"
        Private Const CARC2 As String = "CARC2"
        Private Const CARC3 As String = "CARC3"
        Private Const CAO As String = "CAO"
        ' Títulos de la búsqueda.
        Private Const APLTC1 As String = "APLTC1"
        Private Const APLTP1 As String = "APLTP1"
        Private Const APLTS2 As String = "APLTS2"
        Private Const APLTP0 As String = "APLTP0"
        Private Const APLTS1 As String = "APLTS1"
        Private Const APLTSP As String = "APLTSP"
        Private Const APLTN1 As String = "APLTN1"
        Private Const FormatoNuméricoTotales As String = "#,##0.00"
        Private Const FormatoNuméricoComercial As String = "#,##0.00"
        ''' <summary>Lista de campos que leen FillRecord y la colección: las columnas de comapl.</summary>
        Friend Const CamposSelect As String = ListaCampos
        Friend Const CamposSelectForFindRecord As String = ListaCamposForFindRecord

        ''' <summary>Sufijos de los parámetros del registro original.</summary>
        Private NotInheritable Class Sufijo
            Public Const Original As String = JALRINIX.Database.ValoresDatabase.SufijoOriginal
        End Class
    End Class

    Partial Public Class Colección
        Private Const CamposSelect As String = Registro.CamposSelect
        Private Const CamposSelectForFindRecord As String = Registro.CamposSelectForFindRecord
    End Class

End Namespace
