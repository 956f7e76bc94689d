' Purchase documents of the working branch are read, created and cancelled here, together with
' their rows, applications and their effects on supplier balances, folio counters and inventory.
' SQL text comes from the shared Get* builders and parameter values from AddParámetros, both keyed
' by branch, type, folio and supplier. AddRecord and CancelRecord open a connection and
' transaction and hand one command to CreateDocument or CancelDocument, which clear and rebind
' that command's parameters before each statement they run. FillRecord and both public operations
' end with InicializaRegistro, which snapshots the fields into RegistroOriginal so
' GetSentenciaUpdate can later emit only changed columns. EstatusChanged reports progress text,
' and PRMError on failure, around each database operation.
Option Explicit On
Option Strict On
Imports ZenriTor.Core.Database.Enumeraciones
Imports System.Runtime.CompilerServices
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Comunes

Namespace Database.Módulos.Compras.Documentos
''' <summary>
''' One instance holds a single purchase document header with its rows and applications; the shared
''' members build SQL and run the multi-table work on a command the caller supplies.
''' </summary>
Public Class Registro
    Inherits Estructura

#Region " Identificador de Campos "

    ''' <summary>
    ''' Reads at most one folio-counter row for the working branch, the purchases module and the
    ''' given movement type, and returns its next folio upper-cased. Tipo is an Integer, so it is
    ''' appended unquoted, while the branch code is escaped because it goes inside a quoted literal.
    ''' When no row matches, Siguiente is empty, or any exception occurs, the empty default is
    ''' returned, and callers must treat an empty result as having no counter.
    ''' </summary>
    Public Shared Function GetSiguienteCódigo(Tipo As Integer) As String
        Dim Código As String = Cadena_Vacía
        Dim Folio As New Folios.Registro
        Try
            Dim Parámetros As New Parámetros()
            Parámetros.Where = "fol_suc='" & MySqlHelper.EscapeString(VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código) & "' AND " &
                "fol_mod = '" & Constantes.MóduloCompras & "' AND " &
                "fol_mov = " & CStr(Tipo)
            Parámetros.NúmeroRegistros = 1
            Folio.FillRecord(Parámetros)
            If Folio.Siguiente <> Cadena_Vacía Then
                Código = Folio.Siguiente
            End If
        Catch my As MySqlException
        Catch ex As Exception
        End Try
        Return Código.ToUpper
    End Function

    ''' <summary>
    ''' Replaces Destino with a fresh Registro and copies every scalar field into it, delegating
    ''' Sucursal, Tipo and Proveedor to their own Clonar. Renglones, NúmerosDeSerie and Aplicaciones
    ''' are not copied, so the clone keeps its own new collections and a Nothing Aplicaciones.
    ''' Because Destino is reassigned first, the instance the caller passed in is never modified.
    ''' </summary>
    Public Sub Clonar(ByRef Destino As Registro)
        Destino = New Registro
        With Destino
            Sucursal.Clonar(.Sucursal)
            Tipo.Clonar(.Tipo)
            .Folio = Folio
            Proveedor.Clonar(.Proveedor)
            .Fecha = Fecha
            .Estatus = Estatus
            .SubTotal = SubTotal
            .Impuesto = Impuesto
            .Total = Total
            .Saldo = Saldo
            .ReferenciaMódulo = ReferenciaMódulo
            .ReferenciaTipo = ReferenciaTipo
            .ReferenciaFolio = ReferenciaFolio
            .ReferenciaEspecial = ReferenciaEspecial
            .FechaDeVencimiento = FechaDeVencimiento
            .FechaDeCancelación = FechaDeCancelación
            .UUID = UUID
        End With
    End Sub

#End Region

#Region " Identificador de Eventos "

    ''' <summary>
    ''' Raised with a progress message when an operation starts, with PRMError just before an
    ''' exception is rethrown, and with an empty string after success.
    ''' </summary>
    Public Event EstatusChanged(Estatus As String)

#End Region

    ''' <summary>
    ''' Baseline snapshot taken by InicializaRegistro; GetSentenciaUpdate compares every field
    ''' against it, so it must already be set when that method runs, or reading its members throws
    ''' NullReferenceException.
    ''' </summary>
    Public Property RegistroOriginal As Registro

    ' Parámetros adicionales 
    Public Sucursal As New Generales.Sucursales.Registro
    ''' <summary>
    ''' Its Código decides folio numbering, inventory and balance handling in CreateDocument and
    ''' CancelDocument, and its Tipo decides the sign applied to the supplier balance.
    ''' </summary>
    Public Tipo As New Configuración.Movimientos.Registro
    ''' <summary>
    ''' One of the four key columns (branch, type, folio, supplier) used by every WHERE clause here;
    ''' for types other than Remisión and Factura, CreateDocument may overwrite it with the next
    ''' counter value.
    ''' </summary>
    Public Folio As String = Cadena_Vacía
    Public Proveedor As New Proveedores.Registro
    ''' <summary>
    ''' Nothing gives Date's default value; AddParámetros formats it as is, so an unset date is
    ''' written as that minimum date text. The same applies to FechaDeVencimiento and
    ''' FechaDeCancelación.
    ''' </summary>
    Public Fecha As Date = Nothing
    Public Estatus As String = Cadena_Vacía
    Public SubTotal As Decimal = 0
    Public Impuesto As Decimal = 0
    Public Total As Decimal = 0
    ''' <summary>
    ''' Outstanding amount of the document; applications from other documents lower it through
    ''' GetSentenciaUpdateSaldo, and cancelling those applications raises it again.
    ''' </summary>
    Public Saldo As Decimal = 0
    Public ReferenciaMódulo As String = Cadena_Vacía
    Public ReferenciaTipo As Integer = 0
    Public ReferenciaFolio As String = Cadena_Vacía
    Public ReferenciaEspecial As String = Cadena_Vacía
    Public FechaDeVencimiento As Date = Nothing
    Public FechaDeCancelación As Date = Nothing
    Public UUID As String = Cadena_Vacía

    ''' <summary>
    ''' Filled by FillRecord in row-number order, and inserted by CreateDocument after each row
    ''' takes the header's final folio.
    ''' </summary>
    Public Renglones As New Renglones.Colección
    Public NúmerosDeSerie As New List(Of String)
    ''' <summary>
    ''' Not instantiated here, so it stays Nothing until a caller assigns it; CreateDocument checks
    ''' for Nothing before inserting anything from it.
    ''' </summary>
    Public Aplicaciones As Aplicaciones.Colección

    ''' <summary>
    ''' Passing the RegistroOriginal property ByRef makes VB write the instance Clonar creates back
    ''' into the property on return, so this replaces the snapshot with a copy of the current field
    ''' values.
    ''' </summary>
    Public Sub InicializaRegistro()
        Clonar(Me.RegistroOriginal)
    End Sub

#Region " Base de Datos "

#Region " Grilla "

    ''' <summary>
    ''' Grid definition for the find dialog, in the same order as the aliases of
    ''' GetSentenciaSelectForFindRecord; only the total column is right-aligned and currency
    ''' formatted.
    ''' </summary>
    Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Columna)
        Return New List(Of Columna) From {
            New Columna With {.Texto = MODCompFolio, .Campo = CAMCdocFol, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía},
            New Columna With {.Texto = MODCompFecha, .Campo = CAMCdocFch, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía},
            New Columna With {.Texto = MODCompTipo, .Campo = CAMCcmAbr, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía},
            New Columna With {.Texto = MODCompEstatus, .Campo = CAMCdocSta, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía},
            New Columna With {.Texto = MODCompProveedor, .Campo = CAMCproNomFis, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = Cadena_Vacía},
            New Columna With {.Texto = MODCompTotal, .Campo = CAMCdocTot, .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = FMTMoneda}
        }
    End Function

#End Region

#Region " Parámetros Agregar "

    ''' <summary>
    ''' Binds all seventeen header columns by name. Sufijo is appended to every parameter name so
    ''' one command can hold more than one set, and the insert and update statements here expect it
    ''' empty. Dates are sent as text in FMTFechaHora format rather than as Date values. Callers
    ''' clear the parameters first because the same command is reused from one statement to the
    ''' next.
    ''' </summary>
    Public Shared Sub AddParámetros(MySqlComando As MySqlCommand, Objeto As Registro, Optional Sufijo As String = Cadena_Vacía)
        With Objeto
            MySqlComando.Parameters.AddWithValue(PRMCdocSuc & Sufijo, .Sucursal.Código)
            MySqlComando.Parameters.AddWithValue(PRMCdocTip & Sufijo, .Tipo.Código)
            MySqlComando.Parameters.AddWithValue(PRMCdocFol & Sufijo, .Folio)
            MySqlComando.Parameters.AddWithValue(PRMCdocPro & Sufijo, .Proveedor.Código)
            MySqlComando.Parameters.AddWithValue(PRMCdocFch & Sufijo, .Fecha.ToString(FMTFechaHora))
            MySqlComando.Parameters.AddWithValue(PRMCdocSta & Sufijo, .Estatus)
            MySqlComando.Parameters.AddWithValue(PRMCdocSub & Sufijo, .SubTotal)
            MySqlComando.Parameters.AddWithValue(PRMCdocImp & Sufijo, .Impuesto)
            MySqlComando.Parameters.AddWithValue(PRMCdocTot & Sufijo, .Total)
            MySqlComando.Parameters.AddWithValue(PRMCdocSal & Sufijo, .Saldo)
            MySqlComando.Parameters.AddWithValue(PRMCdocRefMod & Sufijo, .ReferenciaMódulo)
            MySqlComando.Parameters.AddWithValue(PRMCdocRefTip & Sufijo, .ReferenciaTipo)
            MySqlComando.Parameters.AddWithValue(PRMCdocRefFol & Sufijo, .ReferenciaFolio)
            MySqlComando.Parameters.AddWithValue(PRMCdocRefEsp & Sufijo, .ReferenciaEspecial)
            MySqlComando.Parameters.AddWithValue(PRMCdocFchVen & Sufijo, .FechaDeVencimiento.ToString(FMTFechaHora))
            MySqlComando.Parameters.AddWithValue(PRMCdocFchCan & Sufijo, .FechaDeCancelación.ToString(FMTFechaHora))
            MySqlComando.Parameters.AddWithValue(PRMCdocUUID & Sufijo, .UUID)
        End With
    End Sub

#End Region

#Region " Sentencias SQL "

    ''' <summary>
    ''' The default field list covers the same seventeen header columns that
    ''' FillRecordFromDataReader reads, and FillRecord passes ModoSentenciaAll instead of it. The
    ''' escaped working branch code and the purchases module constant are spliced between the table
    ''' fragments as quoted values, so every query built here is limited to that branch.
    ''' </summary>
    Public Shared Function GetSentenciaSelect(Optional ListaCampos As String = "cdoc_suc,cdoc_tip,cdoc_fol,cdoc_pro,cdoc_fch,cdoc_sta,cdoc_sub,cdoc_imp,cdoc_tot,cdoc_sal,cdoc_ref_mod,cdoc_ref_tip,cdoc_ref_fol,cdoc_ref_esp,cdoc_fch_ven,cdoc_fch_can,cdoc_uuid", Optional Parámetros As Parámetros = Nothing) As String
        Return Funciones.GetSentenciaSelect(Tablas_Inicio & ListaCampos & Tablas_Fin & MySqlHelper.EscapeString(VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código) & "' AND '" & Constantes.MóduloCompras & Tablas_Paréntesis_Cierre, Parámetros, ServidoresEnum.MySql, True)
    End Function

    ''' <summary>
    ''' Projects aliased columns for the find grid; ccm_abr and cpro_nom_fis come from other tables,
    ''' so the table fragments must supply those joins. No branch value is spliced in here, unlike
    ''' GetSentenciaSelect, so any restriction must come through Parámetros.
    ''' </summary>
    Public Shared Function GetSentenciaSelectForFindRecord(Optional ListaCamposForFindRecord As String = "cdoc_fol AS Folio,cdoc_fch AS Fecha,ccm_abr AS Tipo,cdoc_sta AS Estatus,cpro_nom_fis AS Proveedor,cdoc_tot AS Total", Optional Parámetros As Parámetros = Nothing) As String
        Return Funciones.GetSentenciaSelect(Tablas_Inicio & ListaCamposForFindRecord & Tablas_Para_Find_Record_Fin, Parámetros, ServidoresEnum.MySql, True)
    End Function

    ''' <summary>
    ''' Built only from the report fragment and Parámetros; no field list or branch value is added.
    ''' </summary>
    Public Shared Function GetSentenciaSelectForReports(Optional Parámetros As Parámetros = Nothing) As String
        Return Funciones.GetSentenciaSelect(Tablas_Para_Reportes_Fin, Parámetros, ServidoresEnum.MySql, True)
    End Function

    ''' <summary>
    ''' The column and parameter lists are in the same order, one to one, and use the unsuffixed
    ''' names that AddParámetros binds.
    ''' </summary>
    Public Shared Function GetSentenciaInsert() As String
        Return "INSERT INTO " & TBLCdocTbn &
                "(" &
                CAMCdocSuc & "," &
                CAMCdocTip & "," &
                CAMCdocFol & "," &
                CAMCdocPro & "," &
                CAMCdocFch & "," &
                CAMCdocSta & "," &
                CAMCdocSub & "," &
                CAMCdocImp & "," &
                CAMCdocTot & "," &
                CAMCdocSal & "," &
                CAMCdocRefMod & "," &
                CAMCdocRefTip & "," &
                CAMCdocRefFol & "," &
                CAMCdocRefEsp & "," &
                CAMCdocFchVen & "," &
                CAMCdocFchCan & "," &
                CAMCdocUUID &
                ") VALUES (" &
                PRMCdocSuc & "," &
                PRMCdocTip & "," &
                PRMCdocFol & "," &
                PRMCdocPro & "," &
                PRMCdocFch & "," &
                PRMCdocSta & "," &
                PRMCdocSub & "," &
                PRMCdocImp & "," &
                PRMCdocTot & "," &
                PRMCdocSal & "," &
                PRMCdocRefMod & "," &
                PRMCdocRefTip & "," &
                PRMCdocRefFol & "," &
                PRMCdocRefEsp & "," &
                PRMCdocFchVen & "," &
                PRMCdocFchCan & "," &
                PRMCdocUUID &
                ")"
    End Function

    ''' <summary>
    ''' Deletes by the four key columns alone; AddParámetros supplies more parameters, but only
    ''' these four are read.
    ''' </summary>
    Public Shared Function GetSentenciaDelete() As String
        Return "DELETE FROM " & TBLCdocTbn & " " &
            "WHERE " &
            CAMCdocSuc & " = " & PRMCdocSuc & " AND " &
            CAMCdocTip & " = " & PRMCdocTip & " AND " &
            CAMCdocFol & " = " & PRMCdocFol & " AND " &
            CAMCdocPro & " = " & PRMCdocPro
    End Function

    ''' <summary>
    ''' Returns an empty string when no field differs from RegistroOriginal, so callers must skip
    ''' execution in that case. Otherwise each changed column adds "column = parameter," to the
    ''' statement, and the key is matched in WHERE. For example, if only Estatus and Saldo changed,
    ''' the result is UPDATE table SET CAMCdocSta = PRMCdocSta,CAMCdocSal = PRMCdocSal WHERE
    ''' followed by the four key conditions.
    ''' </summary>
    Public Function GetSentenciaUpdate() As String
        Dim Sentencia As String = Cadena_Vacía
        If Sucursal.Código <> Me.RegistroOriginal.Sucursal.Código OrElse
            Tipo.Código <> Me.RegistroOriginal.Tipo.Código OrElse
            Folio <> Me.RegistroOriginal.Folio OrElse
            Proveedor.Código <> Me.RegistroOriginal.Proveedor.Código OrElse
            Fecha <> Me.RegistroOriginal.Fecha OrElse
            Estatus <> Me.RegistroOriginal.Estatus OrElse
            SubTotal <> Me.RegistroOriginal.SubTotal OrElse
            Impuesto <> Me.RegistroOriginal.Impuesto OrElse
            Total <> Me.RegistroOriginal.Total OrElse
            Saldo <> Me.RegistroOriginal.Saldo OrElse
            ReferenciaMódulo <> Me.RegistroOriginal.ReferenciaMódulo OrElse
            ReferenciaTipo <> Me.RegistroOriginal.ReferenciaTipo OrElse
            ReferenciaFolio <> Me.RegistroOriginal.ReferenciaFolio OrElse
            ReferenciaEspecial <> Me.RegistroOriginal.ReferenciaEspecial OrElse
            FechaDeVencimiento <> Me.RegistroOriginal.FechaDeVencimiento OrElse
            FechaDeCancelación <> Me.RegistroOriginal.FechaDeCancelación OrElse
            UUID <> Me.RegistroOriginal.UUID Then
            Sentencia = "UPDATE " & TBLCdocTbn & " SET "
            If Sucursal.Código <> Me.RegistroOriginal.Sucursal.Código Then Sentencia &= CAMCdocSuc & " = " & PRMCdocSuc & ","
            If Tipo.Código <> Me.RegistroOriginal.Tipo.Código Then Sentencia &= CAMCdocTip & " = " & PRMCdocTip & ","
            If Folio <> Me.RegistroOriginal.Folio Then Sentencia &= CAMCdocFol & " = " & PRMCdocFol & ","
            If Proveedor.Código <> Me.RegistroOriginal.Proveedor.Código Then Sentencia &= CAMCdocPro & " = " & PRMCdocPro & ","
            If Fecha <> Me.RegistroOriginal.Fecha Then Sentencia &= CAMCdocFch & " = " & PRMCdocFch & ","
            If Estatus <> Me.RegistroOriginal.Estatus Then Sentencia &= CAMCdocSta & " = " & PRMCdocSta & ","
            If SubTotal <> Me.RegistroOriginal.SubTotal Then Sentencia &= CAMCdocSub & " = " & PRMCdocSub & ","
            If Impuesto <> Me.RegistroOriginal.Impuesto Then Sentencia &= CAMCdocImp & " = " & PRMCdocImp & ","
            If Total <> Me.RegistroOriginal.Total Then Sentencia &= CAMCdocTot & " = " & PRMCdocTot & ","
            If Saldo <> Me.RegistroOriginal.Saldo Then Sentencia &= CAMCdocSal & " = " & PRMCdocSal & ","
            If ReferenciaMódulo <> Me.RegistroOriginal.ReferenciaMódulo Then Sentencia &= CAMCdocRefMod & " = " & PRMCdocRefMod & ","
            If ReferenciaTipo <> Me.RegistroOriginal.ReferenciaTipo Then Sentencia &= CAMCdocRefTip & " = " & PRMCdocRefTip & ","
            If ReferenciaFolio <> Me.RegistroOriginal.ReferenciaFolio Then Sentencia &= CAMCdocRefFol & " = " & PRMCdocRefFol & ","
            If ReferenciaEspecial <> Me.RegistroOriginal.ReferenciaEspecial Then Sentencia &= CAMCdocRefEsp & " = " & PRMCdocRefEsp & ","
            If FechaDeVencimiento <> Me.RegistroOriginal.FechaDeVencimiento Then Sentencia &= CAMCdocFchVen & " = " & PRMCdocFchVen & ","
            If FechaDeCancelación <> Me.RegistroOriginal.FechaDeCancelación Then Sentencia &= CAMCdocFchCan & " = " & PRMCdocFchCan & ","
            If UUID <> Me.RegistroOriginal.UUID Then Sentencia &= CAMCdocUUID & " = " & PRMCdocUUID & ","
            ' Cuts the trailing comma left by the last assignment; at least one assignment exists
            ' because the outer condition held.
            Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)
            Sentencia &= " " &
                "WHERE " &
                CAMCdocSuc & " = " & PRMCdocSuc & " AND " &
                CAMCdocTip & " = " & PRMCdocTip & " AND " &
                CAMCdocFol & " = " & PRMCdocFol & " AND " &
                CAMCdocPro & " = " & PRMCdocPro
        End If
        Return Sentencia
    End Function

    ''' <summary>
    ''' Adds the signed PRMBtiSal amount to the stored balance instead of overwriting it, so a
    ''' negative amount lowers it. For example, a balance of 1000 with PRMBtiSal = -300 becomes 700.
    ''' </summary>
    Public Shared Function GetSentenciaUpdateSaldo() As String
        Return "UPDATE " & TBLCdocTbn & " SET " &
          CAMCdocSal & " = " & CAMCdocSal & " + " & PRMBtiSal & " " &
          "WHERE " &
              CAMCdocSuc & " = " & PRMCdocSuc & " AND " &
              CAMCdocTip & " = " & PRMCdocTip & " AND " &
              CAMCdocFol & " = " & PRMCdocFol & " AND " &
              CAMCdocPro & " = " & PRMCdocPro
    End Function

    ''' <summary>
    ''' Sets only the status, written as a literal cancelled constant; of the bound parameters, only
    ''' the four key values are read.
    ''' </summary>
    Public Shared Function GetSentenciaCancel() As String
        Return "UPDATE " & TBLCdocTbn & " SET " &
            CAMCdocSta & " = '" & Constantes.EstatusCancelado & "' " &
            "WHERE " &
            CAMCdocSuc & " = " & PRMCdocSuc & " AND " &
            CAMCdocTip & " = " & PRMCdocTip & " AND " &
            CAMCdocFol & " = " & PRMCdocFol & " AND " &
            CAMCdocPro & " = " & PRMCdocPro
    End Function

#End Region

#Region " Operación Base de Datos "

    ''' <summary>
    ''' Each row read overwrites the fields and resets the snapshot, so after several matching rows
    ''' the object holds the last one, and the return value counts all of them. The rows are loaded
    ''' after the loop using the last document's key; with no match they are requested with the
    ''' default key values.
    ''' </summary>
    Public Function FillRecord(Optional Parámetros As Parámetros = Nothing) As Integer
        RaiseEvent EstatusChanged(MSGCargando)
        Dim RegistrosLeídos As Integer = 0
        Dim SentenciaSQL As String = GetSentenciaSelect(JALRINIX.Módulos.Constantes.ModoSentenciaAll, Parámetros)
        Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As New MySqlCommand(SentenciaSQL, MySqlConexión)
        Dim MySqlLectorDeDatos As MySqlDataReader = Nothing
        Try
            MySqlConexión.Open()
            ' CloseConnection ties the connection to the reader, so closing the reader in Finally
            ' also closes the connection.
            MySqlLectorDeDatos = MySqlComando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
            Do While MySqlLectorDeDatos.Read
                FillRecordFromDataReader(MySqlLectorDeDatos)
                ' Resetting the snapshot for each row keeps RegistroOriginal equal to the loaded
                ' values, so GetSentenciaUpdate sees no change until a field is edited.
                Me.InicializaRegistro()
                RegistrosLeídos += 1
            Loop
            ' Tipo.Código is numeric and inserted unquoted; the string keys are escaped before
            ' being placed inside quotes.
            Me.Renglones.FillRecords(New Parámetros With {.Where = CAMCrdcSuc & " = '" & MySqlHelper.EscapeString(Sucursal.Código) & "' AND " &
                                                        CAMCrdcTip & " = " & Tipo.Código & " AND " &
                                                        CAMCrdcFol & " = '" & MySqlHelper.EscapeString(Folio) & "' AND " &
                                                        CAMCrdcPro & " = '" & MySqlHelper.EscapeString(Proveedor.Código) & "'",
                                                        .OrderBy = CAMCrdcRen})
        Catch MyExcepción As MySqlException
            ' Status reports the error before the exception goes back to the caller; the same
            ' holds for the general catch below.
            RaiseEvent EstatusChanged(PRMError)
            Throw MyExcepción
        Catch Excepción As Exception
            RaiseEvent EstatusChanged(PRMError)
            Throw Excepción
        Finally
            If MySqlLectorDeDatos IsNot Nothing Then MySqlLectorDeDatos.Close()
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
        End Try
        RaiseEvent EstatusChanged(Cadena_Vacía)
        Return RegistrosLeídos
    End Function

    ''' <summary>
    ''' Sucursal, Tipo and Proveedor read their own columns from the same row, so the select must
    ''' include those columns as well. Each header column is copied only when it is not NULL; a NULL
    ''' leaves the field's earlier value, which inside FillRecord can be the previous row's.
    ''' </summary>
    Public Sub FillRecordFromDataReader(DataReader As MySqlDataReader)
        Sucursal.FillRecordFromDataReader(DataReader)
        Tipo.FillRecordFromDataReader(DataReader)
        If Not IsDBNull(DataReader(CAMCdocFol)) Then Folio = CType(DataReader(CAMCdocFol), String)
        Proveedor.FillRecordFromDataReader(DataReader)
        If Not IsDBNull(DataReader(CAMCdocFch)) Then Fecha = CType(DataReader(CAMCdocFch), Date)
        If Not IsDBNull(DataReader(CAMCdocSta)) Then Estatus = CType(DataReader(CAMCdocSta), String)
        If Not IsDBNull(DataReader(CAMCdocSub)) Then SubTotal = CType(DataReader(CAMCdocSub), Decimal)
        If Not IsDBNull(DataReader(CAMCdocImp)) Then Impuesto = CType(DataReader(CAMCdocImp), Decimal)
        If Not IsDBNull(DataReader(CAMCdocTot)) Then Total = CType(DataReader(CAMCdocTot), Decimal)
        If Not IsDBNull(DataReader(CAMCdocSal)) Then Saldo = CType(DataReader(CAMCdocSal), Decimal)
        If Not IsDBNull(DataReader(CAMCdocRefMod)) Then ReferenciaMódulo = CType(DataReader(CAMCdocRefMod), String)
        ' Read as Short and widened to the Integer field.
        If Not IsDBNull(DataReader(CAMCdocRefTip)) Then ReferenciaTipo = CType(DataReader(CAMCdocRefTip), Short)
        If Not IsDBNull(DataReader(CAMCdocRefFol)) Then ReferenciaFolio = CType(DataReader(CAMCdocRefFol), String)
        If Not IsDBNull(DataReader(CAMCdocRefEsp)) Then ReferenciaEspecial = CType(DataReader(CAMCdocRefEsp), String)
        If Not IsDBNull(DataReader(CAMCdocFchVen)) Then FechaDeVencimiento = CType(DataReader(CAMCdocFchVen), Date)
        If Not IsDBNull(DataReader(CAMCdocFchCan)) Then FechaDeCancelación = CType(DataReader(CAMCdocFchCan), Date)
        If Not IsDBNull(DataReader(CAMCdocUUID)) Then UUID = CType(DataReader(CAMCdocUUID), String)
    End Sub

    ''' <summary>
    ''' Runs CreateDocument inside one transaction, commits, and then snapshots the saved state,
    ''' including any folio CreateDocument assigned to this instance. On any exception the
    ''' transaction is rolled back if it was started, EstatusChanged reports PRMError, and the
    ''' exception is rethrown.
    ''' </summary>
    Public Function AddRecord(Optional NúmerosDeSerie As List(Of ZenriTor.JALRINIX.Módulos.Inventarios.ListadoDeSeries) = Nothing) As Integer
        RaiseEvent EstatusChanged(MSGRegistrando)
        Dim RegistrosInsertados As Integer = 0
        Dim SentenciaSQL As String = Cadena_Vacía
        Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MyTransacción As MySqlTransaction = Nothing
        ' The command starts with empty text and no transaction; both are set once the connection
        ' is open.
        Dim MySqlComando As New MySqlCommand(SentenciaSQL, MySqlConexión, MyTransacción)
        Try
            MySqlConexión.Open()
            ' The command is bound to the new transaction, so every statement CreateDocument runs
            ' on it commits or rolls back together. CreateDocument does not open one itself.
            MyTransacción = MySqlConexión.BeginTransaction
            MySqlComando.Transaction = MyTransacción
            CreateDocument(MySqlComando, Me, NúmerosDeSerie)
            'Delimitando el alcance de la transacción
            MyTransacción.Commit()
            ' Taken only after Commit, so a failed insert leaves RegistroOriginal as it was.
            Me.InicializaRegistro()
        Catch MyExcepción As MySqlException
            If MyTransacción IsNot Nothing Then MyTransacción.Rollback()
            RaiseEvent EstatusChanged(PRMError)
            Throw MyExcepción
        Catch Excepción As Exception
            If MyTransacción IsNot Nothing Then MyTransacción.Rollback()
            RaiseEvent EstatusChanged(PRMError)
            Throw Excepción
        Finally
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MyTransacción IsNot Nothing Then MyTransacción.Dispose()
            If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
        End Try
        RaiseEvent EstatusChanged(Cadena_Vacía)
        Return RegistrosInsertados
    End Function

    ''' <summary>
    ''' Uses the same connection and transaction pattern as AddRecord, wrapping CancelDocument.
    ''' After commit the snapshot includes the FechaDeCancelación that CancelDocument set to now,
    ''' while Estatus in memory keeps its previous value, because only the database row is marked
    ''' cancelled.
    ''' </summary>
    Public Function CancelRecord() As Integer
        RaiseEvent EstatusChanged(MSGCancelando)
        Dim RegistrosEliminados As Integer = 0
        Dim SentenciaSQL As String = Cadena_Vacía
        Dim MySqlConexión As New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MyTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As New MySqlCommand(SentenciaSQL, MySqlConexión, MyTransacción)
        Try
            MySqlConexión.Open()
            MyTransacción = MySqlConexión.BeginTransaction
            MySqlComando.Transaction = MyTransacción
            CancelDocument(MySqlComando, Me)
            'Delimitando el alcance de la transacción
            MyTransacción.Commit()
            Me.InicializaRegistro()
        Catch MyExcepción As MySqlException
            If MyTransacción IsNot Nothing Then MyTransacción.Rollback()
            RaiseEvent EstatusChanged(PRMError)
            Throw MyExcepción
        Catch Excepción As Exception
            If MyTransacción IsNot Nothing Then MyTransacción.Rollback()
            RaiseEvent EstatusChanged(PRMError)
            Throw Excepción
        Finally
            If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
            If MyTransacción IsNot Nothing Then MyTransacción.Dispose()
            If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
        End Try
        RaiseEvent EstatusChanged(Cadena_Vacía)
        Return RegistrosEliminados
    End Function

    ''' <summary>
    ''' Order: assign the folio, insert the header, insert the rows, adjust the supplier balance,
    ''' advance the folio counter, create the inventory movement, then insert the applications and
    ''' lower the balances they pay. Objeto's folio, and the folio and type of its rows and
    ''' applications, are changed in place. The returned count covers only the header insert.
    ''' </summary>
    Public Shared Function CreateDocument(MySqlComando As MySqlCommand, ByRef Objeto As Registro, Optional NúmerosDeSerie As List(Of ZenriTor.JALRINIX.Módulos.Inventarios.ListadoDeSeries) = Nothing) As Integer
        'Como no conocemos si el MySqlComando tiene transacción abierta, no se puede efectuar la misma con esta sola operación.
        'Sólo se podrá hacer sencillo o delimitando el alcance de la transacción desde afuera.
        Dim RegistrosInsertados As Integer = 0
        Dim SentenciaSQL As String = Cadena_Vacía
        Try

            With Objeto

                Dim Folio As String = Cadena_Vacía
                ' Remisión and Factura keep the folio the caller supplied; other types take the
                ' next counter value, and an empty counter result also keeps the supplied one.
                If Objeto.Tipo.Código <> Constantes.TipoRemisión AndAlso Objeto.Tipo.Código <> Constantes.TipoFactura Then
                    Folio = GetSiguienteCódigo(.Tipo.Código)
                    If Folio.Length > 0 Then
                        If Folio <> .Folio Then
                            .Folio = Folio
                        End If
                    End If
                End If

                'Insertando el Documento.
                MySqlComando.Parameters.Clear()
                ' The command is shared with everything run before it, so its parameters are
                ' cleared just before this.
                AddParámetros(MySqlComando, Objeto)
                SentenciaSQL = GetSentenciaInsert
                MySqlComando.CommandText = SentenciaSQL
                RegistrosInsertados = MySqlComando.ExecuteNonQuery()

                'Insertando los Renglones.
                If .Renglones IsNot Nothing AndAlso .Renglones.Count > 0 Then
                    For Each Renglón In .Renglones
                        ' Rows take the header's folio after any replacement above, so header and
                        ' rows share the same key.
                        Renglón.Folio = .Folio
                        MySqlComando.Parameters.Clear()
                        Documentos.Renglones.Registro.AddParámetros(MySqlComando, Renglón, Cadena_Vacía)
                        SentenciaSQL = Documentos.Renglones.Registro.GetSentenciaInsert
                        MySqlComando.CommandText = SentenciaSQL
                        MySqlComando.ExecuteNonQuery()
                    Next
                    ' The row inserts cleared the header parameters, so they are bound again for
                    ' the balance update; with no rows, the set from the header insert is still
                    ' present.
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, Objeto)
                End If
                ' Added as 0 so the amount exists even when Tipo.Tipo matches neither case; the
                ' update then adds nothing but can still match a row.
                MySqlComando.Parameters.AddWithValue(PRMBtiSal, 0D)

                'Aumentando el Saldo al Proveedor.
                If .Tipo.Código >= 3 Then
                    Select Case Objeto.Tipo.Tipo
                        Case ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoMovimientosEnum.SumarAlSaldo
                            MySqlComando.Parameters(PRMBtiSal).Value = .Total
                        Case ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo
                            MySqlComando.Parameters(PRMBtiSal).Value = -(.Total)
                    End Select
                    SentenciaSQL = Saldos.Registro.GetSentenciaUpdateSaldo
                    MySqlComando.CommandText = SentenciaSQL
                    ' When the update does not hit exactly one balance row, a new balance row is
                    ' inserted with the signed total: Total for SumarAlSaldo and -Total for any
                    ' other type.
                    If MySqlComando.ExecuteNonQuery <> 1 Then
                        Dim _Saldo As New Saldos.Registro With {
                            .Sucursal = Objeto.Sucursal.Código,
                            .Proveedor = Objeto.Proveedor.Código,
                            .Saldo = CType(IIf(Objeto.Tipo.Tipo = ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoMovimientosEnum.SumarAlSaldo, Objeto.Total, -(Objeto.Total)), Decimal)
                        }
                        MySqlComando.Parameters.Clear()
                        Saldos.Registro.AddParámetros(MySqlComando, _Saldo, Cadena_Vacía)
                        SentenciaSQL = Saldos.Registro.GetSentenciaInsert
                        MySqlComando.CommandText = SentenciaSQL
                        MySqlComando.ExecuteNonQuery()
                    End If
                End If

            End With

            'Incrementando el Consecutivo del Folio de ese Movimiento.
            If Objeto.Tipo.Código <> Constantes.TipoRemisión AndAlso Objeto.Tipo.Código <> Constantes.TipoFactura Then
                ' The counter moves past the folio just used, taken from Objeto.Folio after any
                ' replacement. If the update does not touch exactly one row, the counter is
                ' inserted instead, reusing the same bound parameters.
                Dim _Folio As New Folios.Registro With {
                .Sucursal = Objeto.Sucursal.Código,
                .Módulo = Constantes.MóduloCompras,
                .Movimiento = CType(Objeto.Tipo.Código, Short),
                .Siguiente = Core.Funciones.Folios.GetSiguienteFolio(Objeto.Folio, True)
                }
                MySqlComando.Parameters.Clear()
                Folios.Registro.AddParámetros(MySqlComando, _Folio, Cadena_Vacía)
                SentenciaSQL = Folios.Registro.GetSentenciaUpdate
                MySqlComando.CommandText = SentenciaSQL
                If MySqlComando.ExecuteNonQuery <> 1 Then
                    SentenciaSQL = Folios.Registro.GetSentenciaInsert
                    MySqlComando.CommandText = SentenciaSQL
                    MySqlComando.ExecuteNonQuery()
                End If
            End If

            'Creando el Movimiento en 'Partidas de Inventarios'.
            If Objeto.Tipo.Código = Constantes.TipoRemisión OrElse Objeto.Tipo.Código = Constantes.TipoFactura Then
                ' Remisión and Factura produce an inventory document that points back to this
                ' purchase through module, type, folio and supplier code; CancelDocument finds it
                ' again by those same references plus active status.
                Dim _InventariosDocumento As New Inventarios.Documentos.Registro()
                With _InventariosDocumento
                    Objeto.Sucursal.Clonar(.Sucursal)

                    ' Its movement type is the one whose movement field equals the purchase
                    ' movement constant.
                    .Tipo.FillRecord(New Parámetros With {.Where = Inventarios.CampoCmiMov + "=" + CStr(Inventarios.MovimientoCompra)})
                    .Folio = Cadena_Vacía
                    .Fecha = Objeto.Fecha
                    .Estatus = Constantes.EstatusActivo
                    ' Left caps the concept at 100 characters before trimming.
                    .Concepto = Left(Objeto.Proveedor.NombreFiscal & " - Compra " & Objeto.Tipo.Abreviatura & " " & Objeto.Folio, 100).Trim()
                    .Importe = Objeto.SubTotal
                    .ReferenciaMódulo = Constantes.MóduloCompras
                    .ReferenciaFolio = Objeto.Folio
                    .ReferenciaTipo = CShort(Objeto.Tipo.Código)
                    .ReferenciaEspecial = Objeto.Proveedor.Código

                    For Each Renglón In Objeto.Renglones
                        ' Only articles with stock control produce inventory rows; each keeps its
                        ' row number and takes the article's conversion factor.
                        If Renglón.Artículo.ControlDeExistencias Then
                            .Renglones.Add(New Inventarios.Documentos.Renglones.Registro With {
                                    .Sucursal = Objeto.Sucursal.Código,
                                    .Tipo = CShort(_InventariosDocumento.Tipo.Código),
                                    .Folio = _InventariosDocumento.Folio,
                                    .Renglón = Renglón.Renglón,
                                    .Cantidad = Renglón.Cantidad,
                                    .Unidad = Renglón.Unidad,
                                    .FactorDeConversión = Renglón.Artículo.FactorDeConversión,
                                    .Artículo = Renglón.Artículo.Código,
                                    .Descripción = Renglón.Descripción,
                                    .ImporteUnitario = Renglón.SubTotalUnitario,
                                    .ImporteTotal = Renglón.SubTotalTotal
                                                             })
                        End If
                    Next
                End With

                'Instruímos la creación del Movimiento de Inventarios
                'Sólo si lo tiene.
                If _InventariosDocumento.Renglones.Count > 0 Then
                    ' Skipped when no row qualifies, so a purchase made only of non-stock articles
                    ' creates no inventory document; the serial numbers are passed on unchanged.
                    Inventarios.Documentos.Registro.CreateDocument(MySqlComando, _InventariosDocumento, Nothing, NúmerosDeSerie)
                End If

            End If

            'Insertando las Aplicaciones de Pago (con o sin FE) y aplicando el saldo al Cargo.
            If Objeto.Aplicaciones IsNot Nothing Then
                ' Each application is stamped with this document's folio and type and inserted,
                ' and then the charge it references has its balance lowered by the applied amount.
                ' For example, a charge with a balance of 1000 and an application of 300 ends at
                ' 700.
                For Each App In Objeto.Aplicaciones
                    MySqlComando.Parameters.Clear()
                    App.Folio = Objeto.Folio
                    App.Tipo = CType(Objeto.Tipo.Código, Short)
                    Compras.Aplicaciones.Registro.AddParámetros(MySqlComando, App, Cadena_Vacía)
                    SentenciaSQL = Compras.Aplicaciones.Registro.GetSentenciaInsert
                    MySqlComando.CommandText = SentenciaSQL
                    MySqlComando.ExecuteNonQuery()
                    MySqlComando.Parameters.Clear()
                    ' These reuse the header parameter names because GetSentenciaUpdateSaldo's
                    ' WHERE expects them, but the values identify the referenced charge, not this
                    ' document.
                    MySqlComando.Parameters.AddWithValue(PRMCdocSuc, App.Sucursal)
                    MySqlComando.Parameters.AddWithValue(PRMCdocTip, App.ReferenciaTipo)
                    MySqlComando.Parameters.AddWithValue(PRMCdocFol, App.ReferenciaFolio)
                    MySqlComando.Parameters.AddWithValue(PRMCdocPro, App.ReferenciaProveedor)
                    MySqlComando.Parameters.AddWithValue(PRMBtiSal, -(App.Importe))
                    SentenciaSQL = GetSentenciaUpdateSaldo()
                    MySqlComando.CommandText = SentenciaSQL
                    MySqlComando.ExecuteNonQuery()
                Next
            End If

        Catch MyExcepción As MySqlException
            Throw MyExcepción
        Catch Excepción As Exception
            Throw Excepción
        End Try
        Return RegistrosInsertados

    End Function

    ''' <summary>
    ''' Reverses CreateDocument on the caller's command: it marks the header cancelled, reverses the
    ''' supplier balance, cancels the linked inventory document, and then deletes the applications
    ''' and restores the charges they paid. The folio counter is not touched. The return value is
    ''' the row count of the status update.
    ''' </summary>
    Public Shared Function CancelDocument(MySqlComando As MySqlCommand, Objeto As Registro) As Integer
        Dim RegistrosEliminados As Integer = 0
        Dim SentenciaSQL As String = Cadena_Vacía
        Try

            ' _Documento is the same object as Objeto, not a copy, so the cancellation date set
            ' next is visible to the caller as well.
            Dim _Documento As Registro = Objeto
            Objeto.FechaDeCancelación = Now

            'Cancelando el Documento de Compras.
            MySqlComando.Parameters.Clear()
            ' All header parameters are bound, although the cancel statement reads only the key;
            ' they stay on the command for the balance update below.
            AddParámetros(MySqlComando, Objeto)
            SentenciaSQL = GetSentenciaCancel()
            MySqlComando.CommandText = SentenciaSQL
            RegistrosEliminados = MySqlComando.ExecuteNonQuery()

            'Ajustando el Saldo del Proveedor.
            MySqlComando.Parameters.AddWithValue(PRMBtiSal, 0D)
            ' The signs are the opposite of CreateDocument's, so a SumarAlSaldo purchase of 1160
            ' is reversed with -1160. Unlike creation, no balance row is inserted when the update
            ' matches none.
            If _Documento.Tipo.Código >= 3 Then
                Select Case Objeto.Tipo.Tipo
                    Case ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoMovimientosEnum.SumarAlSaldo
                        MySqlComando.Parameters(PRMBtiSal).Value = (-(_Documento.Total))
                    Case ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoMovimientosEnum.DescontarDelSaldo
                        MySqlComando.Parameters(PRMBtiSal).Value = _Documento.Total
                End Select
                SentenciaSQL = Saldos.Registro.GetSentenciaUpdateSaldo
                MySqlComando.CommandText = SentenciaSQL
                MySqlComando.ExecuteNonQuery()
            End If

            'Cancelando los Documentos que en Inventarios referencian este movimiento.
            If _Documento.Tipo.Código = Constantes.TipoRemisión OrElse _Documento.Tipo.Código = Constantes.TipoFactura Then
                Dim _InventariosDocumento As New Inventarios.Documentos.Registro()
                ' Cancels only when exactly one active inventory document matches; zero or several
                ' matches leave inventory unchanged.
                If _InventariosDocumento.FillRecord(New Parámetros With {
                .Where = Inventarios.CampoCdocSuc + "='" + MySqlHelper.EscapeString(Objeto.Sucursal.Código) + "' AND " &
                Inventarios.CampoCdocRefMod + "='" + Constantes.MóduloCompras + "' AND " &
                Inventarios.CampoCdocRefTip + "=" + CStr(Objeto.Tipo.Código) + " AND " &
                Inventarios.CampoCdocFolModCom + "=" + "'" + MySqlHelper.EscapeString(Objeto.Folio) + "' AND " &
                Inventarios.CampoCdocRefEsp + "=" + "'" + MySqlHelper.EscapeString(Objeto.Proveedor.Código) + "' AND " &
                    Inventarios.CampoCdocSta + "='" + Constantes.EstatusActivo + "'"
                }) = 1 Then
                    Inventarios.Documentos.Registro.CancelDocument(MySqlComando, _InventariosDocumento)
                End If
            End If

            'Instruímos la Cancelación de las Aplicaciones.
            Dim _Aplicaciones As New Aplicaciones.Colección
            ' Applications are looked up by this document's branch, type and folio, the own type
            ' and folio CreateDocument stamps on them. An empty result skips the loop.
            If _Aplicaciones.FillRecords(New Parámetros With {
                .Where = CAMCappSuc + " = '" + MySqlHelper.EscapeString(Objeto.Sucursal.Código) + "' AND " +
                         CAMCappTip + " = " + CStr(Objeto.Tipo.Código) + " AND " +
                         CAMCappFol + " = '" + MySqlHelper.EscapeString(Objeto.Folio) + "'"
                }) = 0 Then
                _Aplicaciones = Nothing
            End If
            If _Aplicaciones IsNot Nothing Then
                For Each App In _Aplicaciones
                    ' Deleting each application and adding its amount back reverses the -Importe
                    ' applied in CreateDocument. For example, after 300 was applied to a charge
                    ' that now stands at 700, the charge returns to 1000.
                    MySqlComando.Parameters.Clear()
                    Compras.Aplicaciones.Registro.AddParámetros(MySqlComando, App, Cadena_Vacía)
                    SentenciaSQL = Compras.Aplicaciones.Registro.GetSentenciaDelete
                    MySqlComando.CommandText = SentenciaSQL
                    MySqlComando.ExecuteNonQuery()
                    MySqlComando.Parameters.Clear()
                    MySqlComando.Parameters.AddWithValue(PRMCdocSuc, App.Sucursal)
                    MySqlComando.Parameters.AddWithValue(PRMCdocTip, App.ReferenciaTipo)
                    MySqlComando.Parameters.AddWithValue(PRMCdocFol, App.ReferenciaFolio)
                    MySqlComando.Parameters.AddWithValue(PRMCdocPro, App.ReferenciaProveedor)
                    'Regresamos al Saldo del Cargo el Monto de la Aplicación.
                    MySqlComando.Parameters.AddWithValue(PRMBtiSal, App.Importe)
                    SentenciaSQL = GetSentenciaUpdateSaldo()
                    MySqlComando.CommandText = SentenciaSQL
                    MySqlComando.ExecuteNonQuery()
                Next
            End If

            _Documento = Nothing

        Catch MyExcepción As MySqlException
            Throw MyExcepción
        Catch Excepción As Exception
            Throw Excepción
        End Try
        Return RegistrosEliminados
    End Function

#End Region

#End Region

End Class
End Namespace
