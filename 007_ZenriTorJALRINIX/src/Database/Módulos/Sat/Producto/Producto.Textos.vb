Namespace Database.Módulos.Sat.Producto

    ''' <summary>
    ''' Títulos, columnas, parámetros, sentencias y textos de estado de satpro, con los nombres de
    ''' catálogo que les dan Registro y Colección (CAT… sentencias, DB… columnas, PF… parámetros,
    ''' EST… estados).
    ''' </summary>
    Friend Module TextosProducto
        Friend Const LIT_VACIO As String = ""
        Friend Const LIT_SELECT As String = "SELECT "
        Friend Const LIT_FROM As String = " FROM "
        Friend Const NOM_TABLA002 As String = "satpro"
        Friend Const PrefijoRegistroOriginal As String = Database.SufijoOriginal
        Friend Const CAT002REG001000 As String = "Código"
        Friend Const CAT002REG001001 As String = "Nombre"
        Friend Const DB002CAM001 As String = "spro_cod"
        Friend Const DB002CAM002 As String = "spro_nom"
        Friend Const PF002PAR001 As String = "@spro_cod"
        Friend Const PF002PAR002 As String = "@spro_nom"
        Friend Const CAT002SRP000002 As String = "SELECT " & Estructura.ListaCamposForReports & " FROM satpro"
        Friend Const CAT002SIS000002 As String = "INSERT INTO satpro (spro_cod,spro_nom) VALUES (@spro_cod,@spro_nom)"
        Friend Const CAT002SDL003002 As String = "DELETE FROM satpro WHERE spro_cod=@spro_cod"
        ' Cada pieza del SET termina en la coma que GetSentenciaUpdate quita de la última.
        Friend Const CAT002SUP002001 As String = "UPDATE satpro SET "
        Friend Const CAT002SUP002002 As String = "spro_cod=@spro_cod,"
        Friend Const CAT002SUP002003 As String = "spro_nom=@spro_nom,"
        Friend Const CAT002SUP002004 As String = " WHERE spro_cod=@spro_cod" & Database.SufijoOriginal
        ' Listas de campos de la colección.
        Friend Const EST002CAM001 As String = Estructura.ListaCampos
        Friend Const EST002CAM002 As String = Estructura.ListaCamposForFindRecord
        Friend Const EST002LRG000 As String = "Leyendo registro..."
        Friend Const EST002AGR000 As String = "Agregando registro..."
        Friend Const EST002ACT000 As String = "Actualizando registro..."
        Friend Const EST002BRR000 As String = "Borrando registro..."
        Friend Const EST002ELG000 As String = "Leyendo registros..."
        Friend Const EST002ELG000Iniciado As String = "Actualizando registros..."
        Friend Const EST002ELG000Borrando As String = "Borrando registros..."
        Friend Const EST002ELG000Error As String = "Error en la base de datos"
    End Module

End Namespace
