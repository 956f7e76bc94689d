Namespace Database.Módulos.Inventarios.Descuentos

    ' Inventarios (007): textos y piezas de SQL que Registro.vb nombra y no declara, escritos de sus nombres y usos
    ' con las columnas de invdesc (sql/01-esquema.sql).
    Partial Public Class Registro

        ' Cadena vacía: "sin sentencia" para los que la comparan, y el formato/sufijo vacío.
        Private Const tcAplicación As String = ""

        ' Columnas (las lee FillRecordFromDataReader y las muestran las columnas de búsqueda).
        Private Const tcIdscCod As String = "idsc_cod"
        Private Const tcIdscSuc As String = "idsc_suc"
        Private Const tcIdscOrd As String = "idsc_ord"
        Private Const tcIdscClf As String = "idsc_clf"
        Private Const tcIdscArt As String = "idsc_art"
        Private Const tcIdscTip As String = "idsc_tip"
        Private Const tcIdscGir As String = "idsc_gir"
        Private Const tcIdscReg As String = "idsc_reg"
        Private Const tcIdscPor As String = "idsc_por"
        Private Const tcIdscFchIni As String = "idsc_fch_ini"
        Private Const tcIdscFchFin As String = "idsc_fch_fin"

        ' Parámetros (los nombres de columna con @; UpdateRecord añade el sufijo al original).
        Private Const tcpIdscCod As String = "@idsc_cod"
        Private Const tcpIdscSuc As String = "@idsc_suc"
        Private Const tcpIdscOrd As String = "@idsc_ord"
        Private Const tcpIdscClf As String = "@idsc_clf"
        Private Const tcpIdscArt As String = "@idsc_art"
        Private Const tcpIdscTip As String = "@idsc_tip"
        Private Const tcpIdscGir As String = "@idsc_gir"
        Private Const tcpIdscReg As String = "@idsc_reg"
        Private Const tcpIdscPor As String = "@idsc_por"
        Private Const tcpIdscFchIni As String = "@idsc_fch_ini"
        Private Const tcpIdscFchFin As String = "@idsc_fch_fin"
        Private Const tcSufijoCriterio As String = "_Original"

        ' Títulos y formatos de las columnas de búsqueda.
        Private Const tcCódigo As String = "Código"
        Private Const tcSucursal As String = "Sucursal"
        Private Const tcOrden As String = "Orden"
        Private Const tcClasificación As String = "Clasificación"
        Private Const tcArtículo As String = "Artículo"
        Private Const tcTipo As String = "Tipo"
        Private Const tcGiro As String = "Giro"
        Private Const tcRegistrados As String = "Registrados"
        Private Const tcPorcentaje As String = "Porcentaje"
        Private Const tcFechaInicio As String = "Fecha inicio"
        Private Const tcFechaFinal As String = "Fecha final"
        Private Const tcEntero As String = "#,##0"
        Private Const tcMoneda As String = "#,##0.00"
        Private Const tcFechaHoraMySQL As String = "yyyy-MM-dd HH:mm:ss"

        ' SELECT / INSERT / UPDATE / DELETE. tcRegistroDescuentos sigue a la lista de columnas; sin tcSeparadorMayorIzquierdo
        ' sigue a INSERT INTO. El INSERT devuelve la clave nueva (AddRecord la lee con ExecuteScalar).
        Private Const tcSelect As String = "SELECT "
        Private Const tcSelectAll As String = Estructura.ListaCampos
        Private Const tcSeparadorMayorIzquierdo As String = " FROM"
        Private Const tcRegistroDescuentos As String = " FROM invdesc"
        Private Const tcSelectIdscGirReg As String = "SELECT " & Estructura.ListaCamposForReports & " FROM invdesc"
        Private Const tcInsertInto As String = "INSERT INTO"
        Private Const tcSentenciaInsert As String = " (idsc_suc,idsc_ord,idsc_clf,idsc_art,idsc_tip,idsc_gir,idsc_reg,idsc_por,idsc_fch_ini,idsc_fch_fin)" &
            " VALUES (@idsc_suc,@idsc_ord,@idsc_clf,@idsc_art,@idsc_tip,@idsc_gir,@idsc_reg,@idsc_por,@idsc_fch_ini,@idsc_fch_fin); SELECT LAST_INSERT_ID()"
        Private Const tcDeleteRegistroDescuentos As String = "DELETE FROM invdesc WHERE idsc_cod=@idsc_cod"
        Private Const tcUpdateRegistroDescuentos As String = "UPDATE invdesc SET "
        Private Const tcIdscCodSetExpr As String = "idsc_cod=@idsc_cod,"
        Private Const tcIdscSucSetExpr As String = "idsc_suc=@idsc_suc,"
        Private Const tcIdscOrdSetExpr As String = "idsc_ord=@idsc_ord,"
        Private Const tcIdscClfSetExpr As String = "idsc_clf=@idsc_clf,"
        Private Const tcIdscArtSetExpr As String = "idsc_art=@idsc_art,"
        Private Const tcIdscTipSetExpr As String = "idsc_tip=@idsc_tip,"
        Private Const tcIdscGirSetExpr As String = "idsc_gir=@idsc_gir,"
        Private Const tcIdscRegSetExpr As String = "idsc_reg=@idsc_reg,"
        Private Const tcIdscPorSetExpr As String = "idsc_por=@idsc_por,"
        Private Const tcIdscFchIniSetExpr As String = "idsc_fch_ini=@idsc_fch_ini,"
        Private Const tcIdscFchFinSetExpr As String = "idsc_fch_fin=@idsc_fch_fin,"
        Private Const tcSentenciaUpdate As String = " WHERE idsc_cod=@idsc_cod_Original"

        ' Textos de estado.
        Private Const tcLeyendoRegistro As String = "Leyendo descuento..."
        Private Const tcAgregandoRegistro As String = "Agregando descuento..."
        Private Const tcModificandoRegistro As String = "Actualizando descuento..."
        Private Const tcEliminandoRegistro As String = "Eliminando descuento..."
        Private Const tcError As String = "Error en el descuento"

    End Class

End Namespace
