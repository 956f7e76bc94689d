' Runs the articles catalog form's background work, choosing what to do from the Argumentos passed
' to the worker. Loading fills the tax collections, the classification, SAT unit and SAT product
' records and a prices DataTable into the form's fields. Lookups build a collection filtered by
' the text of the matching input box and return it in Resultado. Saving and deleting act on
' objRegistro and, when adding, on its price lists and stock record. Success flags and any
' exception travel back in e.Result, so the completion handler reads one Argumentos object either
' way.
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Generales
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.Existencias
Imports ZenriTor.JALRINIX.Database.Módulos.Sat
Imports ZenriTor.JALRINIX.Módulos
Imports System.ComponentModel
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios.ListaDePrecios
Imports BDArtículos = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos
Imports BDImpuestos = ZenriTor.JALRINIX.Database.Módulos.Generales.Impuestos
Imports BDClasificaciones = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Clasificaciones
Imports BDUnidadSAT = ZenriTor.JALRINIX.Database.Módulos.Sat.Unidad
Imports BDProductoSAT = ZenriTor.JALRINIX.Database.Módulos.Sat.Producto
Imports BDExistencias = ZenriTor.JALRINIX.Database.Módulos.Inventarios.Existencias
Imports BDListasDePreciosNombres = ZenriTor.JALRINIX.Database.Módulos.Inventarios.ListaDePrecios.Nombres

Namespace Formularios.Inventarios
Partial Public Class Artículos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' These three records are replaced with new instances on every load, so any earlier contents
    ''' are dropped before FillRecord runs.
    ''' </summary>
    Private objClasificaciónRegistro As BDClasificaciones.Registro
    Private objUnidadSATRegistro As BDUnidadSAT.Registro
    Private objProductoSATRegistro As BDProductoSAT.Registro
    ''' <summary>
    ''' Recreated on each load and filled from the Program.ListadoArtículosPreciosCatálogo query.
    ''' </summary>
    Private dtPrecios As DataTable
    Private objListaPreciosSeleccionado As BDListasDePreciosNombres.Colección

    ''' <summary>
    ''' Runs the background operation named by Argumentos.Operación. Every path ends by storing the
    ''' same Argumentos in e.Result; exceptions are recorded there instead of being rethrown.
    ''' </summary>
    Private Sub _FormPadre_CatalogForm_BackgroundWorkers(sender As Object, e As DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        ' The cast is outside the Try, so a wrong argument type escapes to the BackgroundWorker,
        ' which reports it through e.Error instead of through Argumentos.
        Dim objArgumentos As Argumentos = DirectCast(e.Argument, Argumentos)
        Try
            Select Case objArgumentos.Operación
                Case OperacionesEnum.CargandoInformación
                    ' Both tax collections are loaded before the records below, inside the same
                    ' Try, so a tax failure stops the rest of the load.
                    GetImpuestosTraslado(New BDImpuestos.Colección())
                    GetImpuestosRetenido(New BDImpuestos.Colección())

                    objClasificaciónRegistro = New BDClasificaciones.Registro
                    objUnidadSATRegistro = New BDUnidadSAT.Registro
                    objProductoSATRegistro = New BDProductoSAT.Registro
                    ' The filter is Program.MySqlDatabaseName.ID joined directly to IDActivo, with
                    ' no quoting or separator added here.
                    GetRegistro.FillRecords(New Parámetros With {.Where = Program.MySqlDatabaseName.ID & IDActivo, .OrderBy = ""})

                    ' Only classifications with Activo=1 are loaded.
                    objClasificaciónRegistro.FillRecord(New Parámetros With {.Where = "Activo=1"})
                    objUnidadSATRegistro.FillRecord(New Parámetros With {.Where = Program.MySqlDatabaseName.UnidadSAT.ID})
                    objProductoSATRegistro.FillRecord(New Parámetros With {.Where = Program.MySqlDatabaseName.ProductoSAT.ID})
                    dtPrecios = New DataTable()
                    Dim SQL As String = Program.ListadoArtículosPreciosCatálogo
                    ' Using closes and disposes the connection and adapter even when Fill throws.
                    ' Fill opens a closed connection itself, so no Open call is needed.
                    Using MyCnn = New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString), MyDta As New MySql.Data.MySqlClient.MySqlDataAdapter(SQL, MyCnn)
                        Try
                            ' The inner catches rethrow unchanged, so a failed query reaches the
                            ' outer Catch and is recorded in Argumentos.
                            MyDta.Fill(dtPrecios)
                        Catch Ex As MySql.Data.MySqlClient.MySqlException
                            Throw
                        Catch ex As Exception
                            Throw
                        End Try
                    End Using
                Case OperacionesEnum.GetSiguienteFolio
                    objArgumentos.Resultado = BDArtículos.Registro.GetSiguienteCódigo
                Case OperacionesEnum.GetRegistro
                    ' An empty ID box returns every article, with no filter.
                    If GetID.Text.Length = 0 Then
                        objArgumentos.Resultado = New BDArtículos.Colección
                        ' Casting to Object makes FillRecords a late-bound call, resolved at run
                        ' time.
                        TryCast(objArgumentos.Resultado, Object).FillRecords()
                    Else
                        If DatabaseAcción = DatabaseAcciónEnum.Add_New_Record Then
                            objArgumentos.Resultado = New BDArtículos.Colección
                            ' While adding, the match is a substring search. For example, typing
                            ' 12 finds codes such as A12B, and Program.MaxRows is appended to cap
                            ' the rows. EscapeString escapes quotes in the typed text before it is
                            ' joined into the SQL.
                            TryCast(objArgumentos.Resultado, Object).FillRecords(New Parámetros With {.Where = Program.MySqlDatabaseName.ID & " Like '%" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(GetID.Text) & "%'" & Program.MaxRows})
                        Else
                            objArgumentos.Resultado = New BDArtículos.Colección
                            ' For an existing record the text must equal either the ID or the
                            ' Código exactly, and the results are ordered by ID.
                            TryCast(objArgumentos.Resultado, Object).FillRecords(New Parámetros With {.Where = Program.MySqlDatabaseName.ID & "='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(GetID.Text) & "' Or " & Program.MySqlDatabaseName.Código & "='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(GetID.Text) & "'", .OrderBy = Program.MySqlDatabaseName.ID})
                        End If
                    End If
                Case OperacionesEnum.GetClasificación
                    objArgumentos.Resultado = New BDClasificaciones.Colección
                    ' Classification, SAT unit and SAT product lookups follow the same exact
                    ' ID-or-Código pattern, each ordered by its own Código column.
                    TryCast(objArgumentos.Resultado, Object).FillRecords(New Parámetros With {.Where = Program.MySqlDatabaseName.ID & "='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(GetClasificación.Text) & "' Or " & Program.MySqlDatabaseName.Código & "='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(GetClasificación.Text) & "'", .OrderBy = Program.MySqlDatabaseName.Código})
                Case OperacionesEnum.GetUnidadSAT
                    objArgumentos.Resultado = New BDUnidadSAT.Colección
                    TryCast(objArgumentos.Resultado, Object).FillRecords(New Parámetros With {.Where = Program.MySqlDatabaseName.UnidadSAT.ID & "='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(GetUnidadSAT.Text) & "' Or " & Program.MySqlDatabaseName.UnidadSAT.Código & "='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(GetUnidadSAT.Text) & "'", .OrderBy = Program.MySqlDatabaseName.UnidadSAT.Código})
                Case OperacionesEnum.GetProductoSAT
                    objArgumentos.Resultado = New BDProductoSAT.Colección
                    TryCast(objArgumentos.Resultado, Object).FillRecords(New Parámetros With {.Where = Program.MySqlDatabaseName.ProductoSAT.ID & "='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(GetProductoSAT.Text) & "' Or " & Program.MySqlDatabaseName.ProductoSAT.Código & "='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(GetProductoSAT.Text) & "'", .OrderBy = Program.MySqlDatabaseName.ProductoSAT.Código})
                Case OperacionesEnum.GrabandoInformación
                    ' DatabaseAcción values other than these two save nothing but still fall
                    ' through to the success flag.
                    Select Case DatabaseAcción
                        Case DatabaseAcciónEnum.Add_New_Record
                            ' The record is added before its Código is copied into every price of
                            ' every list and into the stock record, so those rows are written
                            ' after the article exists.
                            objRegistro.AddRecord()
                            If Not objListasDePrecios Is Nothing Then
                                For Each objLista In objListasDePrecios
                                    For Each objPrecio In objLista.Precios
                                        objPrecio.Artículo = objRegistro.Código
                                    Next
                                Next
                                objListasDePrecios.UpdateRecords()
                            End If
                            If Not objExistenciasRegistro Is Nothing Then
                                objExistenciasRegistro.Artículo = objRegistro.Código
                                objExistenciasRegistro.UpdateRecord()
                            End If
                        ' Updating writes only the article itself. Price lists and the stock
                        ' record are not saved on this path.
                        Case DatabaseAcciónEnum.Update_Current_Record
                            objRegistro.UpdateRecord()
                    End Select
                Case OperacionesEnum.EliminandoInformación
                    ' Deletion acts only on objRegistro.
                    objRegistro.DeleteRecord()
            End Select
            ' Reached for every operation that did not throw, including an Operación value that
            ' matches no Case.
            objArgumentos.OperaciónCorrecta = True
            e.Result = objArgumentos
        Catch Ex As Exception
            objArgumentos.Excepción = Ex
            objArgumentos.HasExcepción = True
            objArgumentos.OperaciónCorrecta = False
            e.Result = objArgumentos
        End Try
    End Sub

End Class
End Namespace
