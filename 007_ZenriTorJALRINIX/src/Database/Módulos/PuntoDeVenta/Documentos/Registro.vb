Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database

Namespace Database.Módulos.PuntoDeVenta.Documentos
    ''' <summary>
    ''' Un ticket de punto de venta (tabla pvtadoc) con su nota de venta (Remisión) y su pago (Pago),
    ''' ambos documentos de venta. Escrito a partir de quienes lo usan: Colección, los formularios de
    ''' PuntoDeVenta, Módulos/WebService, Reportes, Templates e ImpresiónDirecta.
    ''' </summary>
    Public Class Registro
        Inherits Estructura

        ''' <summary>
        ''' AddRecord raises this with a status message before saving and on error, and with an
        ''' empty string after a successful save.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

        ''' <summary>
        ''' InicializaRegistro fills this snapshot through Clonar. Remisión and Pago are copied by
        ''' reference, so later changes to them also show up in the snapshot.
        ''' </summary>
        Public Property RegistroOriginal As Registro

#Region "Nombres de columnas que usan los filtros de los formularios"
        ''' <summary>
        ''' Each constant is a bare column name. A form builds its WHERE text by joining the
        ''' constant with a value.
        ''' </summary>
        Public Const FieldSucursal As String = "pvdoc_suc"
        Public Const FieldTipo As String = "pvdoc_tip"
        Public Const FieldReferenciaTipo As String = "pvdoc_ref_tip"
        Public Const FieldFecha As String = "pvdoc_fch"
        ''' <summary>
        ''' This names the same column as FieldFecha. A filter built from either constant acts on
        ''' the ticket date.
        ''' </summary>
        Public Const FieldFechaDeRegistro As String = "pvdoc_fch"
#End Region

        ''' <summary>
        ''' Every reference member gets a fresh empty object. FillRecordFromDataReader and the
        ''' reference assignments in AddRecord can then write into them without null checks.
        ''' </summary>
        Public Sub New()
            Sucursal = New Generales.Sucursales.Registro
            ReferenciaTipo = 0
            ReferenciaFolio = ""
            Caja = ""
            Tipo = New Configuración.Movimientos.Registro
            Folio = ""
            Fecha = Date.MinValue
            Nombre = ""
            Remisión = New Ventas.Documentos.Registro
            Pago = New Ventas.Documentos.Registro
        End Sub

        ''' <summary>Copia los datos del ticket; Remisión y Pago se comparten con el original.</summary>
        Public Sub Clonar(ByRef Destino As Registro)
            ' The ByRef target is always replaced by a new Registro. Sucursal and Tipo are deep
            ' copied through their own Clonar. The payment amounts are copied field by field.
            Destino = New Registro
            With Destino
                Sucursal.Clonar(.Sucursal)
                .ReferenciaTipo = ReferenciaTipo
                .ReferenciaFolio = ReferenciaFolio
                .Caja = Caja
                Tipo.Clonar(.Tipo)
                .Folio = Folio
                .Fecha = Fecha
                .Nombre = Nombre
                .PagoEfectivo = PagoEfectivo
                .PagoTarjeta = PagoTarjeta
                .PagoTransferencia = PagoTransferencia
                .PagoDébito = PagoDébito
                .PagoCambio = PagoCambio
                .Remisión = Remisión
                .Pago = Pago
            End With
        End Sub

        ''' <summary>
        ''' This is called after a load and after a commit, so the snapshot shows the last stored
        ''' state.
        ''' </summary>
        Public Sub InicializaRegistro()
            Clonar(RegistroOriginal)
        End Sub

        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
            With Objeto
                MySqlComando.Parameters.AddWithValue("@pvdoc_suc" & Sufijo, .Sucursal.Código)
                MySqlComando.Parameters.AddWithValue("@pvdoc_ref_tip" & Sufijo, .ReferenciaTipo)
                MySqlComando.Parameters.AddWithValue("@pvdoc_ref_fol" & Sufijo, .ReferenciaFolio)
                MySqlComando.Parameters.AddWithValue("@pvdoc_caj" & Sufijo, .Caja)
                MySqlComando.Parameters.AddWithValue("@pvdoc_tip" & Sufijo, .Tipo.Código)
                MySqlComando.Parameters.AddWithValue("@pvdoc_fol" & Sufijo, .Folio)
                MySqlComando.Parameters.AddWithValue("@pvdoc_fch" & Sufijo, .Fecha)
                MySqlComando.Parameters.AddWithValue("@pvdoc_nom" & Sufijo, .Nombre)
                MySqlComando.Parameters.AddWithValue("@pvdoc_pag_efe" & Sufijo, .PagoEfectivo)
                MySqlComando.Parameters.AddWithValue("@pvdoc_pag_tar" & Sufijo, .PagoTarjeta)
                MySqlComando.Parameters.AddWithValue("@pvdoc_pag_tb" & Sufijo, .PagoTransferencia)
                MySqlComando.Parameters.AddWithValue("@pvdoc_pag_td" & Sufijo, .PagoDébito)
                MySqlComando.Parameters.AddWithValue("@pvdoc_pag_cam" & Sufijo, .PagoCambio)
            End With
        End Sub

        ''' <summary>
        ''' The FROM text joins the ticket type. FillRecordFromDataReader reads pvcm_cod, so callers
        ''' that fill records from this query pass PreCampos rather than the default column list.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Estructura.ListaCampos, Optional ByVal Parámetros As Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect("SELECT " & ListaCampos & TicketsTextos.FromTickets, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySQL, True)
        End Function

        Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord, Optional ByVal Parámetros As Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect("SELECT " & ListaCamposForFindRecord & " FROM " & TableName, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySQL, True)
        End Function

        Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect("SELECT " & ListaCamposForReports & " FROM " & TableName, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySQL, True)
        End Function

        Public Shared Function GetSentenciaInsert() As String
            ' Each comma in the column list becomes ",@". For example, "a,b" gives "INSERT INTO
            ' pvtadoc (a,b) VALUES (@a,@b)". The list must therefore separate names with bare
            ' commas, and every name needs a parameter from AddParámetros.
            Return "INSERT INTO " & TableName & " (" & Estructura.ListaCampos & ") VALUES (@" & Estructura.ListaCampos.Replace(",", ",@") & ")"
        End Function

        ''' <summary>
        ''' Siguiente folio de ticket de la caja en la sucursal de trabajo: el mayor más uno, del día
        ''' cuando la foliación se reinicia diariamente. Sin comando abre su propia conexión.
        ''' </summary>
        Public Shared Function GetSiguienteCódigo(ByVal IniciarFoliaciónDiariamente As Boolean, ByVal Caja As String, ByVal MySqlComando As MySqlCommand) As String
            ' With daily numbering, DelDía is added, so the maximum only covers tickets dated on
            ' the server's current day.
            Dim Sentencia As String = TicketsTextos.SelectSiguienteFolio & If(IniciarFoliaciónDiariamente, TicketsTextos.DelDía, "")
            ' A caller's command is reused inside its transaction. Its CommandText and parameters
            ' are overwritten, so the caller has to rebuild them afterwards.
            Dim Propio As Boolean = MySqlComando Is Nothing
            If Propio Then
                MySqlComando = New MySqlCommand(Sentencia, New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString))
            End If
            Try
                MySqlComando.CommandText = Sentencia
                MySqlComando.Parameters.Clear()
                ' The branch comes from the global working branch, not from a ticket's Sucursal.
                MySqlComando.Parameters.AddWithValue("@pvdoc_suc", VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código)
                MySqlComando.Parameters.AddWithValue("@pvdoc_caj", Caja)
                If Propio Then MySqlComando.Connection.Open()
                ' The query always returns one row. With no matching tickets, IFNULL turns the
                ' maximum into 0, so the result is "1".
                Return CStr(MySqlComando.ExecuteScalar())
            Finally
                ' Only a command and connection created here are disposed. A caller's command
                ' stays open for its transaction.
                If Propio Then MySqlComando.Connection.Dispose() : MySqlComando.Dispose()
            End Try
        End Function

        ''' <summary>
        ''' A column holding NULL leaves the value set by the constructor unchanged.
        ''' </summary>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
            If Not IsDBNull(DataReader("pvdoc_suc")) Then Sucursal.Código = CStr(DataReader("pvdoc_suc"))
            If Not IsDBNull(DataReader("pvdoc_ref_tip")) Then ReferenciaTipo = CShort(DataReader("pvdoc_ref_tip"))
            If Not IsDBNull(DataReader("pvdoc_ref_fol")) Then ReferenciaFolio = CStr(DataReader("pvdoc_ref_fol"))
            If Not IsDBNull(DataReader("pvdoc_caj")) Then Caja = CStr(DataReader("pvdoc_caj"))
            ' El tipo de ticket llega con sus columnas de pvtacfgmov (LEFT JOIN de GetSentenciaSelect).
            If Not IsDBNull(DataReader("pvcm_cod")) Then Tipo.FillRecordFromDataReader(DataReader)
            If Not IsDBNull(DataReader("pvdoc_fol")) Then Folio = CStr(DataReader("pvdoc_fol"))
            If Not IsDBNull(DataReader("pvdoc_fch")) Then Fecha = CDate(DataReader("pvdoc_fch"))
            If Not IsDBNull(DataReader("pvdoc_nom")) Then Nombre = CStr(DataReader("pvdoc_nom"))
            If Not IsDBNull(DataReader("pvdoc_pag_efe")) Then PagoEfectivo = CDec(DataReader("pvdoc_pag_efe"))
            If Not IsDBNull(DataReader("pvdoc_pag_tar")) Then PagoTarjeta = CDec(DataReader("pvdoc_pag_tar"))
            If Not IsDBNull(DataReader("pvdoc_pag_tb")) Then PagoTransferencia = CDec(DataReader("pvdoc_pag_tb"))
            If Not IsDBNull(DataReader("pvdoc_pag_td")) Then PagoDébito = CDec(DataReader("pvdoc_pag_td"))
            If Not IsDBNull(DataReader("pvdoc_pag_cam")) Then PagoCambio = CDec(DataReader("pvdoc_pag_cam"))
        End Sub

        ''' <summary>
        ''' Guarda en una transacción la nota de venta, el pago (aplicado a la nota) y el ticket, que
        ''' toma el siguiente folio de su caja y apunta a la nota por su tipo y folio.
        ''' </summary>
        Public Function AddRecord(ByVal IniciarFoliaciónDiariamente As Boolean, Optional ByVal NúmerosDeSerie As List(Of Global.ZenriTor.JALRINIX.Módulos.Inventarios.ListadoDeSeries) = Nothing) As Integer
            RaiseEvent EstatusChanged(Core.Database.Mensajes.GuardandoRegistroNuevo)
            Dim Registros As Integer = 0
            Dim MySqlConexión1 As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand("", MySqlConexión1)
            Try
                MySqlConexión1.Open()
                MySqlTransacción = MySqlConexión1.BeginTransaction()
                MySqlComando.Transaction = MySqlTransacción

                ' The note is created first. The next lines take the ticket's reference type and
                ' folio from Remisión as it stands after CreateDocument.
                Ventas.Documentos.Registro.CreateDocument(MySqlComando, Remisión, "", NúmerosDeSerie)
                ReferenciaTipo = CShort(Remisión.Tipo.Código)
                ReferenciaFolio = Remisión.Folio

                ' All writes share one command and one transaction, so the note, the payment and
                ' the ticket are committed or rolled back together.
                If Pago IsNot Nothing Then
                    ' El pago se aplica a la nota recién foliada: baja el saldo del cliente y el de la nota.
                    If Pago.Aplicaciones Is Nothing Then Pago.Aplicaciones = New Ventas.Aplicaciones.Colección
                    ' When no applications are given, one is built for the whole payment. For
                    ' example, Pago.Total 250 against a note balance of 250 gives a single
                    ' part-payment 1 of 250 with a previous balance of 250.
                    If Pago.Aplicaciones.Count = 0 Then
                        Pago.Aplicaciones.Add(New Ventas.Aplicaciones.Registro With {.Sucursal = Remisión.Sucursal.Código, .ReferenciaSucursal = Remisión.Sucursal.Código,
                                              .ReferenciaTipo = ReferenciaTipo, .ReferenciaCliente = Remisión.Cliente.Código, .Importe = CDec(Pago.Total),
                                              .NúmeroDeParcialidad = 1, .SaldoAnterior = CDec(Remisión.Saldo)})
                    End If
                    ' Every application, given or built, is pointed at the note's folio before the
                    ' payment is created.
                    For Each Aplicación In Pago.Aplicaciones
                        Aplicación.ReferenciaFolio = Remisión.Folio
                    Next
                    Ventas.Documentos.Registro.CreateDocument(MySqlComando, Pago)
                End If

                ' The folio is read through the transaction's own command, after the documents are
                ' written.
                Folio = GetSiguienteCódigo(IniciarFoliaciónDiariamente, Caja, MySqlComando)
                ' GetSiguienteCódigo left its two parameters on the command. They are cleared
                ' before the insert parameters are added.
                MySqlComando.Parameters.Clear()
                AddParámetros(MySqlComando, Me)
                MySqlComando.CommandText = GetSentenciaInsert()
                Registros = MySqlComando.ExecuteNonQuery()

                MySqlTransacción.Commit()
                ' The snapshot is only taken after the commit succeeds.
                InicializaRegistro()
            Catch ex As Exception
                ' If an error occurs, ReferenciaTipo, ReferenciaFolio and Folio keep the values
                ' already assigned to them, even though nothing is stored.
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(Core.Database.Mensajes.ErrorBaseDatos)
                ' Throw with no operand rethrows the exception with its original stack trace.
                Throw
            Finally
                MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                MySqlConexión1.Dispose()
            End Try
            ' The status is cleared only on success. After a failure the last status raised is the
            ' error message.
            RaiseEvent EstatusChanged("")
            Return Registros
        End Function
    End Class

    ''' <summary>Piezas de SQL y formatos de los tickets (Registro y Colección).</summary>
    Friend Module TicketsTextos
        ''' <summary>Columnas que lee FillRecordFromDataReader: las del ticket y las de su tipo.</summary>
        Friend Const PreCampos As String = Estructura.ListaCampos & ",pvcm_adi_art,pvcm_adi_imp,pvcm_cod,pvcm_nom,pvcm_sol_cli,pvcm_sol_nom,pvcm_ale_par"
        ''' <summary>
        ''' The LEFT JOIN keeps tickets whose type code has no row in pvtacfgmov.
        ''' </summary>
        Friend Const FromTickets As String = " FROM pvtadoc LEFT JOIN pvtacfgmov ON pvcm_cod=pvdoc_tip"
        ''' <summary>
        ''' Folios are compared as unsigned numbers. With folios "9" and "10", the maximum is 10 and
        ''' the result is "11"; a text comparison would pick "9". The result is cast back to text.
        ''' </summary>
        Friend Const SelectSiguienteFolio As String = "SELECT CAST(IFNULL(MAX(CAST(pvdoc_fol AS UNSIGNED)),0)+1 AS CHAR) FROM pvtadoc WHERE pvdoc_suc=@pvdoc_suc AND pvdoc_caj=@pvdoc_caj"
        ''' <summary>
        ''' DATE() drops the time from the ticket date, so any ticket saved on the current server
        ''' day matches.
        ''' </summary>
        Friend Const DelDía As String = " AND DATE(pvdoc_fch)=CURDATE()"
        ''' <summary>Formato con que Colección compara el día de un pago y el de su nota.</summary>
        Friend Const cFmtFecAbrv As String = "yyyyMMdd"
    End Module
End Namespace
