' Defines one line item of a purchase document, stored in the comren table and backed by MySQL. It
' can read itself from the database, insert itself, update itself and delete itself. After each
' successful read or insert, InicializaRegistro stores a deep copy of the current values in
' RegistroOriginal. GetSentenciaUpdate later compares against that snapshot to build a SET list of
' only the changed columns. The original key values locate the row through parameters with the Old
' suffix. Each database method opens its own connection, and each write runs in its own
' transaction. EstatusChanged is raised with an empty string before the work, on failure and after
' completion.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Módulos

Namespace Database.Módulos.Compras.Documentos.Renglones
    ''' <summary>
    ''' The line's fields (branch, type, folio, supplier, line number, quantity, unit, article,
    ''' description, and unit and line amounts) are declared in the Estructura base. This class adds
    ''' the snapshot, the SQL builders and the read and write operations.
    ''' </summary>
    Public Class Registro
        Inherits Estructura

#Region "Atributos"
        ''' <summary>
        ''' Evento que se produce cuando este Registro cambia de estatus.
        ''' </summary>
        Public Shadows Event EstatusChanged(Estatus As String)

        ''' <summary>
        ''' Esta vía registro preservará los datos originales para poder hacer comparaciones (y determinar si se ha de escribir a la base de datos, u omitir la operación, ya que todos los datos son idénticos).
        ''' </summary>
        Public Property RegistroOriginal As Registro
#End Region

#Region "Métodos"
        ''' <summary>
        ''' Constructor de un nuevo Registro.
        ''' </summary>
        Public Sub New()
            ' The constructor sets every scalar field to an empty or zero default. It creates a
            ' fresh article object so that Clonar and FillRecordFromDataReader can call into it
            ' without a null check. RegistroOriginal stays Nothing until InicializaRegistro runs,
            ' so GetSentenciaUpdate cannot be used on a brand new instance.
            MyBase.New()
            Sucursal = ""
            Tipo = 0
            Folio = ""
            Proveedor = ""
            Renglón = 0
            Cantidad = 0
            Unidad = ""
            Artículo = New Artículos.Registro
            Descripción = ""
            SubTotalUnitario = 0
            ImpuestoUnitario = 0
            SubTotalTotal = 0
            ImpuestoTotal = 0
            Total = 0
        End Sub

        ''' <summary>
        ''' Destino is ByRef and is replaced by a brand new Registro, so the caller's variable ends
        ''' up pointing at the copy and any object it held before is left untouched. The copy's own
        ''' RegistroOriginal is not set.
        ''' </summary>
        Public Overloads Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro With {
                .Sucursal = Sucursal,
                .Tipo = Tipo,
                .Folio = Folio,
                .Proveedor = Proveedor,
                .Renglón = Renglón,
                .Cantidad = Cantidad,
                .Unidad = Unidad
            }
            ' The article is copied through its own Clonar into the new instance's article, which
            ' makes the snapshot independent of later changes to this line's article.
            Artículo.Clonar(Destino.Artículo)
            With Destino
                .Descripción = Descripción
                .SubTotalUnitario = SubTotalUnitario
                .ImpuestoUnitario = ImpuestoUnitario
                .SubTotalTotal = SubTotalTotal
                .ImpuestoTotal = ImpuestoTotal
                .Total = Total
            End With
        End Sub

        ''' <summary>
        ''' Captures the current values as the baseline for change detection. AddRecord and
        ''' UpdateRecord call it after a commit, and FillRecord calls it after each row read. A
        ''' subsequent UpdateRecord therefore sends only the edits made since that point.
        ''' </summary>
        Public Sub InicializaRegistro()
            Clonar(RegistroOriginal)
        End Sub
#End Region

#Region "Columnas para Find Record"
        ''' <summary>
        ''' Devuelve la List de Columnas para el buscador Find Record.
        ''' </summary>
        ''' <param name="CarpetaRegEdit">Carpeta en el Registro de Windows, donde se guarda la configuración de FindRecord.</param>
        ''' <returns>List(Of Columna)</returns>
        Public Overloads Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Columna)
            ' Builds one column for each of the 14 stored fields, in the same order as the default
            ' select lists. Text fields are left-aligned and numeric fields right-aligned.
            ' Captions and formats are left empty. The article column uses the article's code
            ' column name rather than this table's article column.
            Return New List(Of Columna) From {
                New Columna With {
                    .Texto = "",
                    .Campo = NombreColumnSucursal,
                    .Alineación = AlineaciónColumnaEnum.Izquierda,
                    .Formato = ""
                },
                New Columna With {
                    .Texto = "",
                    .Campo = NombreColumnTipo,
                    .Alineación = AlineaciónColumnaEnum.Derecha,
                    .Formato = ""
                },
                New Columna With {
                    .Texto = "",
                    .Campo = NombreColumnFolio,
                    .Alineación = AlineaciónColumnaEnum.Izquierda,
                    .Formato = ""
                },
                New Columna With {
                    .Texto = "",
                    .Campo = NombreColumnProveedor,
                    .Alineación = AlineaciónColumnaEnum.Izquierda,
                    .Formato = ""
                },
                New Columna With {
                    .Texto = "",
                    .Campo = NombreColumnRenglón,
                    .Alineación = AlineaciónColumnaEnum.Derecha,
                    .Formato = ""
                },
                New Columna With {
                    .Texto = "",
                    .Campo = NombreColumnCantidad,
                    .Alineación = AlineaciónColumnaEnum.Derecha,
                    .Formato = ""
                },
                New Columna With {
                    .Texto = "",
                    .Campo = NombreColumnUnidad,
                    .Alineación = AlineaciónColumnaEnum.Izquierda,
                    .Formato = ""
                },
                New Columna With {
                    .Texto = "",
                    .Campo = Artículos.Registro.NombreColumnCódigo,
                    .Alineación = AlineaciónColumnaEnum.Izquierda,
                    .Formato = ""
                },
                New Columna With {
                    .Texto = "",
                    .Campo = NombreColumnDescripción,
                    .Alineación = AlineaciónColumnaEnum.Izquierda,
                    .Formato = ""
                },
                New Columna With {
                    .Texto = "",
                    .Campo = NombreColumnSubTotalUnitario,
                    .Alineación = AlineaciónColumnaEnum.Derecha,
                    .Formato = ""
                },
                New Columna With {
                    .Texto = "",
                    .Campo = NombreColumnImpuestoUnitario,
                    .Alineación = AlineaciónColumnaEnum.Derecha,
                    .Formato = ""
                },
                New Columna With {
                    .Texto = "",
                    .Campo = NombreColumnSubTotalTotal,
                    .Alineación = AlineaciónColumnaEnum.Derecha,
                    .Formato = ""
                },
                New Columna With {
                    .Texto = "",
                    .Campo = NombreColumnImpuestoTotal,
                    .Alineación = AlineaciónColumnaEnum.Derecha,
                    .Formato = ""
                },
                New Columna With {
                    .Texto = "",
                    .Campo = NombreColumnTotal,
                    .Alineación = AlineaciónColumnaEnum.Derecha,
                    .Formato = ""
                }
            }
        End Function
#End Region

#Region "AddRecord and UpdateRecord"
        ''' <summary>
        ''' Agrega los parámetros del objeto Registro al MySqlCommand sobre la base de una conexión con compatibilidad MySql.
        ''' </summary>
        ''' <param name="MySqlComando">MySqlCommand que tendrá adicionados los parámetros del objeto Estructura de Base de Datos.</param>
        ''' <param name="Objeto">Objeto de tipo Registro a recorrer los parámetros que se quieren adicionar.</param>
        ''' <param name="Sufijo">Sufijo opcional con el que terminará el nombre de cada parámetro.</param>
        Public Overloads Shared Sub AddParámetros(MySqlComando As MySqlCommand, Objeto As Registro, Optional Sufijo As String = "")
            ' Parameter names are "@" plus the column name plus Sufijo. For example, with Sufijo
            ' set to the Old constant, the branch parameter becomes "@" & NombreColumnSucursal &
            ' Old, which is the name the UPDATE WHERE clause expects. The article is bound by its
            ' code under the article code column name, so every statement in this class must refer
            ' to that name for the article value.
            With Objeto
                MySqlComando.Parameters.AddWithValue("@" + NombreColumnSucursal + Sufijo, .Sucursal)
                MySqlComando.Parameters.AddWithValue("@" + NombreColumnTipo + Sufijo, .Tipo)
                MySqlComando.Parameters.AddWithValue("@" + NombreColumnFolio + Sufijo, .Folio)
                MySqlComando.Parameters.AddWithValue("@" + NombreColumnProveedor + Sufijo, .Proveedor)
                MySqlComando.Parameters.AddWithValue("@" + NombreColumnRenglón + Sufijo, .Renglón)
                MySqlComando.Parameters.AddWithValue("@" + NombreColumnCantidad + Sufijo, .Cantidad)
                MySqlComando.Parameters.AddWithValue("@" + NombreColumnUnidad + Sufijo, .Unidad)
                MySqlComando.Parameters.AddWithValue("@" + Artículos.Registro.NombreColumnCódigo + Sufijo, .Artículo.Código)
                MySqlComando.Parameters.AddWithValue("@" + NombreColumnDescripción + Sufijo, .Descripción)
                MySqlComando.Parameters.AddWithValue("@" + NombreColumnSubTotalUnitario + Sufijo, .SubTotalUnitario)
                MySqlComando.Parameters.AddWithValue("@" + NombreColumnImpuestoUnitario + Sufijo, .ImpuestoUnitario)
                MySqlComando.Parameters.AddWithValue("@" + NombreColumnSubTotalTotal + Sufijo, .SubTotalTotal)
                MySqlComando.Parameters.AddWithValue("@" + NombreColumnImpuestoTotal + Sufijo, .ImpuestoTotal)
                MySqlComando.Parameters.AddWithValue("@" + NombreColumnTotal + Sufijo, .Total)
            End With
        End Sub

        ''' <summary>
        ''' Obtiene la sentencia SQL INSERT de éste registro.
        ''' </summary>
        ''' <returns>String</returns>
        Public Shared Function GetSentenciaInsert() As String
            ' Turns the base field list into a placeholder list by prefixing the first name with
            ' "@" and every later name with ",@". For example, "a,b,c" becomes "@a,@b,@c". The
            ' article column's placeholder is then renamed to the article code parameter so it
            ' matches the name AddParámetros binds.
            Return "INSERT INTO comren (" & Estructura.ListaCampos & ") VALUES (@" & Estructura.ListaCampos.Replace(",", ",@").Replace("@" & NombreColumnArtículo, "@" & Artículos.Registro.NombreColumnCódigo) & ")"
        End Function

        ''' <summary>
        ''' Obtiene la sentencia SQL UPDATE de éste registro, sólo con los campos que han cambiado respecto al registro original.
        ''' </summary>
        ''' <returns>String</returns>
        Public Function GetSentenciaUpdate() As String
            ' An empty string is the signal to UpdateRecord that nothing changed and no statement
            ' should run.
            Dim Sentencia As String = ""
            ' This guard covers the same 14 comparisons as the individual checks below, so
            ' entering this branch guarantees that at least one assignment is appended. It reads
            ' RegistroOriginal, which must already have been set by InicializaRegistro.
            If Sucursal <> RegistroOriginal.Sucursal OrElse Tipo <> RegistroOriginal.Tipo OrElse Folio <> RegistroOriginal.Folio OrElse Proveedor <> RegistroOriginal.Proveedor OrElse Renglón <> RegistroOriginal.Renglón OrElse Cantidad <> RegistroOriginal.Cantidad OrElse Unidad <> RegistroOriginal.Unidad OrElse Artículo.Código <> RegistroOriginal.Artículo.Código OrElse Descripción <> RegistroOriginal.Descripción OrElse SubTotalUnitario <> RegistroOriginal.SubTotalUnitario OrElse ImpuestoUnitario <> RegistroOriginal.ImpuestoUnitario OrElse SubTotalTotal <> RegistroOriginal.SubTotalTotal OrElse ImpuestoTotal <> RegistroOriginal.ImpuestoTotal OrElse Total <> RegistroOriginal.Total Then
                Sentencia = "UPDATE comren SET "
                If Sucursal <> RegistroOriginal.Sucursal Then
                    Sentencia += NombreColumnSucursal & "=@" & NombreColumnSucursal & ","
                End If
                If Tipo <> RegistroOriginal.Tipo Then
                    Sentencia += NombreColumnTipo & "=@" & NombreColumnTipo & ","
                End If
                If Folio <> RegistroOriginal.Folio Then
                    Sentencia += NombreColumnFolio & "=@" & NombreColumnFolio & ","
                End If
                If Proveedor <> RegistroOriginal.Proveedor Then
                    Sentencia += NombreColumnProveedor & "=@" & NombreColumnProveedor & ","
                End If
                If Renglón <> RegistroOriginal.Renglón Then
                    Sentencia += NombreColumnRenglón & "=@" & NombreColumnRenglón & ","
                End If
                If Cantidad <> RegistroOriginal.Cantidad Then
                    Sentencia += NombreColumnCantidad & "=@" & NombreColumnCantidad & ","
                End If
                If Unidad <> RegistroOriginal.Unidad Then
                    Sentencia += NombreColumnUnidad & "=@" & NombreColumnUnidad & ","
                End If
                If Artículo.Código <> RegistroOriginal.Artículo.Código Then
                    ' The SET target is this table's article column, but the value comes from the
                    ' parameter named after the article code column, because that is how
                    ' AddParámetros binds it. Only the article's code is compared, so changes to
                    ' other article properties do not trigger an update.
                    Sentencia += NombreColumnArtículo & "=@" & Artículos.Registro.NombreColumnCódigo & ","
                End If
                If Descripción <> RegistroOriginal.Descripción Then
                    Sentencia += NombreColumnDescripción & "=@" & NombreColumnDescripción & ","
                End If
                If SubTotalUnitario <> RegistroOriginal.SubTotalUnitario Then
                    Sentencia += NombreColumnSubTotalUnitario & "=@" & NombreColumnSubTotalUnitario & ","
                End If
                If ImpuestoUnitario <> RegistroOriginal.ImpuestoUnitario Then
                    Sentencia += NombreColumnImpuestoUnitario & "=@" & NombreColumnImpuestoUnitario & ","
                End If
                If SubTotalTotal <> RegistroOriginal.SubTotalTotal Then
                    Sentencia += NombreColumnSubTotalTotal & "=@" & NombreColumnSubTotalTotal & ","
                End If
                If ImpuestoTotal <> RegistroOriginal.ImpuestoTotal Then
                    Sentencia += NombreColumnImpuestoTotal & "=@" & NombreColumnImpuestoTotal & ","
                End If
                If Total <> RegistroOriginal.Total Then
                    Sentencia += NombreColumnTotal & "=@" & NombreColumnTotal & ","
                End If
                ' Every appended assignment ends with a comma. For example, if only Cantidad and
                ' Total changed, the text ends "...=@<total column>," and this removes that final
                ' comma.
                Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)
                ' The row is located by branch, type, folio and line number using the Old-suffixed
                ' parameters, which UpdateRecord fills from RegistroOriginal. This lets those key
                ' columns themselves be changed by the SET list while the row is still found under
                ' its stored key.
                Sentencia += " WHERE cren_suc=@cren_suc" & My.Resources.Constantes.Old & " AND cren_tip=@cren_tip" & My.Resources.Constantes.Old & " AND cren_fol=@cren_fol" & My.Resources.Constantes.Old & " AND cren_ren=@cren_ren" & My.Resources.Constantes.Old
            End If
            Return Sentencia
        End Function

        ''' <summary>
        ''' Agrega éste registro a la base de datos.
        ''' </summary>
        ''' <returns>Número de registros agregados.</returns>
        Public Function AddRecord() As Integer
            ' The command is created before the try block so the Finally block can dispose it
            ' whatever happens.
            Dim Registros As Integer
            Dim Sentencia As String
            Dim Conexión As MySqlConnection
            Dim Transacción As MySqlTransaction
            Dim Comando As MySqlCommand
            ' Signals the start of the operation. The same empty status is raised again on failure
            ' and on completion.
            RaiseEvent EstatusChanged("")
            Registros = 0
            Sentencia = ""
            Conexión = New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
            Transacción = Nothing
            Comando = New MySqlCommand(Sentencia, Conexión, Transacción)
            Try
                Conexión.Open()
                Transacción = Conexión.BeginTransaction()
                Sentencia = GetSentenciaInsert()
                ' GetSentenciaInsert always builds a non-empty statement, so the rollback branch
                ' mirrors the structure of UpdateRecord.
                If Sentencia <> "" Then
                    Comando.CommandText = Sentencia
                    ' Parameters are cleared before binding so that only the current object's
                    ' values, with no suffix, are sent for the INSERT placeholders.
                    Comando.Parameters.Clear()
                    AddParámetros(Comando, Me, "")
                    Registros = Comando.ExecuteNonQuery()
                    Transacción.Commit()
                    ' Runs only after the commit succeeds, so the snapshot matches what was
                    ' stored. A following UpdateRecord will then compare against the inserted
                    ' values.
                    InicializaRegistro()
                Else
                    Transacción.Rollback()
                End If
            Catch ex As MySqlException
                ' Transacción is still Nothing if opening the connection or starting the
                ' transaction failed, so the rollback is skipped in that case.
                If Transacción IsNot Nothing Then
                    Transacción.Rollback()
                End If
                RaiseEvent EstatusChanged("")
                Throw ex
            Catch ex As Exception
                If Transacción IsNot Nothing Then
                    Transacción.Rollback()
                End If
                RaiseEvent EstatusChanged("")
                Throw ex
            Finally
                ' Disposal runs on both success and failure, releasing the command, the
                ' transaction and the connection opened by this call.
                If Comando IsNot Nothing Then
                    Comando.Dispose()
                End If
                If Transacción IsNot Nothing Then
                    Transacción.Dispose()
                End If
                If Conexión IsNot Nothing Then
                    Conexión.Dispose()
                End If
            End Try
            RaiseEvent EstatusChanged("")
            Return Registros
        End Function

        ''' <summary>
        ''' Actualiza éste registro en la base de datos, si ha cambiado respecto al registro original.
        ''' </summary>
        ''' <returns>Número de registros actualizados.</returns>
        Public Function UpdateRecord() As Integer
            ' Same connection, transaction and error flow as AddRecord, but the statement is the
            ' change-only UPDATE and two sets of parameters are bound.
            Dim Registros As Integer
            Dim Sentencia As String
            Dim Conexión As MySqlConnection
            Dim Transacción As MySqlTransaction
            Dim Comando As MySqlCommand
            RaiseEvent EstatusChanged("")
            Registros = 0
            Sentencia = ""
            Conexión = New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
            Transacción = Nothing
            Comando = New MySqlCommand(Sentencia, Conexión, Transacción)
            Try
                Conexión.Open()
                Transacción = Conexión.BeginTransaction()
                ' When nothing differs from the snapshot, the statement is empty. The transaction
                ' is rolled back and the method returns 0 without sending anything to the table.
                Sentencia = GetSentenciaUpdate()
                If Sentencia <> "" Then
                    Comando.CommandText = Sentencia
                    Comando.Parameters.Clear()
                    ' The original values go in with the Old suffix to feed the WHERE key, and the
                    ' current values go in with no suffix to feed the SET list. All fields are
                    ' bound in both sets, even though the statement refers only to the changed
                    ' columns and the four key columns.
                    AddParámetros(Comando, RegistroOriginal, My.Resources.Constantes.Old)
                    AddParámetros(Comando, Me, "")
                    Registros = Comando.ExecuteNonQuery()
                    Transacción.Commit()
                    ' Refreshes the snapshot after the commit, so a second UpdateRecord with no
                    ' further edits builds an empty statement and returns 0.
                    InicializaRegistro()
                Else
                    Transacción.Rollback()
                End If
            Catch ex As MySqlException
                If Transacción IsNot Nothing Then
                    Transacción.Rollback()
                End If
                RaiseEvent EstatusChanged("")
                Throw ex
            Catch ex As Exception
                If Transacción IsNot Nothing Then
                    Transacción.Rollback()
                End If
                RaiseEvent EstatusChanged("")
                Throw ex
            Finally
                If Comando IsNot Nothing Then
                    Comando.Dispose()
                End If
                If Transacción IsNot Nothing Then
                    Transacción.Dispose()
                End If
                If Conexión IsNot Nothing Then
                    Conexión.Dispose()
                End If
            End Try
            RaiseEvent EstatusChanged("")
            Return Registros
        End Function
#End Region

#Region "FillRecord"
        ''' <summary>
        ''' Obtiene la sentencia SQL SELECT de éste registro.
        ''' </summary>
        ''' <param name="ListaCampos">Lista de campos para desplegar en la consulta.</param>
        ''' <param name="Parámetros">Parámetros de la sentencia SELECT.</param>
        ''' <returns>String</returns>
        Public Overloads Shared Function GetSentenciaSelect(Optional ListaCampos As String = "cren_suc,cren_tip,cren_fol,cren_pro,cren_ren,cren_can,cren_uni,cren_art,cren_des,cren_sub_uni,cren_imp_uni,cren_sub_tot,cren_imp_tot,cren_tot", Optional Parámetros As Parámetros = Nothing) As String
            ' Delegates to the shared Funciones.GetSentenciaSelect for MySQL, joining the Tablas
            ' and INICIO_CONDICIONES constants around the requested field list. Parámetros may be
            ' Nothing, in which case no caller-supplied conditions are passed.
            Return Funciones.GetSentenciaSelect(Tablas + ListaCampos + INICIO_CONDICIONES, Parámetros, ServidoresEnum.MySql, True)
        End Function

        ''' <summary>
        ''' Obtiene la sentencia SQL SELECT de éste registro para el buscador Find Record.
        ''' </summary>
        ''' <param name="ListaCamposForFindRecord">Lista de campos para desplegar en el buscador.</param>
        ''' <param name="Parámetros">Parámetros de la sentencia SELECT.</param>
        ''' <returns>String</returns>
        Public Shared Function GetSentenciaSelectForFindRecord(Optional ListaCamposForFindRecord As String = "cren_suc AS Sucursal,cren_tip AS Tipo,cren_fol AS Folio,cren_pro AS Proveedor,cren_ren AS Renglón,cren_can AS Cantidad,cren_uni AS Unidad,cren_art AS Artículo,cren_des AS Descripción,cren_sub_uni AS SubTotalUnitario,cren_imp_uni AS ImpuestoUnitario,cren_sub_tot AS SubTotalTotal,cren_imp_tot AS ImpuestoTotal,cren_tot AS Total", Optional Parámetros As Parámetros = Nothing) As String
            ' Same as GetSentenciaSelect, but the default field list aliases each column with a
            ' readable name for the Find Record grid.
            Return Funciones.GetSentenciaSelect(Tablas + ListaCamposForFindRecord + INICIO_CONDICIONES, Parámetros, ServidoresEnum.MySql, True)
        End Function

        ''' <summary>
        ''' Obtiene la sentencia SQL SELECT de éste registro para los reportes.
        ''' </summary>
        ''' <param name="Parámetros">Parámetros de la sentencia SELECT.</param>
        ''' <returns>String</returns>
        Public Shared Function GetSentenciaSelectForReports(Optional Parámetros As Parámetros = Nothing) As String
            ' The report field lists carry an "[Alias]." qualifier placeholder. Here it becomes
            ' "comdoc." for the document header fields and "comren." for the line fields, and the
            ' "[Alias]_" prefix is stripped. The statement is completed with REPORTES_UNIONES, the
            ' purchases module constant and a closing "')".
            Return Funciones.GetSentenciaSelect("SELECT " + Documentos.Estructura.ListaCamposForReportsWithAlias.Replace("[Alias].", "comdoc.").Replace("[Alias]_", "") + "," + Estructura.ListaCamposForReportsWithAlias.Replace("[Alias].", "comren.").Replace("[Alias]_", "") + REPORTES_UNIONES + Constantes.MóduloCompras + "')", Parámetros, ServidoresEnum.MySql, True)
        End Function

        ''' <summary>
        ''' Llena éste registro desde la base de datos.
        ''' </summary>
        ''' <param name="Parámetros">Parámetros de la sentencia SELECT.</param>
        ''' <returns>Número de registros leídos.</returns>
        Public Function FillRecord(Optional Parámetros As Parámetros = Nothing) As Integer
            Dim Registros As Integer
            Dim Sentencia As String
            Dim Conexión As MySqlConnection
            Dim Comando As MySqlCommand
            Dim Lector As MySqlDataReader
            RaiseEvent EstatusChanged("")
            Registros = 0
            Sentencia = GetSentenciaSelect(My.Resources.Constantes.TodosLosCampos, Parámetros)
            Conexión = New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
            Comando = New MySqlCommand(Sentencia, Conexión)
            Lector = Nothing
            Try
                Conexión.Open()
                ' CloseConnection makes closing the reader also close the connection. Finally also
                ' disposes Conexión, since no reader exists when ExecuteReader fails.
                Lector = Comando.ExecuteReader(CommandBehavior.CloseConnection)
                ' Each returned row overwrites this same instance and refreshes the snapshot. With
                ' three matching rows, the method returns 3 and the object holds the third row.
                ' With no rows, it returns 0 and the fields keep their previous values.
                While Lector.Read()
                    FillRecordFromDataReader(Lector)
                    InicializaRegistro()
                    Registros += 1
                End While
            Catch ex As MySqlException
                RaiseEvent EstatusChanged("")
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged("")
                Throw ex
            Finally
                If Lector IsNot Nothing Then
                    Lector.Close()
                End If
                If Comando IsNot Nothing Then
                    Comando.Dispose()
                End If
                If Conexión IsNot Nothing Then
                    Conexión.Dispose()
                End If
            End Try
            RaiseEvent EstatusChanged("")
            Return Registros
        End Function

        ''' <summary>
        ''' Llena éste registro desde un MySqlDataReader.
        ''' </summary>
        ''' <param name="DataReader">MySqlDataReader posicionado en el renglón a leer.</param>
        Public Sub FillRecordFromDataReader(DataReader As MySqlDataReader)
            ' A field whose column is NULL keeps its prior value, whether that is the constructor
            ' default or the value from an earlier row, instead of being reset. The reader must
            ' expose every named column, or the lookup by name fails.
            If Not IsDBNull(DataReader(NombreColumnSucursal)) Then
                Sucursal = CStr(DataReader(NombreColumnSucursal))
            End If
            ' Tipo is converted to Short and Renglón to Integer. The quantity and all amounts are
            ' converted to Decimal.
            If Not IsDBNull(DataReader(NombreColumnTipo)) Then
                Tipo = CShort(DataReader(NombreColumnTipo))
            End If
            If Not IsDBNull(DataReader(NombreColumnFolio)) Then
                Folio = CStr(DataReader(NombreColumnFolio))
            End If
            If Not IsDBNull(DataReader(NombreColumnProveedor)) Then
                Proveedor = CStr(DataReader(NombreColumnProveedor))
            End If
            If Not IsDBNull(DataReader(NombreColumnRenglón)) Then
                Renglón = CInt(DataReader(NombreColumnRenglón))
            End If
            If Not IsDBNull(DataReader(NombreColumnCantidad)) Then
                Cantidad = CDec(DataReader(NombreColumnCantidad))
            End If
            If Not IsDBNull(DataReader(NombreColumnUnidad)) Then
                Unidad = CStr(DataReader(NombreColumnUnidad))
            End If
            ' The article fills itself from the same reader row, so the SELECT used must include
            ' the article's columns alongside this table's columns.
            Artículo.FillRecordFromDataReader(DataReader)
            If Not IsDBNull(DataReader(NombreColumnDescripción)) Then
                Descripción = CStr(DataReader(NombreColumnDescripción))
            End If
            If Not IsDBNull(DataReader(NombreColumnSubTotalUnitario)) Then
                SubTotalUnitario = CDec(DataReader(NombreColumnSubTotalUnitario))
            End If
            If Not IsDBNull(DataReader(NombreColumnImpuestoUnitario)) Then
                ImpuestoUnitario = CDec(DataReader(NombreColumnImpuestoUnitario))
            End If
            If Not IsDBNull(DataReader(NombreColumnSubTotalTotal)) Then
                SubTotalTotal = CDec(DataReader(NombreColumnSubTotalTotal))
            End If
            If Not IsDBNull(DataReader(NombreColumnImpuestoTotal)) Then
                ImpuestoTotal = CDec(DataReader(NombreColumnImpuestoTotal))
            End If
            If Not IsDBNull(DataReader(NombreColumnTotal)) Then
                Total = CDec(DataReader(NombreColumnTotal))
            End If
        End Sub
#End Region

#Region "DeleteRecord"
        ''' <summary>
        ''' Obtiene la sentencia SQL DELETE de éste registro.
        ''' </summary>
        ''' <returns>String</returns>
        Public Shared Function GetSentenciaDelete() As String
            ' The row is identified by the same four key columns used in the UPDATE WHERE clause,
            ' but here the parameters have no suffix.
            Return "DELETE FROM comren WHERE cren_suc=@cren_suc AND cren_tip=@cren_tip AND cren_fol=@cren_fol AND cren_ren=@cren_ren"
        End Function

        ''' <summary>
        ''' Elimina éste registro de la base de datos.
        ''' </summary>
        ''' <returns>Número de registros eliminados.</returns>
        Public Function DeleteRecord() As Integer
            ' Key parameters are bound from the current values, not from RegistroOriginal. If
            ' branch, type, folio or line number were edited and not saved, the delete targets the
            ' edited key. A return of 0 means no row matched.
            Dim Registros As Integer
            Dim Sentencia As String
            RaiseEvent EstatusChanged("")
            Registros = 0
            Sentencia = GetSentenciaDelete()
            ' The statement is a fixed literal, so this branch is always entered. The connection
            ' and the bound command are created inside it, before the try block opens the
            ' connection.
            If Sentencia <> "" Then
                Dim Conexión As MySqlConnection = New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
                Dim Transacción As MySqlTransaction = Nothing
                Dim Comando As MySqlCommand = New MySqlCommand(Sentencia, Conexión, Transacción)
                Comando.Parameters.Clear()
                AddParámetros(Comando, Me, "")
                Try
                    Conexión.Open()
                    Transacción = Conexión.BeginTransaction()
                    Registros = Comando.ExecuteNonQuery()
                    ' The snapshot is not touched after a delete, so RegistroOriginal still
                    ' reflects the last read or write.
                    Transacción.Commit()
                Catch ex As MySqlException
                    If Transacción IsNot Nothing Then
                        Transacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged("")
                    Throw ex
                Catch ex As Exception
                    If Transacción IsNot Nothing Then
                        Transacción.Rollback()
                    End If
                    RaiseEvent EstatusChanged("")
                    Throw ex
                Finally
                    If Comando IsNot Nothing Then
                        Comando.Dispose()
                    End If
                    If Transacción IsNot Nothing Then
                        Transacción.Dispose()
                    End If
                    If Conexión IsNot Nothing Then
                        Conexión.Dispose()
                    End If
                End Try
            End If
            ' This is raised on every normal exit. Error paths raise their own status before
            ' rethrowing.
            RaiseEvent EstatusChanged("")
            Return Registros
        End Function
#End Region

    End Class
End Namespace
