' Maps one sales-document line between this object and the venren table over MySQL. FillRecord
' loads rows through GetSentenciaSelect and FillRecordFromDataReader. AddRecord, UpdateRecord and
' DeleteRecord write rows, each in its own connection and transaction, with values bound by
' AddParámetros. After each successful load, insert or update, InicializaRegistro stores a clone
' in RegistroOriginal. GetSentenciaUpdate compares the fields against that snapshot to build a SET
' list of changed columns and a WHERE on the original key values. EstatusChanged reports a
' progress text, an error text on failure, and an empty string when an operation finishes.
Imports ZenriTor.JALRINIX.Módulos

Namespace Database.Módulos.Ventas.Documentos.Renglones

    Public Class Registro
        Inherits Estructura

        ''' <summary>
        ''' Raised with a progress message when an operation starts and with
        ''' Mensaje_ErrorEnSentenciaSQL just before an exception is rethrown. It is raised with an
        ''' empty string only when the operation completes without an exception.
        ''' </summary>
        Public Event EstatusChanged(Estatus As String)

        ''' <summary>
        ''' Snapshot of the values last read from or written to the database. It is Nothing until
        ''' InicializaRegistro runs, and GetSentenciaUpdate and UpdateRecord dereference it, so
        ''' updating a fresh instance needs a prior load, insert or InicializaRegistro call.
        ''' </summary>
        Private _RegistroOriginal As Registro
        Public Property RegistroOriginal() As Registro
            Get
                Return _RegistroOriginal
            End Get
            Set(Value As Registro)
                _RegistroOriginal = Value
            End Set
        End Property

        ''' <summary>
        ''' Sets every field to an empty or zero default and creates an Artículo instance, so
        ''' binding and diffing can read Artículo.Código. Fields that FillRecordFromDataReader finds
        ''' as DBNull keep these defaults.
        ''' </summary>
        Public Sub New()
            MyBase.New()

            Sucursal = vbNullString
            Tipo = 0
            Folio = vbNullString
            Cliente = vbNullString
            Renglón = 0
            Cantidad = 0
            Unidad = vbNullString
            Artículo = New ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.Registro
            Descripción = vbNullString
            SubTotalUnitario = 0.0
            ImpuestoUnitario = 0.0
            SubTotalTotal = 0.0
            Descuento = 0.0
            ImpuestoTotal = 0.0
            Total = 0.0
            ISRRetenido = 0
            IVARetenido = 0
            CostoUnitario = 0
            CostoTotal = 0

        End Sub

        ''' <summary>
        ''' Builds a new instance, copies every field into it and replaces whatever Destino
        ''' referenced. Because Destino is ByRef, the caller's variable ends up pointing at the new
        ''' copy; for a property argument such as RegistroOriginal, VB copies the value back. The
        ''' article is copied through its own Clonar call rather than by assigning the reference.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Renglones.Registro)

            Destino = New ZenriTor.JALRINIX.Database.Módulos.Ventas.Documentos.Renglones.Registro

            With Destino
                .Sucursal = Sucursal
                .Tipo = Tipo
                .Folio = Folio
                .Cliente = Cliente
                .Renglón = Renglón
                .Cantidad = Cantidad
                .Unidad = Unidad
                Artículo.Clonar(.Artículo)
                .Descripción = Descripción
                .SubTotalUnitario = SubTotalUnitario
                .ImpuestoUnitario = ImpuestoUnitario
                .SubTotalTotal = SubTotalTotal
                .Descuento = Descuento
                .ImpuestoTotal = ImpuestoTotal
                .Total = Total
                .ISRRetenido = ISRRetenido
                .IVARetenido = IVARetenido
                .CostoUnitario = CostoUnitario
                .CostoTotal = CostoTotal
            End With

        End Sub

        ''' <summary>
        ''' Resets the change-tracking baseline, so GetSentenciaUpdate returns an empty string until
        ''' a field changes again. It is called after each row FillRecord reads and after successful
        ''' insert and update commits.
        ''' </summary>
        Public Sub InicializaRegistro()
            Clonar(RegistroOriginal)
        End Sub

        ''' <summary>
        ''' Column definitions (header, source field, alignment, format) for a record-finder grid,
        ''' in display order. Cost fields are not included. Integer, quantity and money columns each
        ''' use their own format constant, and numeric columns are right-aligned.
        ''' </summary>
        Overloads Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of ZenriTor.Core.Database.Bases.Columna)

            Dim ListaColumnas As New List(Of ZenriTor.Core.Database.Bases.Columna)

            ListaColumnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Sucursal", .Campo = vren_suc, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Centro, .Formato = vbNullString})
            ListaColumnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Tipo", .Campo = vren_tip, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = FormatoEnteros})
            ListaColumnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Folio", .Campo = vren_fol, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Centro, .Formato = vbNullString})
            ListaColumnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Cliente", .Campo = vren_cli, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Centro, .Formato = vbNullString})
            ListaColumnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Renglón", .Campo = vren_ren, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = FormatoEnteros})
            ListaColumnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Cantidad", .Campo = vren_can, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = FormatoCantidades})
            ListaColumnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Unidad", .Campo = vren_uni, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Centro, .Formato = vbNullString})
            ListaColumnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Artículo", .Campo = vren_art, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Centro, .Formato = vbNullString})
            ListaColumnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Descripción", .Campo = vren_des, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Centro, .Formato = vbNullString})
            ListaColumnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = "SubtotalUnitario", .Campo = vren_sub_uni, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = FormatoNumeros})
            ListaColumnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Impuesto Unitario", .Campo = vren_imp_uni, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = FormatoNumeros})
            ListaColumnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = "SubTotal Total", .Campo = vren_sub_tot, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = FormatoNumeros})
            ListaColumnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Descuento", .Campo = vren_dsc, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = FormatoNumeros})
            ListaColumnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Impuesto Total", .Campo = vren_imp_tot, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = FormatoNumeros})
            ListaColumnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = "ISR Retenido", .Campo = vren_isr_ret, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = FormatoNumeros})
            ListaColumnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = "IVA Retenido", .Campo = vren_iva_ret, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = FormatoNumeros})
            ListaColumnas.Add(New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Total", .Campo = vren_tot, .Alineación = ZenriTor.Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = FormatoNumeros})

            Return ListaColumnas

        End Function

        ''' <summary>
        ''' Binds all 19 values of Objeto, each named by its p constant plus Sufijo. The suffix lets
        ''' two records share one command without name clashes: UpdateRecord binds the snapshot with
        ''' Sufijo_Original for the WHERE and the current values with no suffix for the SET. The
        ''' article is bound by its code under the pCódigo name from the Artículos module.
        ''' </summary>
        Overloads Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
            With Objeto
                MySqlComando.Parameters.AddWithValue(pSucursal & Sufijo, .Sucursal)
                MySqlComando.Parameters.AddWithValue(pTipo & Sufijo, .Tipo)
                MySqlComando.Parameters.AddWithValue(pFolio & Sufijo, .Folio)
                MySqlComando.Parameters.AddWithValue(pCliente & Sufijo, .Cliente)
                MySqlComando.Parameters.AddWithValue(pRenglón & Sufijo, .Renglón)
                MySqlComando.Parameters.AddWithValue(pCantidad & Sufijo, .Cantidad)
                MySqlComando.Parameters.AddWithValue(pUnidad & Sufijo, .Unidad)
                MySqlComando.Parameters.AddWithValue(ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.pCódigo & Sufijo, .Artículo.Código)
                MySqlComando.Parameters.AddWithValue(pDescripción & Sufijo, .Descripción)
                MySqlComando.Parameters.AddWithValue(pSubtotalUnitario & Sufijo, .SubTotalUnitario)
                MySqlComando.Parameters.AddWithValue(pImpuestoUnitario & Sufijo, .ImpuestoUnitario)
                MySqlComando.Parameters.AddWithValue(pSubtotalTotal & Sufijo, .SubTotalTotal)
                MySqlComando.Parameters.AddWithValue(pDescuento & Sufijo, .Descuento)
                MySqlComando.Parameters.AddWithValue(pImpuestoTotal & Sufijo, .ImpuestoTotal)
                MySqlComando.Parameters.AddWithValue(pTotal & Sufijo, .Total)
                MySqlComando.Parameters.AddWithValue(pISRRetenido & Sufijo, .ISRRetenido)
                MySqlComando.Parameters.AddWithValue(pIVARetenido & Sufijo, .IVARetenido)
                MySqlComando.Parameters.AddWithValue(pCostoUnitario & Sufijo, .CostoUnitario)
                MySqlComando.Parameters.AddWithValue(pCostoTotal & Sufijo, .CostoTotal)

            End With

        End Sub

        ''' <summary>
        ''' The default field list names the same 19 columns that FillRecordFromDataReader reads by
        ''' name, so a reader from a narrower list must not be passed to that method. The text is
        ''' assembled as SELECT fields FROM venren and handed to the shared builder with Parámetros
        ''' for MySQL.
        ''' </summary>
        Overloads Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "vren_suc,vren_tip,vren_fol,vren_cli,vren_ren,vren_can,vren_uni,vren_art,vren_des,vren_sub_uni,vren_imp_uni,vren_sub_tot,vren_dsc,vren_imp_tot,vren_tot,vren_isr_ret,vren_iva_ret,vren_cos_uni,vren_cos_tot",
                                                     Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(sqlSELECT & ListaCampos & sqlFROM & "venren", Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        Overloads Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = "vren_suc AS Sucursal,vren_tip AS Tipo,vren_fol AS Folio,vren_cli AS Cliente,vren_ren AS Renglón,vren_can AS Cantidad,vren_uni AS Unidad,vren_art AS Artículo," &
                                                                  "vren_des AS Descripción,vren_sub_uni AS SubTotalUnitario,vren_imp_uni AS ImpuestoUnitario,vren_sub_tot AS SubTotalTotal,vren_dsc AS Descuento,vren_imp_tot AS ImpuestoTotal,vren_isr_ret AS ISRRetenido," &
                                                                  "vren_iva_ret AS IVARetenido,vren_tot AS Total",
                                                                  Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
            Return vbNullString
        End Function

        ''' <summary>
        ''' Report query that joins venren to invart on the article code to get its name, and to
        ''' vendoc on branch, type and folio so the client comes from the document header. It also
        ''' joins vencli to get the client's name. Aliases are the p constants with dots turned into
        ''' underscores, since an unquoted alias cannot contain a dot. Rows are filtered with
        ''' MóduloVentas and sorted by pFolio, then by line.
        ''' </summary>
        Overloads Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(sqlSELECT & "vren_suc AS " & pSucursal.Replace(".", "_") & ",vren_tip AS " & pTipo.Replace(".", "_") & ",vren_fol AS " & pFolio.Replace(".", "_") & ",vendoc.vdoc_cli AS " & pCliente.Replace(".", "_") & ",vencli.vcli_nom_fis AS " & vcli_nom & ",vren_ren AS " & vren_ren & ",vren_can AS " & pCantidad.Replace(".", "_") & "," &
                                "vren_uni AS " & pUnidad.Replace(".", "_") & ",invart.iart_cod AS " & ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.pCódigo.Replace(".", "_") & ",invart.iart_nom AS " & ZenriTor.JALRINIX.Database.Módulos.Inventarios.Artículos.pNombre.Replace(".", "_") & ",vren_des AS " & pDescripción.Replace(".", "_") & "," &
                                "vren_sub_uni AS " & pSubtotalUnitario.Replace(".", "_") & ",vren_imp_uni AS " & pImpuestoUnitario.Replace(".", "_") & ",vren_sub_tot AS " & pSubtotalTotal.Replace(".", "_") & ",vren_dsc AS " & pDescuento.Replace(".", "_") & ",vren_imp_tot AS " & pImpuestoTotal.Replace(".", "_") & "," &
                                "vren_isr_ret AS " & vren_isr_ret & ",vren_iva_ret AS " & vren_iva_ret & ",vren_tot AS " & pTotal.Replace(".", "_") & ",vren_uds AS " & vren_uds & sqlFROM & "venren" & sqlJOIN & "invart ON iart_cod=vren_art" &
                                sqlJOIN & "vendoc ON vdoc_suc=vren_suc AND vdoc_tip=vren_tip AND vdoc_fol=vren_fol" & sqlJOIN & "vencli ON vcli_cod=vdoc_cli" & sqlWHERE & MóduloVentas & sqlORDERBY & pFolio & "," & vren_ren, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        ''' <summary>
        ''' The column list and the @ placeholder list both hold 19 entries in the same order, so
        ''' adding a column means extending both. Each placeholder must match a name that
        ''' AddParámetros produces with an empty suffix.
        ''' </summary>
        Overloads Shared Function GetSentenciaInsert() As String
            Return sqlINSERT_INTO & "venren(" &
                   vren_suc & "," &
                   vren_tip & "," &
                   vren_fol & "," &
                   vren_cli & "," &
                   vren_ren & "," &
                   vren_can & "," &
                   vren_uni & "," &
                   vren_art & "," &
                   vren_des & "," &
                   vren_sub_uni & "," &
                   vren_imp_uni & "," &
                   vren_sub_tot & "," &
                   vren_dsc & "," &
                   vren_imp_tot & "," &
                   vren_tot & "," &
                   vren_isr_ret & "," &
                   vren_iva_ret & "," &
                   vren_cos_uni & "," &
                   vren_cos_tot &
                   ")" & sqlVALUES &
                   "(@vren_suc,@vren_tip,@vren_fol,@vren_cli,@vren_ren,@vren_can,@vren_uni,@vren_art,@vren_des,@vren_sub_uni,@vren_imp_uni,@vren_sub_tot,@vren_dsc,@vren_imp_tot,@vren_tot,@vren_isr_ret,@vren_iva_ret,@vren_cos_uni,@vren_cos_tot" &
                   ")"
        End Function

        ''' <summary>
        ''' The key is branch, type, folio and line, with no client. DeleteRecord binds these
        ''' without a suffix, so the current field values, not the snapshot, choose the row.
        ''' </summary>
        Overloads Shared Function GetSentenciaDelete() As String
            Return sqlDELETE_FROM & vren_suc & " = @" & pSucursal & " AND " & vren_tip & " = @" & pTipo & " AND " & vren_fol & " = @" & pFolio & " AND " & vren_ren & " = @" & pRenglón
        End Function

        Overloads Function GetSentenciaUpdate() As String

            Dim Sentencia As String = vbNullString

            ' This guard repeats the per-field checks below, and both must cover the same fields.
            ' The Substring after them assumes at least one assignment, with its trailing comma,
            ' was appended.
            If Not Sucursal = _RegistroOriginal.Sucursal OrElse
               Not Tipo = _RegistroOriginal.Tipo OrElse
               Not Folio = _RegistroOriginal.Folio OrElse
               Not Cliente = _RegistroOriginal.Cliente OrElse
               Not Renglón = _RegistroOriginal.Renglón OrElse
               Not Cantidad = _RegistroOriginal.Cantidad OrElse
               Not Unidad = _RegistroOriginal.Unidad OrElse
               Not Artículo.Código = _RegistroOriginal.Artículo.Código OrElse
               Not Descripción = _RegistroOriginal.Descripción OrElse
               Not SubTotalUnitario = _RegistroOriginal.SubTotalUnitario OrElse
               Not ImpuestoUnitario = _RegistroOriginal.ImpuestoUnitario OrElse
               Not SubTotalTotal = _RegistroOriginal.SubTotalTotal OrElse
               Not Descuento = _RegistroOriginal.Descuento OrElse
               Not ImpuestoTotal = _RegistroOriginal.ImpuestoTotal OrElse
               Not Total = _RegistroOriginal.Total OrElse
               Not ISRRetenido = _RegistroOriginal.ISRRetenido OrElse
               Not IVARetenido = RegistroOriginal.IVARetenido OrElse
               Not CostoUnitario = _RegistroOriginal.CostoUnitario OrElse
               Not CostoTotal = _RegistroOriginal.CostoTotal Then

                ' The SET placeholders are literal @vren_ names, while AddParámetros names its
                ' values from the p constants. The two naming schemes must agree for each changed
                ' field to receive a value.
                Sentencia = sqlUPDATE & "venren" & sqlSET

                If Not Sucursal = _RegistroOriginal.Sucursal Then
                    Sentencia &= vren_suc & " = @vren_suc,"
                End If
                If Not Tipo = _RegistroOriginal.Tipo Then
                    Sentencia &= vren_tip & " = @vren_tip,"
                End If
                If Not Folio = _RegistroOriginal.Folio Then
                    Sentencia &= vren_fol & " = @vren_fol,"
                End If
                If Not Cliente = _RegistroOriginal.Cliente Then
                    Sentencia &= vren_cli & " = @vren_cli,"
                End If
                If Not Renglón = _RegistroOriginal.Renglón Then
                    Sentencia &= vren_ren & " = @vren_ren,"
                End If
                If Not Cantidad = _RegistroOriginal.Cantidad Then
                    Sentencia &= vren_can & " = @vren_can,"
                End If
                If Not Unidad = _RegistroOriginal.Unidad Then
                    Sentencia &= vren_uni & " = @vren_uni,"
                End If
                ' The article is compared by code only, so changes to other article properties do
                ' not count as a change to the line.
                If Not Artículo.Código = _RegistroOriginal.Artículo.Código Then
                    Sentencia &= vren_art & " = @vren_art,"
                End If
                If Not Descripción = _RegistroOriginal.Descripción Then
                    Sentencia &= vren_des & " = @vren_des,"
                End If
                If Not SubTotalUnitario = _RegistroOriginal.SubTotalUnitario Then
                    Sentencia &= vren_sub_uni & " = @vren_sub_uni,"
                End If
                If Not ImpuestoUnitario = _RegistroOriginal.ImpuestoUnitario Then
                    Sentencia &= vren_imp_uni & " = @vren_imp_uni,"
                End If
                If Not SubTotalTotal = _RegistroOriginal.SubTotalTotal Then
                    Sentencia &= vren_sub_tot & " = @vren_sub_tot,"
                End If
                If Not Descuento = _RegistroOriginal.Descuento Then
                    Sentencia &= vren_dsc & " = @vren_dsc,"
                End If
                If Not ImpuestoTotal = _RegistroOriginal.ImpuestoTotal Then
                    Sentencia &= vren_imp_tot & " = @vren_imp_tot,"
                End If
                If Not Total = _RegistroOriginal.Total Then
                    Sentencia &= vren_tot & " = @vren_tot,"
                End If
                If Not ISRRetenido = _RegistroOriginal.ISRRetenido Then
                    Sentencia &= vren_isr_ret & " = @vren_isr_ret,"
                End If
                If Not IVARetenido = _RegistroOriginal.IVARetenido Then
                    Sentencia &= vren_iva_ret & " = @vren_iva_ret,"
                End If
                If Not CostoUnitario = _RegistroOriginal.CostoUnitario Then
                    Sentencia &= vren_cos_uni & " = @vren_cos_uni,"
                End If
                If Not CostoTotal = _RegistroOriginal.CostoTotal Then
                    Sentencia &= vren_cos_tot & " = @vren_cos_tot,"
                End If
                ' Drops the comma that follows the last appended assignment.
                Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)
                ' The row is located by its original key values, so Sucursal, Tipo, Folio, Cliente
                ' or Renglón can themselves be changed in the SET list. UpdateRecord binds these
                ' suffixed values from _RegistroOriginal using Sufijo_Original.
                Sentencia &= " WHERE " &
                             vren_suc & " = @" & pSucursal & Sufijo_Original & " AND " &
                             vren_tip & " = @" & pTipo & Sufijo_Original & " AND " &
                             vren_fol & " = @" & pFolio & Sufijo_Original & " AND " &
                             vren_cli & " = @" & pCliente & Sufijo_Original & " AND " &
                             vren_ren & " = @" & pRenglón & Sufijo_Original

            End If

            Return Sentencia

        End Function

        ''' <summary>
        ''' Runs the select with Parámetros and loads each returned row into this instance, taking a
        ''' new snapshot after each one. With several rows the fields end up holding the last row.
        ''' The return value is the number of rows read; with 0 rows the fields stay unchanged.
        ''' </summary>
        Overloads Function FillRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer

            RaiseEvent EstatusChanged("Recuperando Registro...")

            Dim Instrucción As String

            FillRecord = 0
            Instrucción = GetSentenciaSelect(sqlLIMIT_1, Parámetros)

            ' Each call opens its own connection, built from the shared EstructuraGlobal
            ' connection string.
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Instrucción, MySqlConexión)
            Dim DataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

            Try

                MySqlConexión.Open()
                ' CommandBehavior.CloseConnection closes the connection when the reader closes in
                ' Finally. Finally disposes the connection too, for when no reader was created.
                DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                While DataReader.Read

                    FillRecordFromDataReader(DataReader)
                    ' The snapshot is taken right after the fill, so the loaded row becomes the
                    ' baseline for the next UpdateRecord.
                    InicializaRegistro()
                    FillRecord += 1

                End While

            Catch ex As MySql.Data.MySqlClient.MySqlException

                ' The status switches to the error message and the exception goes back to the
                ' caller, so the final empty status is not raised.
                RaiseEvent EstatusChanged(Mensaje_ErrorEnSentenciaSQL)
                Throw ex

            Catch ex As Exception

                ' Any other exception gets the same status message before it is rethrown.
                RaiseEvent EstatusChanged(Mensaje_ErrorEnSentenciaSQL)
                Throw ex

            Finally

                If Not DataReader Is Nothing Then DataReader.Close()
                If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()

            End Try

            RaiseEvent EstatusChanged(vbNullString)

        End Function

        ''' <summary>
        ''' Reads each column by name from the current row. A DBNull leaves the field at its
        ''' previous value, so on a fresh instance a NULL vren_dsc leaves Descuento at 0. Every
        ''' column read here must be present in the result set, or the lookup fails. Money and
        ''' quantity columns are converted with CDec, Tipo to Short and Renglón to Integer.
        ''' </summary>
        Overloads Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)

            If Not IsDBNull(DataReader(vren_suc)) Then
                Sucursal = CStr(DataReader(vren_suc))
            End If

            If Not IsDBNull(DataReader(vren_tip)) Then
                Tipo = CType(DataReader(vren_tip), Short)
            End If

            If Not IsDBNull(DataReader(vren_fol)) Then
                Folio = CStr(DataReader(vren_fol))
            End If

            If Not IsDBNull(DataReader(vren_cli)) Then
                Cliente = CStr(DataReader(vren_cli))
            End If

            If Not IsDBNull(DataReader(vren_ren)) Then
                Renglón = CInt(DataReader(vren_ren))
            End If

            If Not IsDBNull(DataReader(vren_can)) Then
                Cantidad = CDec(DataReader(vren_can))
            End If

            If Not IsDBNull(DataReader(vren_uni)) Then
                Unidad = CStr(DataReader(vren_uni))
            End If

            ' The line's select (venren alone) carries the article's code only.
            If Not IsDBNull(DataReader(vren_art)) Then Artículo.Código = CStr(DataReader(vren_art))

            If Not IsDBNull(DataReader(vren_des)) Then
                Descripción = CStr(DataReader(vren_des))
            End If

            If Not IsDBNull(DataReader(vren_sub_uni)) Then
                SubTotalUnitario = CDec(DataReader(vren_sub_uni))
            End If

            If Not IsDBNull(DataReader(vren_imp_uni)) Then
                ImpuestoUnitario = CDec(DataReader(vren_imp_uni))
            End If

            If Not IsDBNull(DataReader(vren_sub_tot)) Then
                SubTotalTotal = CDec(DataReader(vren_sub_tot))
            End If

            If Not IsDBNull(DataReader(vren_dsc)) Then
                Descuento = CDec(DataReader(vren_dsc))
            End If

            If Not IsDBNull(DataReader(vren_imp_tot)) Then
                ImpuestoTotal = CDec(DataReader(vren_imp_tot))
            End If

            If Not IsDBNull(DataReader(vren_tot)) Then
                Total = CDec(DataReader(vren_tot))
            End If

            If Not IsDBNull(DataReader(vren_isr_ret)) Then
                ISRRetenido = CDec(DataReader(vren_isr_ret))
            End If

            If Not IsDBNull(DataReader(vren_iva_ret)) Then
                IVARetenido = CDec(DataReader(vren_iva_ret))
            End If

            If Not IsDBNull(DataReader(vren_cos_uni)) Then
                CostoUnitario = CDec(DataReader(vren_cos_uni))
            End If

            If Not IsDBNull(DataReader(vren_cos_tot)) Then
                CostoTotal = CDec(DataReader(vren_cos_tot))
            End If

        End Sub

        ''' <summary>
        ''' Inserts the current values as a new venren row inside a transaction and returns the
        ''' affected-row count from ExecuteNonQuery. After the commit the snapshot is reset, so a
        ''' later UpdateRecord diffs against what was inserted. On any exception, a transaction that
        ''' was started is rolled back, the error status is raised and the exception is rethrown.
        ''' </summary>
        Overloads Function AddRecord() As Integer

            RaiseEvent EstatusChanged(Mensaje_AgregandoRegistro)

            Dim Instrucción As String

            AddRecord = 0
            Instrucción = vbNullString

            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlManejadorTransacciones As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Instrucción, MySqlConexión, MySqlManejadorTransacciones)

            Try

                MySqlConexión.Open()

                MySqlManejadorTransacciones = MySqlConexión.BeginTransaction

                Instrucción = GetSentenciaInsert()

                If Not Instrucción = vbNullString Then

                    MySqlComando.CommandText = Instrucción
                    MySqlComando.Parameters.Clear()

                    AddParámetros(MySqlComando, Me)
                    AddRecord = MySqlComando.ExecuteNonQuery()
                    MySqlManejadorTransacciones.Commit()

                    InicializaRegistro()

                Else
                    ' Reached only if the insert statement comes back empty; the return value then
                    ' stays 0.
                    MySqlManejadorTransacciones.Rollback()
                End If

            Catch ex As MySql.Data.MySqlClient.MySqlException

                If Not MySqlManejadorTransacciones Is Nothing Then MySqlManejadorTransacciones.Rollback()
                RaiseEvent EstatusChanged(Mensaje_ErrorEnSentenciaSQL)
                Throw ex

            Catch ex As Exception

                If Not MySqlManejadorTransacciones Is Nothing Then MySqlManejadorTransacciones.Rollback()
                RaiseEvent EstatusChanged(Mensaje_ErrorEnSentenciaSQL)
                Throw ex

            Finally

                ' Disposal runs on both success and failure. The transaction is disposed after its
                ' commit or rollback and before the connection.
                If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
                If Not MySqlManejadorTransacciones Is Nothing Then MySqlManejadorTransacciones.Dispose()
                If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()

            End Try

            RaiseEvent EstatusChanged(vbNullString)

        End Function

        ''' <summary>
        ''' Applies the diff from GetSentenciaUpdate inside a transaction. When nothing changed, the
        ''' empty statement leads to a rollback and a return value of 0 without sending any SQL. On
        ''' success the snapshot is reset to the saved values, so a second call without edits does
        ''' nothing.
        ''' </summary>
        Overloads Function UpdateRecord() As Integer

            RaiseEvent EstatusChanged(Mensaje_ActualizandoRegistro)

            Dim Instrucción As String

            UpdateRecord = 0
            Instrucción = vbNullString

            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlManejadorTransacciones As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Instrucción, MySqlConexión, MySqlManejadorTransacciones)

            Try

                MySqlConexión.Open()

                MySqlManejadorTransacciones = MySqlConexión.BeginTransaction

                Instrucción = GetSentenciaUpdate()

                If Not Instrucción = vbNullString Then

                    MySqlComando.CommandText = Instrucción
                    MySqlComando.Parameters.Clear()

                    ' Both bindings are needed. The suffixed snapshot values feed the WHERE, which
                    ' locates the row as it was loaded, and the unsuffixed current values feed the
                    ' SET.
                    AddParámetros(MySqlComando, _RegistroOriginal, Sufijo_Original)
                    AddParámetros(MySqlComando, Me)
                    UpdateRecord = MySqlComando.ExecuteNonQuery()
                    MySqlManejadorTransacciones.Commit()

                    InicializaRegistro()

                Else
                    MySqlManejadorTransacciones.Rollback()
                End If

            Catch ex As MySql.Data.MySqlClient.MySqlException

                If Not MySqlManejadorTransacciones Is Nothing Then MySqlManejadorTransacciones.Rollback()
                RaiseEvent EstatusChanged(Mensaje_ErrorEnSentenciaSQL)
                Throw ex

            Catch ex As Exception

                If Not MySqlManejadorTransacciones Is Nothing Then MySqlManejadorTransacciones.Rollback()
                RaiseEvent EstatusChanged(Mensaje_ErrorEnSentenciaSQL)
                Throw ex

            Finally

                If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
                If Not MySqlManejadorTransacciones Is Nothing Then MySqlManejadorTransacciones.Dispose()
                If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()

            End Try

            RaiseEvent EstatusChanged(vbNullString)

        End Function

        ''' <summary>
        ''' Deletes the row keyed by the current branch, type, folio and line and returns the
        ''' affected-row count, which is 0 if no row matched. The snapshot is not reset afterwards,
        ''' so the instance still holds the deleted values.
        ''' </summary>
        Overloads Function DeleteRecord() As Integer

            RaiseEvent EstatusChanged(Mensaje_EliminandoRegistro)

            Dim Instrucción As String

            DeleteRecord = 0
            Instrucción = GetSentenciaDelete()

            If Not Instrucción = vbNullString Then

                Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlManejadorTransacciones As MySql.Data.MySqlClient.MySqlTransaction = Nothing
                Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Instrucción, MySqlConexión, MySqlManejadorTransacciones)

                ' All fields are bound, but only the key fields appear in the statement. Binding
                ' happens before the connection opens, so a failure here is outside the Try.
                MySqlComando.Parameters.Clear()
                AddParámetros(MySqlComando, Me)

                Try

                    MySqlConexión.Open()
                    MySqlManejadorTransacciones = MySqlConexión.BeginTransaction
                    DeleteRecord = MySqlComando.ExecuteNonQuery()
                    MySqlManejadorTransacciones.Commit()

                Catch ex As MySql.Data.MySqlClient.MySqlException

                    If Not MySqlManejadorTransacciones Is Nothing Then MySqlManejadorTransacciones.Rollback()
                    RaiseEvent EstatusChanged(Mensaje_ErrorEnSentenciaSQL)
                    Throw ex

                Catch ex As Exception

                    If Not MySqlManejadorTransacciones Is Nothing Then MySqlManejadorTransacciones.Rollback()
                    RaiseEvent EstatusChanged(Mensaje_ErrorEnSentenciaSQL)
                    Throw ex

                Finally

                    If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
                    If Not MySqlManejadorTransacciones Is Nothing Then MySqlManejadorTransacciones.Dispose()
                    If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()

                End Try

            End If

            ' Reached only when no exception escaped; clears the status text.
            RaiseEvent EstatusChanged(vbNullString)

        End Function

    End Class

End Namespace
