' Maps one line of an inventory document to the iren_* columns of the business database and
' carries its read, insert, update and delete operations. The record keeps a copy of itself in
' RegistroOriginal. FillRecord, AddRecord and UpdateRecord refresh that copy through
' InicializaRegistro after each success, and GetSentenciaUpdate compares the live fields against
' it so that only changed columns are written. AddParámetros is where field values become command
' parameters. The statement builders either hand their text to Funciones.GetSentenciaSelect or put
' a prefix before the table name. Each database method that runs a command opens its own
' connection, raises EstatusChanged before and after the work, and rethrows failures after rolling
' back any open transaction.
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports MySql.Data.MySqlClient
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Inventarios.Documentos.Renglones
''' <summary>
''' Clase que (Renglones correspondientes a los Documentos DAC).
''' </summary>
Public Class Registro
    Inherits Estructura
#Region " Propiedades "
#Region " Eventos "
    ''' <summary>
    ''' Raised with Mensajes.ActualizandoBaseDatos when a database method starts, with
    ''' Mensajes.ErrorBaseDatos just before a failure is rethrown, and with VACÍO after success. On
    ''' failure, the last message a listener receives is the error one.
    ''' </summary>
    Public Event EstatusChanged(Estatus As String)

#End Region
    ''' <summary>
    ''' Copia de Seguridad del objeto Registro para detectar los cambios efectuados.
    ''' </summary>
    Public Property RegistroOriginal As Registro
#End Region
#Region " Métodos "
    ''' <summary>
    ''' Constructor de la clase (Renglones correspondientes a los Documentos DAC).
    ''' </summary>
    Public Sub New()
        ' Starts every field at an empty or zero value. RegistroOriginal is left Nothing here, so
        ' GetSentenciaUpdate cannot run on a new object until InicializaRegistro has taken a copy.
        Sucursal = VACÍO
        Tipo = 0
        Folio = VACÍO
        Renglón = 0
        Cantidad = 0
        Unidad = VACÍO
        FactorDeConversión = 0
        Artículo = VACÍO
        Descripción = VACÍO
        ImporteUnitario = 0
        ImporteTotal = 0
    End Sub
    ''' <summary>
    ''' Builds a new Registro holding the same eleven field values and stores it in the ByRef
    ''' argument. The copy's own RegistroOriginal is not set, so it holds plain values only.
    ''' </summary>
    Public Sub Clonar(ByRef Destino As Registro)
        Destino = New Registro() With {
            .Sucursal = Me.Sucursal,
            .Tipo = Me.Tipo,
            .Folio = Me.Folio,
            .Renglón = Me.Renglón,
            .Cantidad = Me.Cantidad,
            .Unidad = Me.Unidad,
            .FactorDeConversión = Me.FactorDeConversión,
            .Artículo = Me.Artículo,
            .Descripción = Me.Descripción,
            .ImporteUnitario = Me.ImporteUnitario,
            .ImporteTotal = Me.ImporteTotal
        }
    End Sub
    Public Sub InicializaRegistro()
        ' Visual Basic passes a property ByRef through a temporary and writes the temporary back,
        ' so this call replaces RegistroOriginal with a fresh copy. Later edits to this object
        ' therefore no longer touch that copy.
        Clonar(RegistroOriginal)
    End Sub
    ''' <summary>
    ''' Consulta las Columnas que serán mostradas en el control FindRecord
    ''' </summary>
    Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Columna)
        ' Eleven columns, one per field, in the same order as the default SELECT list. Text
        ' columns align left with no format, and numeric ones align right with the integer or
        ' decimal format. Each Campo has to match a column name in the query that feeds the
        ' FindRecord control.
        Return New List(Of Columna) From {
            New Columna() With {
                .Texto = "Sucursal",
                .Campo = "iren_suc",
                .Alineación = AlineaciónColumnaEnum.Izquierda,
                .Formato = VACÍO
            },
            New Columna() With {
                .Texto = "Tipo",
                .Campo = "iren_tip",
                .Alineación = AlineaciónColumnaEnum.Derecha,
                .Formato = Constantes.FormatoEntero
            },
            New Columna() With {
                .Texto = "Folio",
                .Campo = "iren_fol",
                .Alineación = AlineaciónColumnaEnum.Izquierda,
                .Formato = VACÍO
            },
            New Columna() With {
                .Texto = "Renglón",
                .Campo = "iren_ren",
                .Alineación = AlineaciónColumnaEnum.Derecha,
                .Formato = Constantes.FormatoEntero
            },
            New Columna() With {
                .Texto = "Cantidad",
                .Campo = "iren_can",
                .Alineación = AlineaciónColumnaEnum.Derecha,
                .Formato = Constantes.FormatoDecimal
            },
            New Columna() With {
                .Texto = "Unidad",
                .Campo = "iren_uni",
                .Alineación = AlineaciónColumnaEnum.Izquierda,
                .Formato = VACÍO
            },
            New Columna() With {
                .Texto = "Factor De Conversión",
                .Campo = "iren_fac_con",
                .Alineación = AlineaciónColumnaEnum.Derecha,
                .Formato = Constantes.FormatoDecimal
            },
            New Columna() With {
                .Texto = "Artículo",
                .Campo = "iren_art",
                .Alineación = AlineaciónColumnaEnum.Izquierda,
                .Formato = VACÍO
            },
            New Columna() With {
                .Texto = "Descripción",
                .Campo = "iren_des",
                .Alineación = AlineaciónColumnaEnum.Izquierda,
                .Formato = VACÍO
            },
            New Columna() With {
                .Texto = "Importe Unitario",
                .Campo = "iren_imp_uni",
                .Alineación = AlineaciónColumnaEnum.Derecha,
                .Formato = Constantes.FormatoDecimal
            },
            New Columna() With {
                .Texto = "Importe Total",
                .Campo = "iren_imp_tot",
                .Alineación = AlineaciónColumnaEnum.Derecha,
                .Formato = Constantes.FormatoDecimal
            }
        }
    End Function

    ''' <summary>
    ''' Binds all eleven fields of Objeto to MySqlComando, each named by its column getter plus
    ''' Sufijo. Unidad, FactorDeConversión and Artículo take their names from the Unidades and
    ''' Artículos getters, so statements must use those names for these three fields. The suffix
    ''' lets one command carry two copies of a record: UpdateRecord binds the saved copy with
    ''' LlavePrimaria and the live values with no suffix.
    ''' </summary>
    Public Shared Shadows Sub AddParámetros(
        MySqlComando As MySqlCommand,
        Objeto As Registro, Optional Sufijo As String = VACÍO)
        With Objeto
            MySqlComando.Parameters.AddWithValue(NombresCampos.GetSucursal & Sufijo, .Sucursal)
            MySqlComando.Parameters.AddWithValue(NombresCampos.GetTipo & Sufijo, .Tipo)
            MySqlComando.Parameters.AddWithValue(NombresCampos.GetFolio & Sufijo, .Folio)
            MySqlComando.Parameters.AddWithValue(NombresCampos.GetRenglón & Sufijo, .Renglón)
            MySqlComando.Parameters.AddWithValue(NombresCampos.GetCantidad & Sufijo, .Cantidad)
            MySqlComando.Parameters.AddWithValue(Tablas.Unidades.NombresCampos.GetUnidad & Sufijo, .Unidad)
            MySqlComando.Parameters.AddWithValue(Tablas.Unidades.NombresCampos.GetFactorDeConversión & Sufijo, .FactorDeConversión)
            MySqlComando.Parameters.AddWithValue(Tablas.Artículos.NombresCampos.GetArtículo & Sufijo, .Artículo)
            MySqlComando.Parameters.AddWithValue(NombresCampos.GetDescripción & Sufijo, .Descripción)
            MySqlComando.Parameters.AddWithValue(NombresCampos.GetImporteUnitario & Sufijo, .ImporteUnitario)
            MySqlComando.Parameters.AddWithValue(NombresCampos.GetImporteTotal & Sufijo, .ImporteTotal)
        End With
    End Sub

    ''' <summary>
    ''' The default field list covers the same eleven columns that FillRecordFromDataReader reads by
    ''' name, so a narrower list makes that method fail on the missing columns. The literal part of
    ''' the ON clause names the aliases r and t, so it relies on [Alias] and AliasTipos producing
    ''' those same aliases.
    ''' </summary>
    Public Shared Shadows Function GetSentenciaSelect(
        Optional ListaCampos As String = "iren_suc,iren_tip,iren_fol,iren_ren,iren_can,iren_uni,iren_fac_con,iren_art,iren_des,iren_imp_uni,iren_imp_tot",
        Optional Parámetros As Parámetros = Nothing) As String
        ' The inner join brings each line's document (invdoc), so callers filter the lines by the
        ' document's columns (idoc_suc, idoc_tip, idoc_fol).
        Return Funciones.GetSentenciaSelect([From] & TablaNegocios & ListaCampos & FromAlias & [Alias] & INNER_JOIN &
                                  "invdoc" & InnerJoinAlias & AliasTipos & [ON] & [Alias] & Punto & NombresCampos.GetTipo &
                                  " = t.idoc_tip AND r.iren_suc = t.idoc_suc AND r.iren_fol = t.idoc_fol" &
                                  Condiciones, Parámetros, ServidoresEnum.Negocios, True)
    End Function
    ''' <summary>
    ''' Aliases each column to its property name and joins no other table, so the FindRecord grid
    ''' gets readable headers. The result is not shaped for FillRecordFromDataReader, which expects
    ''' the raw iren_* names.
    ''' </summary>
    Public Shared Shadows Function GetSentenciaSelectForFindRecord(
        Optional ListaCamposForFindRecord As String = "iren_suc AS Sucursal,iren_tip AS Tipo,iren_fol AS Folio,iren_ren AS Renglón,iren_can AS Cantidad,iren_uni AS Unidad,iren_fac_con AS FactorDeConversión,iren_art AS Artículo,iren_des AS Descripción,iren_imp_uni AS ImporteUnitario,iren_imp_tot AS ImporteTotal",
        Optional Parámetros As Parámetros = Nothing) As String
        Return Funciones.GetSentenciaSelect([From] & TablaNegocios & ListaCamposForFindRecord & FromAlias & [Alias] & Condiciones, Parámetros, ServidoresEnum.Negocios, True)
    End Function
    ''' <summary>
    ''' Report query that joins eomov_inv and m028mon by inner join. Lines without a matching row in
    ''' either table are therefore left out of the report. The select list mixes this table's
    ''' columns, columns from the two joined tables, and fixed literal values placed between them.
    ''' </summary>
    Public Shared Shadows Function GetSentenciaSelectForReports(Optional Parámetros As Parámetros = Nothing) As String
        Dim CamposForReports As String = [From] & TablaNegocios &
                                         TablaAlias18 & NombresCampos.GetTipo & Punto & ModConexiones.Tablas.NombresCampos.GetTipo & T025tip & NombresCampos.GetTipo & Coma &
                                         TablaAlias18 & NombresCampos.GetUso & Punto & ModConexiones.Tablas.NombresCampos.GetTipo & T025uso & NombresCampos.GetUso & Coma &
                                         NombresCampos.GetSucursal & Coma &
                                         NombresCampos.GetTipo & Coma &
                                         NombresCampos.GetFolio & Coma &
                                         NombresCampos.GetRenglón & Coma &
                                         NombresCampos.GetCantidad & Coma &
                                         NombresCampos.GetArtículo & Coma &
                                         NombresCampos.GetDescripción & Coma &
                                         NombresCampos.GetUnidad & Coma &
                                         NombresCampos.GetImporteUnitario & Coma &
                                         NombresCampos.GetImporteTotal & Coma &
                                         NombresCampos.GetReferenciaSucursalSerie & Coma &
                                         NombresCampos.GetReferenciaTipoSerie & Coma &
                                         NombresCampos.GetReferenciaFolioSerie & Coma &
                                         TablaAlias18 & eomov_inv.NombresCampos.GetSucursalReferencia & Punto & NombresCampos.GetSucursal & eomov_invSucursalReferencia & Coma &
                                         TablaAlias18 & eomov_inv.NombresCampos.GetTipoReferencia & Punto & NombresCampos.GetTipo & eomov_invTipoReferencia & Coma &
                                         TablaAlias18 & eomov_inv.NombresCampos.GetFolioReferencia & Punto & NombresCampos.GetFolio & eomov_invFolioReferencia & Coma &
                                         CStr(5) & Coma &
                                         TablaAlias18 & m028mon & Punto & Tablas.Monedas.NombresCampos.GetMoneda & m028mon & Coma &
                                         CStr(6) & Coma &
                                         TablaAlias18 & NombresCampos.GetReferencia & Punto & NombresCampos.GetReferencia & NombresCampos.GetReferencia & Coma &
                                         Constantes.MóduloInventarios & Coma &
                                         NombresCampos.GetPrecioSinIVAMoneda2 & Punto & CStr(2) & Coma &
                                         TablaAlias18 & eomov_inv.NombresCampos.GetReferencia & eomov_invReferencia &
                                         Inner_Join & eomov_invAlias18 & [ON] & TablaAlias18 & NombresCampos.GetSucursalReferencia & Punto & NombresCampos.GetSucursal & IGUAL & eomov_invAlias18 & NombresCampos.GetSucursal &
                                         [AND] & TablaAlias18 & NombresCampos.GetTipoReferencia & Punto & NombresCampos.GetTipo & IGUAL & eomov_invAlias18 & NombresCampos.GetTipo &
                                         [AND] & TablaAlias18 & NombresCampos.GetFolioReferencia & Punto & NombresCampos.GetFolio & IGUAL & eomov_invAlias18 & NombresCampos.GetFolio &
                                         Inner_Join & m028monAlias18 & [ON] & TablaAlias18 & NombresCampos.GetMoneda & Punto & Tablas.Monedas.NombresCampos.GetMoneda & IGUAL & m028monAlias18 & Tablas.Monedas.NombresCampos.GetMoneda &
                                         Condiciones
        ' Hands the assembled text to Funciones.GetSentenciaSelect for the Negocios server, as the
        ' other SELECT builders do, and passes Parámetros through unchanged.
        Return Funciones.GetSentenciaSelect(CamposForReports, Parámetros, ServidoresEnum.Negocios, True)
    End Function
    ''' <summary>
    ''' Same statement as GetSentenciaSelectForReports except for one column: the reference is taken
    ''' through GetReferenciaTraspaso instead of GetReferencia. A change to the shared part has to
    ''' be made in both methods to keep the two reports aligned.
    ''' </summary>
    Public Shared Shadows Function GetSentenciaSelectForReportsRecepciónTraspaso(
                                   Optional Parámetros As Parámetros = Nothing) As String
        Dim CamposForReports As String = [From] & TablaNegocios &
                                         TablaAlias18 & NombresCampos.GetTipo & Punto & ModConexiones.Tablas.NombresCampos.GetTipo & T025tip & NombresCampos.GetTipo & Coma &
                                         TablaAlias18 & NombresCampos.GetUso & Punto & ModConexiones.Tablas.NombresCampos.GetTipo & T025uso & NombresCampos.GetUso & Coma &
                                         NombresCampos.GetSucursal & Coma &
                                         NombresCampos.GetTipo & Coma &
                                         NombresCampos.GetFolio & Coma &
                                         NombresCampos.GetRenglón & Coma &
                                         NombresCampos.GetCantidad & Coma &
                                         NombresCampos.GetArtículo & Coma &
                                         NombresCampos.GetDescripción & Coma &
                                         NombresCampos.GetUnidad & Coma &
                                         NombresCampos.GetImporteUnitario & Coma &
                                         NombresCampos.GetImporteTotal & Coma &
                                         NombresCampos.GetReferenciaSucursalSerie & Coma &
                                         NombresCampos.GetReferenciaTipoSerie & Coma &
                                         NombresCampos.GetReferenciaFolioSerie & Coma &
                                         TablaAlias18 & eomov_inv.NombresCampos.GetSucursalReferencia & Punto & NombresCampos.GetSucursal & eomov_invSucursalReferencia & Coma &
                                         TablaAlias18 & eomov_inv.NombresCampos.GetTipoReferencia & Punto & NombresCampos.GetTipo & eomov_invTipoReferencia & Coma &
                                         TablaAlias18 & eomov_inv.NombresCampos.GetFolioReferencia & Punto & NombresCampos.GetFolio & eomov_invFolioReferencia & Coma &
                                         CStr(5) & Coma &
                                         TablaAlias18 & m028mon & Punto & Tablas.Monedas.NombresCampos.GetMoneda & m028mon & Coma &
                                         CStr(6) & Coma &
                                         TablaAlias18 & NombresCampos.GetReferenciaTraspaso & Punto & NombresCampos.GetReferencia & NombresCampos.GetReferenciaTraspaso & Coma &
                                         Constantes.MóduloInventarios & Coma &
                                         NombresCampos.GetPrecioSinIVAMoneda2 & Punto & CStr(2) & Coma &
                                         TablaAlias18 & eomov_inv.NombresCampos.GetReferencia & eomov_invReferencia &
                                         Inner_Join & eomov_invAlias18 & [ON] & TablaAlias18 & NombresCampos.GetSucursalReferencia & Punto & NombresCampos.GetSucursal & IGUAL & eomov_invAlias18 & NombresCampos.GetSucursal &
                                         [AND] & TablaAlias18 & NombresCampos.GetTipoReferencia & Punto & NombresCampos.GetTipo & IGUAL & eomov_invAlias18 & NombresCampos.GetTipo &
                                         [AND] & TablaAlias18 & NombresCampos.GetFolioReferencia & Punto & NombresCampos.GetFolio & IGUAL & eomov_invAlias18 & NombresCampos.GetFolio &
                                         Inner_Join & m028monAlias18 & [ON] & TablaAlias18 & NombresCampos.GetMoneda & Punto & Tablas.Monedas.NombresCampos.GetMoneda & IGUAL & m028monAlias18 & Tablas.Monedas.NombresCampos.GetMoneda &
                                         Condiciones
        Return Funciones.GetSentenciaSelect(CamposForReports, Parámetros, ServidoresEnum.Negocios, True)
    End Function
    ''' <summary>
    ''' Returns only the Insert prefix joined to the table name. The values come from the parameters
    ''' that AddRecord binds through AddParámetros, so the names produced there have to line up with
    ''' this statement.
    ''' </summary>
    Public Shared Shadows Function GetSentenciaInsert() As String
        Return Insert & TablaNegocios
    End Function
    ''' <summary>
    ''' Like the insert builder, returns the Delete prefix plus the table name. DeleteRecord binds
    ''' the current field values, with no suffix, as its parameters.
    ''' </summary>
    Public Shared Shadows Function GetSentenciaDelete() As String
        Return Delete & TablaNegocios
    End Function

    Public Shadows Function GetSentenciaUpdate() As String
        Dim Comando As String = VACÍO
        ' Returns VACÍO when no field differs from the saved copy, which makes UpdateRecord roll
        ' back and report zero rows. This eleven-way test must stay in step with the per-field
        ' tests below; otherwise the trimming step would cut a character that is not a trailing
        ' comma. RegistroOriginal must not be Nothing here.
        If Sucursal <> RegistroOriginal.Sucursal OrElse
            Tipo <> RegistroOriginal.Tipo OrElse
            Folio <> RegistroOriginal.Folio OrElse
            Renglón <> RegistroOriginal.Renglón OrElse
            Cantidad <> RegistroOriginal.Cantidad OrElse
            Unidad <> RegistroOriginal.Unidad OrElse
            FactorDeConversión <> RegistroOriginal.FactorDeConversión OrElse
            Artículo <> RegistroOriginal.Artículo OrElse
            Descripción <> RegistroOriginal.Descripción OrElse
            ImporteUnitario <> RegistroOriginal.ImporteUnitario OrElse
            ImporteTotal <> RegistroOriginal.ImporteTotal Then
            ' The SET list gets one assignment per changed field. Unchanged columns are left out,
            ' so the statement never rewrites them.
            Comando = Update & TablaNegocios & [Set]
            ' Key fields can change too: the new value goes in SET, while the WHERE below still
            ' finds the row through the suffixed values of the saved copy.
            If Sucursal <> RegistroOriginal.Sucursal Then
                Comando &= NombresCampos.GetSucursal & IGUAL & NombresCampos.GetSucursal & Coma
            End If
            If Tipo <> RegistroOriginal.Tipo Then
                Comando &= NombresCampos.GetTipo & IGUAL & NombresCampos.GetTipo & Coma
            End If
            If Folio <> RegistroOriginal.Folio Then
                Comando &= NombresCampos.GetFolio & IGUAL & NombresCampos.GetFolio & Coma
            End If
            If Renglón <> RegistroOriginal.Renglón Then
                Comando &= NombresCampos.GetRenglón & IGUAL & NombresCampos.GetRenglón & Coma
            End If
            If Cantidad <> RegistroOriginal.Cantidad Then
                Comando &= NombresCampos.GetCantidad & IGUAL & NombresCampos.GetCantidad & Coma
            End If
            If Unidad <> RegistroOriginal.Unidad Then
                Comando &= Tablas.Unidades.NombresCampos.GetUnidad & IGUAL & Tablas.Unidades.NombresCampos.GetUnidad & Coma
            End If
            If FactorDeConversión <> RegistroOriginal.FactorDeConversión Then
                Comando &= Tablas.Unidades.NombresCampos.GetFactorDeConversión & IGUAL & Tablas.Unidades.NombresCampos.GetFactorDeConversión & Coma
            End If
            If Artículo <> RegistroOriginal.Artículo Then
                Comando &= Tablas.Artículos.NombresCampos.GetArtículo & IGUAL & Tablas.Artículos.NombresCampos.GetArtículo & Coma
            End If
            If Descripción <> RegistroOriginal.Descripción Then
                Comando &= NombresCampos.GetDescripción & IGUAL & NombresCampos.GetDescripción & Coma
            End If
            If ImporteUnitario <> RegistroOriginal.ImporteUnitario Then
                Comando &= NombresCampos.GetImporteUnitario & IGUAL & NombresCampos.GetImporteUnitario & Coma
            End If
            If ImporteTotal <> RegistroOriginal.ImporteTotal Then
                Comando &= NombresCampos.GetImporteTotal & IGUAL & NombresCampos.GetImporteTotal & Coma
            End If
            ' Drops the comma after the last assignment. Example: if only Cantidad and
            ' ImporteTotal changed, two assignments each ending in a comma are appended, and only
            ' the second comma is removed. The outer test guarantees at least one assignment, so
            ' the last character is always a comma.
            Comando = Comando.Substring(0, Comando.Length - 1)
            ' The WHERE side names carry the Parámetro suffix. For the row to be found, it has to
            ' match the LlavePrimaria suffix that UpdateRecord uses when binding the saved copy.
            ' The row is matched by branch, type, folio and line number.
            Comando &= WHERE &
                       NombresCampos.GetSucursal & IGUAL & NombresCampos.GetSucursal & Parámetro & [AND] &
                       NombresCampos.GetTipo & IGUAL & NombresCampos.GetTipo & Parámetro & [AND] &
                       NombresCampos.GetFolio & IGUAL & NombresCampos.GetFolio & Parámetro & [AND] &
                       NombresCampos.GetRenglón & IGUAL & NombresCampos.GetRenglón & Parámetro
        End If
        Return Comando
    End Function
    Public Shadows Function FillRecord(
        Optional Parámetros As Parámetros = Nothing) As Integer
        ' Sets the status before any work, so a listener shows the update message during the read.
        RaiseEvent EstatusChanged(Mensajes.ActualizandoBaseDatos)
        Dim RowsAffected As Integer = 0
        Dim Comando As String = GetSentenciaSelect(WhereCondiciones, Parámetros)
        ' A new connection is built from the global settings on every call, so nothing stays open
        ' between operations.
        Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As New MySqlCommand(Comando, MySqlConexión)
        Dim DataReader As MySqlDataReader = Nothing
        Try
            MySqlConexión.Open()
            ' CloseConnection ties the connection's lifetime to the reader, so closing the reader
            ' in Finally also closes the connection.
            DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
            ' Each row overwrites the fields. With several matching rows, the object ends up
            ' holding the last one while RowsAffected counts all of them. With no rows, the fields
            ' and the saved copy stay as they were and zero is returned.
            Do While DataReader.Read
                FillRecordFromDataReader(DataReader)
                ' Taking a new copy right after loading makes the loaded values the baseline for
                ' the next GetSentenciaUpdate, so an immediate UpdateRecord finds nothing to
                ' change.
                InicializaRegistro()
                RowsAffected += 1
            Loop
        Catch MySqlException As MySqlException
            ' Both handlers only publish the error status and rethrow. A read opens no
            ' transaction, so there is nothing to roll back.
            RaiseEvent EstatusChanged(Mensajes.ErrorBaseDatos)
            Throw MySqlException
        Catch Exception As Exception
            RaiseEvent EstatusChanged(Mensajes.ErrorBaseDatos)
            Throw Exception
        Finally
            ' Cleanup runs on success and failure alike. The reader closes first because closing
            ' it also closes the connection.
            If DataReader IsNot Nothing Then DataReader.Close()
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
        End Try
        ' Reached only on success; after a failure the status stays at the error message.
        RaiseEvent EstatusChanged(VACÍO)
        Return RowsAffected
    End Function
    ''' <summary>
    ''' Copies each of the eleven iren_* columns into its property. A NULL column leaves the current
    ''' value in place, so it never resets a field to its default. The reader must expose all eleven
    ''' columns by these exact names, or the indexer throws.
    ''' </summary>
    Public Overloads Sub FillRecordFromDataReader(DataReader As MySqlDataReader)
        If Not IsDBNull(DataReader("iren_suc")) Then
            Sucursal = DataReader("iren_suc")
        End If
        If Not IsDBNull(DataReader("iren_tip")) Then
            Tipo = DataReader("iren_tip")
        End If
        If Not IsDBNull(DataReader("iren_fol")) Then
            Folio = DataReader("iren_fol")
        End If
        If Not IsDBNull(DataReader("iren_ren")) Then
            Renglón = DataReader("iren_ren")
        End If
        If Not IsDBNull(DataReader("iren_can")) Then
            Cantidad = DataReader("iren_can")
        End If
        If Not IsDBNull(DataReader("iren_uni")) Then
            Unidad = DataReader("iren_uni")
        End If
        If Not IsDBNull(DataReader("iren_fac_con")) Then
            FactorDeConversión = DataReader("iren_fac_con")
        End If
        If Not IsDBNull(DataReader("iren_art")) Then
            Artículo = DataReader("iren_art")
        End If
        If Not IsDBNull(DataReader("iren_des")) Then
            Descripción = DataReader("iren_des")
        End If
        If Not IsDBNull(DataReader("iren_imp_uni")) Then
            ImporteUnitario = DataReader("iren_imp_uni")
        End If
        If Not IsDBNull(DataReader("iren_imp_tot")) Then
            ImporteTotal = DataReader("iren_imp_tot")
        End If
    End Sub
    ''' <summary>
    ''' Da de Alta el Registro de la clase (Renglones correspondientes a los Documentos DAC).
    ''' </summary>
    Public Overloads Function AddRecord() As Integer
        ' The order is: open, begin the transaction, build and bind the insert, execute, commit,
        ' then take a new copy. The copy is refreshed only after commit, so a failed insert leaves
        ' RegistroOriginal as it was.
        RaiseEvent EstatusChanged(Mensajes.ActualizandoBaseDatos)
        Dim RowsAffected As Integer = 0
        Dim Comando As String = VACÍO
        Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        ' The command is created with empty text; the text is set once the statement has been
        ' built inside the Try.
        Dim MySqlComando As New MySqlCommand(Comando, MySqlConexión, MySqlTransacción)
        Try
            MySqlConexión.Open()
            MySqlTransacción = MySqlConexión.BeginTransaction
            Comando = GetSentenciaInsert()
            ' An empty statement is treated as nothing to do: the transaction is rolled back and
            ' zero rows are returned.
            If Comando <> VACÍO Then
                MySqlComando.CommandText = Comando
                ' Clearing first ensures each of the eleven parameter names is bound only once.
                MySqlComando.Parameters.Clear()
                AddParámetros(MySqlComando, Me)
                RowsAffected = MySqlComando.ExecuteNonQuery
                MySqlTransacción.Commit()
                InicializaRegistro()
            Else
                MySqlTransacción.Rollback()
            End If
        Catch MySqlException As MySqlException
            ' MySqlTransacción is still Nothing if Open or BeginTransaction failed, hence the
            ' check before rolling back.
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(Mensajes.ErrorBaseDatos)
            Throw MySqlException
        Catch Exception As Exception
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(Mensajes.ErrorBaseDatos)
            Throw Exception
        Finally
            ' Disposal runs on every path, with the connection disposed last.
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
            If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
        End Try
        RaiseEvent EstatusChanged(VACÍO)
        Return RowsAffected
    End Function
    ''' <summary>
    ''' Actualiza el Registro de la clase (Renglones correspondientes a los Documentos DAC).
    ''' </summary>
    Public Overloads Function UpdateRecord() As Integer
        ' Relies on RegistroOriginal having been set by an earlier FillRecord, AddRecord or
        ' InicializaRegistro. GetSentenciaUpdate reads it, and a Nothing copy surfaces as an
        ' exception that is rolled back and rethrown below.
        RaiseEvent EstatusChanged(Mensajes.ActualizandoBaseDatos)
        Dim RowsAffected As Integer = 0
        Dim Comando As String = VACÍO
        Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As New MySqlCommand(Comando, MySqlConexión, MySqlTransacción)
        Try
            MySqlConexión.Open()
            MySqlTransacción = MySqlConexión.BeginTransaction
            ' The statement is built inside the Try, so a failure while comparing fields still
            ' goes through rollback and the error status.
            Comando = GetSentenciaUpdate()
            If Comando <> VACÍO Then
                MySqlComando.CommandText = Comando
                MySqlComando.Parameters.Clear()
                ' Two sets of parameters share the command: the saved copy with the LlavePrimaria
                ' suffix for the WHERE, and the live values with no suffix for SET. Both full sets
                ' are bound even when SET names only some of the columns.
                AddParámetros(MySqlComando, RegistroOriginal, LlavePrimaria)
                AddParámetros(MySqlComando, Me)
                RowsAffected = MySqlComando.ExecuteNonQuery
                MySqlTransacción.Commit()
                ' After commit, the saved values become the new baseline, so a second UpdateRecord
                ' without further edits returns zero.
                InicializaRegistro()
            Else
                ' No field changed: nothing is sent, the transaction is rolled back, and
                ' RegistroOriginal is kept.
                MySqlTransacción.Rollback()
            End If
        Catch MySqlException As MySqlException
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(Mensajes.ErrorBaseDatos)
            Throw MySqlException
        Catch Exception As Exception
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(Mensajes.ErrorBaseDatos)
            Throw Exception
        Finally
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
            If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
        End Try
        RaiseEvent EstatusChanged(VACÍO)
        Return RowsAffected
    End Function
    ''' <summary>
    ''' Borra el Registro de la clase (Renglones correspondientes a los Documentos DAC).
    ''' </summary>
    Public Overloads Function DeleteRecord() As Integer
        ' Unlike the update, the row is matched through the live field values. An unsaved edit to
        ' a key field therefore changes which row the delete targets. The saved copy is not
        ' touched afterwards.
        RaiseEvent EstatusChanged(Mensajes.ActualizandoBaseDatos)
        Dim RowsAffected As Integer = 0
        Dim Comando As String = GetSentenciaDelete()
        ' With an empty statement no connection is opened; both status events still fire and zero
        ' is returned.
        If Comando <> VACÍO Then
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Comando, MySqlConexión, MySqlTransacción)
            MySqlComando.Parameters.Clear()
            ' Parameters are bound before the connection opens; binding needs no open connection,
            ' and the values are fixed at this point.
            AddParámetros(MySqlComando, Me)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction
                ' RowsAffected is zero when no row matched the current values, and that zero is
                ' returned without raising an error.
                RowsAffected = MySqlComando.ExecuteNonQuery
                MySqlTransacción.Commit()
            Catch MySqlException As MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Mensajes.ErrorBaseDatos)
                Throw MySqlException
            Catch Exception As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Mensajes.ErrorBaseDatos)
                Throw Exception
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try
        End If
        RaiseEvent EstatusChanged(VACÍO)
        Return RowsAffected
    End Function
#End Region
End Class
End Namespace
