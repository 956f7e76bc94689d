Imports Xunit
Imports DocumentFormat.OpenXml.Packaging
Imports DocumentFormat.OpenXml.Spreadsheet
Imports ZenriTor.JALRINIX.Módulos

''' <summary>
''' Herramientas/Interfaz: cada entrada TOOLINT* abre el asistente (modal) desde su clave de menú; "Siguiente" pasa
''' de la introducción al paso de exportar, el segundo corre CargandoInformación (la consulta del catálogo al libro de la
''' carpeta de interfaces, Application.StartupPath\Interfaces, que el arranque crea junto al programa) y el tercero
''' GrabandoInformación (lee el libro editado, aquí uno hecho por la prueba con la hoja y las columnas que lee, y graba sus
''' renglones: actualiza el que existe e inserta el nuevo). El libro se lee con el sustituto de OLE DB (stubs/AceOleDb).
''' </summary>
Public Class InterfazTests

    Public Sub New()
        VariablesGlobales.EstructuraGlobal.MySqlConexión = New ZenriTor.Core.Database.MySqlConexión(Cadena)
        Ejecutar("DELETE FROM invlispre WHERE ilpr_art LIKE 'T18I%'")
        Ejecutar("DELETE FROM invkit WHERE ikit_art LIKE 'T18I%'")
        Ejecutar("DELETE d, r FROM invdoc d JOIN invren r ON r.iren_suc = d.idoc_suc AND r.iren_tip = d.idoc_tip AND r.iren_fol = d.idoc_fol WHERE r.iren_art LIKE 'T18I%'")
        Ejecutar("DELETE FROM invexi WHERE iexi_art LIKE 'T18I%'")
        Ejecutar("DELETE FROM invart WHERE iart_cod LIKE 'T18I%'")
        Ejecutar("DELETE FROM invclf WHERE iclf_cod LIKE 'T18I%'")
        Ejecutar("DELETE FROM vencli WHERE vcli_cod LIKE 'T18I%'")
        Ejecutar("DELETE FROM compro WHERE cpro_cod LIKE 'T18I%'")
        ReportesTests.EstadoDelArranque()
        IO.Directory.CreateDirectory(IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces))
    End Sub

    ''' <summary>
    ''' Exportar: el libro trae el renglón de la prueba y las columnas que la importación lee. Importar: el libro hecho por la
    ''' prueba (un renglón del código existente y uno nuevo) deja ambos en la base como los dice, en mayúsculas.
    ''' </summary>
    <Theory>
    <InlineData("TOOLINTINVCLF", "Clasificaciones.xlsx", "INSERT INTO invclf (iclf_cod, iclf_nom) VALUES ('T18IC', 'CLASIFICACION T18')", "T18IC",
        "clasificacion,nombre,nivel,filtrado", "T18IC,herramientas,3,true/T18ID,tornillos,1,false",
        "SELECT GROUP_CONCAT(CONCAT_WS('|', iclf_cod, iclf_nom, iclf_niv, iclf_fil) ORDER BY iclf_cod SEPARATOR '/') FROM invclf WHERE iclf_cod LIKE 'T18I%'",
        "T18IC|HERRAMIENTAS|3|1/T18ID|TORNILLOS|1|0")>
    <InlineData("TOOLINTINVART", "Articulos.xlsx", "INSERT INTO invart (iart_cod, iart_nom, iart_uni_ven) VALUES ('T18IA', 'ARTICULO T18', 'PZA')", "T18IA",
        "codigo,nombre,unidad,cantidadminima,kit", "T18IA,martillo,pza,5,false/T18IB,clavo,kg,2,true",
        "SELECT GROUP_CONCAT(CONCAT_WS('|', iart_cod, iart_nom, iart_uni_ven, ROUND(iart_can_min), iart_es_kit, ROUND(iart_fac_ven)) ORDER BY iart_cod SEPARATOR '/') FROM invart WHERE iart_cod LIKE 'T18I%'",
        "T18IA|MARTILLO|PZA|5|0|2/T18IB|CLAVO|KG|2|1|2")>
    <InlineData("TOOLINTINVPRE", "Precios.xlsx", "INSERT INTO invlispre (ilpr_cod, ilpr_art, ilpr_pre) VALUES (3, 'T18IP', 12.5)", "T18IP",
        "nivel,articulo,precio", "3,T18IP,15.75/4,T18IP,20",
        "SELECT GROUP_CONCAT(CONCAT_WS('|', ilpr_cod, ROUND(ilpr_pre, 2)) ORDER BY ilpr_cod SEPARATOR '/') FROM invlispre WHERE ilpr_art = 'T18IP'",
        "3|15.75/4|20.00")>
    <InlineData("TOOLINTINVKIT", "Kits.xlsx", "INSERT INTO invart (iart_cod, iart_nom) VALUES ('T18IJ', 'COMPONENTE T18'); INSERT INTO invkit (ikit_art, ikit_ren, ikit_can, ikit_com) VALUES ('T18IK', 1, 2, 'T18IJ')", "T18IJ",
        "articulo,cantidad,factordeconversion,unidad", "T18IJ,5,12,caja",
        "SELECT CONCAT_WS('|', ikit_art, ROUND(ikit_can), ROUND(iart_fac_con), iart_uni_ven) FROM invkit JOIN invart ON iart_cod = ikit_com WHERE ikit_art = 'T18IK'",
        "T18IK|5|12|CAJA")>
    <InlineData("TOOLINTINVNIV", "Niveles.xlsx", "INSERT INTO invexi (iexi_suc, iexi_art, iexi_min, iexi_max) VALUES ('01', 'T18IN', 1, 10)", "T18IN",
        "componente,articulo,minimo,maximo,orden", "01,T18IN,2,20,1/02,T18IN,3,30,1",
        "SELECT GROUP_CONCAT(CONCAT_WS('|', iexi_suc, ROUND(iexi_min), ROUND(iexi_max)) ORDER BY iexi_suc SEPARATOR '/') FROM invexi WHERE iexi_art = 'T18IN'",
        "01|2|20/02|3|30")>
    <InlineData("TOOLINTVENCLI", "Clientes.xlsx", "INSERT INTO vencli (vcli_cod, vcli_nom_com, vcli_cp) VALUES ('T18IV', 'CLIENTE T18', '83000')", "T18IV",
        "cliente,nombre,codigopostal,plazo,precio", "T18IV,cliente uno,83100,30,2/T18IW,cliente dos,83200,15,1",
        "SELECT GROUP_CONCAT(CONCAT_WS('|', vcli_cod, vcli_nom_com, vcli_cp, vcli_dia_cre, vcli_lis_pre) ORDER BY vcli_cod SEPARATOR '/') FROM vencli WHERE vcli_cod LIKE 'T18I%'",
        "T18IV|CLIENTE UNO|83100|30|2/T18IW|CLIENTE DOS|83200|15|1")>
    <InlineData("TOOLINTCOMPRO", "Proveedores.xlsx", "INSERT INTO compro (cpro_cod, cpro_nom_fis) VALUES ('T18IR', 'PROVEEDOR T18')", "T18IR",
        "proveedor,nombre,razonsocial,plazo", "T18IR,prov uno,proveedor uno sa,45/T18IS,prov dos,proveedor dos sa,10",
        "SELECT GROUP_CONCAT(CONCAT_WS('|', cpro_cod, cpro_nom_com, cpro_nom_fis, cpro_dia_cre) ORDER BY cpro_cod SEPARATOR '/') FROM compro WHERE cpro_cod LIKE 'T18I%'",
        "T18IR|PROV UNO|PROVEEDOR UNO SA|45/T18IS|PROV DOS|PROVEEDOR DOS SA|10")>
    Public Sub CadaInterfazExportaSuCatálogoEImportaElLibroEditado(Clave As String, Libro As String, Alta As String, Código As String,
                                                                   Encabezados As String, Renglones As String, Consulta As String, Resultado As String)
        Ejecutar(Alta)
        Dim Exportada As List(Of List(Of String)) = Nothing
        Dim Avisos = Importar(Clave, Libro, Encabezados, Renglones, Exportada)
        Assert.Empty(Avisos)
        Assert.True(Encabezados.Split(","c).All(Function(C) Exportada(0).Contains(C)))
        Assert.Contains(Exportada.Skip(1), Function(R) R.Contains(Código))
        Assert.Equal(Resultado, CStr(Valor(Consulta)))
    End Sub

    ''' <summary>
    ''' Movimientos: los tres libros (documentos, renglones, series) que exporta se leen de vuelta como un documento nuevo del
    ''' tipo y concepto del primer renglón, con sus renglones (importe unitario entre el factor). Sin series: grabar una serie
    ''' de entrada falla en Documentos.Registro.
    ''' </summary>
    <Fact>
    Public Sub LosMovimientosSeExportanEnTresLibrosYSeImportanComoUnDocumento()
        Ejecutar("INSERT INTO invart (iart_cod, iart_nom, iart_uni_ven, iart_con_exi) VALUES ('T18IM', 'ARTICULO MOVIMIENTO', 'PZA', 1)")
        Dim Exportada As List(Of List(Of String)) = Nothing
        Dim Avisos = Importar("TOOLINTINVMOV", {"Movimientos_Documentos.xlsx", "Movimientos_Renglones.xlsx", "Movimientos_Series.xlsx"},
                              {"tipodemovimiento,concepto", "cantidad,unidad,factordeconversion,articulo,descripcion,importeunitario", "articulo,serie"},
                              {"3,entrada t18 interfaz", "24,pza,12,T18IM,articulo movimiento,120", ""}, Exportada)
        Assert.True(Avisos.Count = 0, String.Join(" // ", Avisos))
        Assert.Contains("tipodemovimiento", Exportada(0))
        Assert.Equal("3|ENTRADA T18 INTERFAZ|240|1|24|10|240", CStr(Valor("SELECT CONCAT_WS('|', idoc_tip, idoc_con, ROUND(idoc_imp), iren_ren, ROUND(iren_can), ROUND(iren_imp_uni), ROUND(iren_imp_tot)) " &
            "FROM invdoc JOIN invren ON iren_suc = idoc_suc AND iren_tip = idoc_tip AND iren_fol = idoc_fol WHERE iren_art = 'T18IM'")))
    End Sub

    ''' <summary>
    ''' La regla de los renglones: uno sin clave se salta (aun con datos que no se leerían); uno con un dato que no se
    ''' convierte (nivel "dos") detiene la grabación, se informa y deshace su lote (el renglón bueno anterior no queda).
    ''' </summary>
    <Fact>
    Public Sub UnRenglónSinClaveSeSaltaYUnoMalFormadoSeInformaYDeshaceSuLote()
        Dim Exportada As List(Of List(Of String)) = Nothing
        Assert.Empty(Importar("TOOLINTINVCLF", "Clasificaciones.xlsx", "clasificacion,nombre,nivel,filtrado", "T18IE,buena,1,true/,sin clave,x,x", Exportada))
        Assert.Equal("T18IE", CStr(Valor("SELECT GROUP_CONCAT(iclf_cod) FROM invclf WHERE iclf_cod LIKE 'T18I%'")))

        Dim Avisos = Importar("TOOLINTINVCLF", "Clasificaciones.xlsx", "clasificacion,nombre,nivel,filtrado", "T18IG,otra,1,true/T18IH,mala,dos,false", Exportada)
        Assert.Single(Avisos)
        Assert.Equal(0L, CLng(Valor("SELECT COUNT(*) FROM invclf WHERE iclf_cod IN ('T18IG', 'T18IH')")))
    End Sub

    ''' <summary>
    ''' Una grabación que falla (nivel "dos") se informa y deja el asistente en el paso de importar: con el libro corregido,
    ''' "Siguiente" lo graba.
    ''' </summary>
    <Fact>
    Public Sub UnaGrabaciónFallidaDejaElAsistenteAbiertoParaCorregirElLibro()
        Dim Exportada As List(Of List(Of String)) = Nothing
        Dim Avisos = Importar("TOOLINTINVCLF", "Clasificaciones.xlsx", "clasificacion,nombre,nivel,filtrado", "T18IH,mala,dos,false", Exportada, "T18IH,buena,2,false")
        Assert.Single(Avisos)
        Assert.Equal("T18IH|BUENA|2", CStr(Valor("SELECT CONCAT_WS('|', iclf_cod, iclf_nom, iclf_niv) FROM invclf WHERE iclf_cod = 'T18IH'")))
    End Sub

    ''' <summary>
    ''' Abre la entrada, exporta (lee lo exportado) y, antes del último "Siguiente", escribe en el mismo libro la hoja "Datos"
    ''' con las columnas y renglones dados (separados por comas y diagonales). Devuelve los avisos que se mostraron.
    ''' </summary>
    Private Shared Function Importar(Clave As String, Libro As String, Encabezados As String, Renglones As String, ByRef Exportada As List(Of List(Of String)),
                                     Optional Corregidos As String = Nothing) As List(Of String)
        Return Importar(Clave, {Libro}, {Encabezados}, {Renglones}, Exportada, If(Corregidos Is Nothing, Nothing, {Corregidos}))
    End Function

    ''' <summary>Lo mismo con varios libros (los movimientos: documentos, renglones y series); lee lo exportado en el primero.</summary>
    Private Shared Function Importar(Clave As String, Libros As String(), Encabezados As String(), Renglones As String(), ByRef Exportada As List(Of List(Of String)),
                                     Optional Corregidos As String() = Nothing) As List(Of String)
        Dim Ruta = IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Libros(0))
        If IO.File.Exists(Ruta) Then IO.File.Delete(Ruta)
        Dim Avisos As New List(Of String), Leída As List(Of List(Of String)) = Nothing
        ReportesTests.ConVentanas(Sub() Aplicaciones.EjecutaAplicación(Clave), Avisos, New Dictionary(Of Type, Action(Of Form)) From {
            {GetType(ZenriTor.JALRINIX.Formularios.Herramientas.Interfaz), Sub(V)
                Dim Asistente = CType(V, ZenriTor.JALRINIX.Formularios.Herramientas.Interfaz)
                Dim Siguiente = CType(Control(V, "ctrButtonPróximo"), DevComponents.DotNetBar.ButtonX)
                Esperar(Function() Siguiente.Enabled)
                Siguiente.PerformClick()
                Siguiente.PerformClick()
                Assert.Equal(3, Asistente.ProgresoActual)
                Leída = LeerHoja(Ruta)
                Dim Escribir = Sub(Datos As String())
                                   For i = 0 To Libros.Length - 1
                                       Dim Tabla As New DataTable
                                       For Each Columna In Encabezados(i).Split(","c)
                                           Tabla.Columns.Add(Columna, GetType(String))
                                       Next
                                       For Each Renglón In Datos(i).Split("/"c).Where(Function(R) R <> "")
                                           Tabla.Rows.Add(Renglón.Split(","c))
                                       Next
                                       Call New ZenriTor.Core.Office.Excel().Exportar(ZenriTor.Core.Office.Excel.TipoExportaciónEnum.DataTable, Tabla, "Datos",
                                                                                    IO.Path.Combine(Application.StartupPath, Constantes.PathInterfaces, Libros(i)), False)
                                   Next
                               End Sub
                Escribir(Renglones)
                Siguiente.PerformClick()
                ' Tras una grabación fallida, el asistente sigue en el paso de importar: el libro corregido se graba.
                If Corregidos IsNot Nothing Then
                    Application.DoEvents()
                    Assert.True(V.Visible AndAlso Asistente.ProgresoActual = 3 AndAlso Siguiente.Enabled, "el asistente se cerró tras la grabación fallida")
                    Escribir(Corregidos)
                    Siguiente.PerformClick()
                End If
            End Sub}})
        Exportada = Leída
        Return Avisos
    End Function

    ''' <summary>Los renglones de la hoja "Datos" (el primero, los nombres de las columnas) como textos.</summary>
    Private Shared Function LeerHoja(Ruta As String) As List(Of List(Of String))
        Using Documento = SpreadsheetDocument.Open(Ruta, False)
            Dim Parte = Documento.WorkbookPart
            Dim Hoja = Parte.Workbook.Descendants(Of Sheet)().Single(Function(S) S.Name.Value = "Datos")
            Dim Datos = CType(Parte.GetPartById(Hoja.Id.Value), WorksheetPart).Worksheet.Descendants(Of Row)()
            Return Datos.Select(Function(R) R.Elements(Of Cell)().Select(Function(C) If(C.CellValue IsNot Nothing, C.CellValue.Text, C.InnerText)).ToList()).ToList()
        End Using
    End Function

End Class
