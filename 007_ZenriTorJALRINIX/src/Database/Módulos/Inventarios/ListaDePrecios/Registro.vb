' Maps one price-list row of three fields (Código, Artículo, Precio) between memory and MySQL.
' Each successful read or write ends with InicializaRegistro, which copies the current values into
' RegistroOriginal. GetSentenciaUpdate compares the live fields against that copy to build an
' update covering only the changed columns. UpdateRecord binds both the copy and the live values
' through AddParámetros. Each database method opens its own connection from the global settings,
' raises EstatusChanged at its start, on failure and at its end, and rolls back any open
' transaction before rethrowing.
Namespace Database.Módulos.Inventarios.ListaDePrecios
    Public Class Registro
        Inherits Estructura

#Region " Eventos "

        ''' <summary>
        ''' Raised with a start code when an operation begins, with cLM when it fails and with cHN
        ''' when it finishes.
        ''' </summary>
        Public Event EstatusChanged(Estatus As String)

#End Region

#Region " Propiedades "

        ''' <summary>
        ''' Stays Nothing until InicializaRegistro runs, and GetSentenciaUpdate reads it directly,
        ''' so it must be set before any update.
        ''' </summary>
        Public Property RegistroOriginal As Registro

#End Region

#Region " Constructores "

        Public Sub New()
            Me.Código = 0
            Me.Artículo = cHN
            Me.Precio = 0.0
        End Sub

        ''' <summary>
        ''' Because Destino is ByRef, the caller's variable is repointed to a fresh Registro holding
        ''' copies of the three fields. That copy gets no RegistroOriginal of its own.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro
            With Destino
                .Código = Me.Código
                .Artículo = Me.Artículo
                .Precio = Me.Precio
            End With
        End Sub

        ''' <summary>
        ''' Takes a new copy of the current values, so later change detection measures edits from
        ''' this point on.
        ''' </summary>
        Public Sub InicializaRegistro()
            Me.Clonar(Me.RegistroOriginal)
        End Sub

#End Region

#Region " Métodos para FindRecord "

        ''' <summary>
        ''' Describes the three grid columns for the find dialog. Their Campo keys cGV, cOB and cGT
        ''' are the same keys FillRecordFromDataReader reads from a row.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
            Return New List(Of Core.Database.Bases.Columna) From {
                New Core.Database.Bases.Columna() With
                {
                    .Texto = Lps,
                    .Campo = cGV,
                    .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.CenterCenter,
                    .Formato = cNI
                },
                New Core.Database.Bases.Columna() With
                {
                    .Texto = Art,
                    .Campo = cOB,
                    .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.MiddleLeft,
                    .Formato = cHN
                },
                New Core.Database.Bases.Columna() With
                {
                    .Texto = Cst,
                    .Campo = cGT,
                    .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.CenterCenter,
                    .Formato = cBI
                }
            }
        End Function

#End Region

#Region " Métodos para Database "

        ''' <summary>
        ''' Each parameter name is its base name followed by Sufijo, so one command can carry two
        ''' records. For example, the code becomes cNJ &amp; cOA for the stored copy, while the live
        ''' code stays cNJ.
        ''' </summary>
        Public Shared Sub AddParámetros(
            ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand,
            ByVal Objeto As Registro,
            Optional Sufijo As String = ""
        )
            With Objeto
                MySqlComando.Parameters.AddWithValue(cNJ & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue(cGS & Sufijo, .Artículo)
                MySqlComando.Parameters.AddWithValue(cNK & Sufijo, .Precio)
            End With
        End Sub

        ''' <summary>
        ''' A caller-supplied ListaCampos must still return the columns FillRecordFromDataReader
        ''' looks up by name.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(
            Optional ListaCampos As String = "ilpr_cod,ilpr_art,ilpr_pre",
            Optional ByVal Parámetros As Core.Database.Parámetros = Nothing
        ) As String
            Return Core.Database.Funciones.GetSentenciaSelect(cJE & ListaCampos & cNL, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        ''' <summary>
        ''' Splices the working branch's Código from global state between cNM and cKZ, so the result
        ''' follows whichever branch is current when the text is built.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForFindRecord(
            Optional ListaCamposForFindRecord As String = "ilpr_cod AS Código,ilpr_art AS Artículo,ilpr_pre AS Precio",
            Optional ByVal Parámetros As Core.Database.Parámetros = Nothing
        ) As String
            Return Core.Database.Funciones.GetSentenciaSelect(cJE & ListaCamposForFindRecord & cNM & ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & cKZ, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        ''' <summary>
        ''' Fills the placeholders cKS and cKU in the cNO and cKR templates with different values
        ''' for each use. The ListaDePrecios number is written into the text twice, after cNR and
        ''' after cLV, so the statement must be rebuilt for each list.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForReports(ListaDePrecios As Integer, Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(cNN &
                cNO.Replace(cKS, cNP) &
                cIX &
                cNO.Replace(cKS, cHP) &
                cNQ &
                cKR.Replace(cKS, cKT).Replace(cKU, cHN) &
                cIX &
                cKR.Replace(cKS, cKV).Replace(cKU, cHN) &
                cNR &
                ListaDePrecios &
                cLV &
                ListaDePrecios &
                cNS,
                Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True
            )
        End Function

        ''' <summary>
        ''' Callers treat a result equal to cHN as nothing to run and roll back.
        ''' </summary>
        Public Shared Function GetSentenciaInsert() As String
            Return cNT
        End Function

        Public Shared Function GetSentenciaDelete() As String
            Return cNU
        End Function

        ''' <summary>
        ''' Returns cHN when no field differs from RegistroOriginal. Otherwise it starts from cNV,
        ''' appends one fragment per changed field, drops the last character and closes with cNZ.
        ''' For example, if only Precio changed, the result is cNV &amp; cNY less its final
        ''' character, followed by cNZ.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String
            Dim Sentencia As String = cHN
            If Me.Código <> Me.RegistroOriginal.Código OrElse
                Me.Artículo <> Me.RegistroOriginal.Artículo OrElse
                Me.Precio <> Me.RegistroOriginal.Precio Then
                Sentencia = cNV
                If Me.Código <> Me.RegistroOriginal.Código Then
                    Sentencia &= cNW
                End If
                If Me.Artículo <> Me.RegistroOriginal.Artículo Then
                    Sentencia &= cNX
                End If
                If Me.Precio <> Me.RegistroOriginal.Precio Then
                    Sentencia &= cNY
                End If
                Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)
                Sentencia &= cNZ
            End If
            Return Sentencia
        End Function

        ''' <summary>
        ''' Copies each returned row into this object and re-takes the copy after every row. With
        ''' several rows the last one wins, and with none both the fields and RegistroOriginal stay
        ''' as they were. Returns the number of rows read.
        ''' </summary>
        Public Function FillRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(cCC)

            Dim NumRegistrosConsultados As Integer = 0

            Dim Sentencia As String = GetSentenciaSelect(, Parámetros)
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
            Dim DataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing
            Try
                MySqlConexión.Open()
                ' With CloseConnection, closing the reader in Finally also closes the connection.
                ' Finally also disposes the connection, for when no reader was opened.
                DataReader = MySqlComando.ExecuteReader(System.Data.CommandBehavior.CloseConnection)
                Do While DataReader.Read
                    Me.FillRecordFromDataReader(DataReader)
                    Me.InicializaRegistro()
                    NumRegistrosConsultados += 1
                Loop
            Catch ex As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(cLM)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(cLM)
                Throw ex
            Finally
                If DataReader IsNot Nothing Then DataReader.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(cHN)

            Return NumRegistrosConsultados
        End Function

        ''' <summary>
        ''' A NULL column leaves the matching field unchanged instead of clearing it, so values from
        ''' an earlier row can remain.
        ''' </summary>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)
            If Not IsDBNull(DataReader.Item(cGV)) Then Me.Código = DataReader.Item(cGV)
            If Not IsDBNull(DataReader.Item(cOB)) Then Me.Artículo = DataReader.Item(cOB)
            If Not IsDBNull(DataReader.Item(cGT)) Then Me.Precio = DataReader.Item(cGT)
        End Sub

        ''' <summary>
        ''' RegistroOriginal is refreshed only after the commit, so after a failure it still holds
        ''' the previous state.
        ''' </summary>
        Public Function AddRecord() As Integer
            RaiseEvent EstatusChanged(cCF)

            Dim NumRegistrosAfectados As Integer = 0

            Dim Sentencia As String = cHN
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                ' The transaction exists only once Open succeeds, which is why the catch blocks
                ' test it for Nothing.
                MySqlTransacción = MySqlConexión.BeginTransaction()
                Sentencia = GetSentenciaInsert()
                If Sentencia <> cHN Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    AddParámetros(MySqlComando, Me)
                    NumRegistrosAfectados = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                    Me.InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch ex As MySql.Data.MySqlClient.MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(cLM)
                Throw ex
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(cLM)
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(cHN)

            Return NumRegistrosAfectados
        End Function

        ''' <summary>
        ''' When GetSentenciaUpdate finds no change, the transaction is rolled back and 0 is
        ''' returned.
        ''' </summary>
        Public Function UpdateRecord() As Integer
            RaiseEvent EstatusChanged(cCG)

            Dim NumRegistrosAfectados As Integer = 0

            Dim Sentencia As String = cHN
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction()
                Sentencia = GetSentenciaUpdate()
                If Sentencia <> cHN Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    ' The stored copy is bound under the cOA suffix and the live values without
                    ' one, so the statement can use both the old and the new value of each field.
                    Registro.AddParámetros(MySqlComando, Me.RegistroOriginal, cOA)
                    Registro.AddParámetros(MySqlComando, Me)
                    NumRegistrosAfectados = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                    ' With a fresh copy, a second call with no further edits builds no statement.
                    Me.InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If
            Catch ex As MySql.Data.MySqlClient.MySqlException
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(cLM)
                Throw ex
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(cLM)
                Throw ex
            Finally
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(cHN)

            Return NumRegistrosAfectados
        End Function

        ''' <summary>
        ''' Binds only the live values, so the fields must still identify the stored row.
        ''' RegistroOriginal is left untouched.
        ''' </summary>
        Public Function DeleteRecord() As Integer
            RaiseEvent EstatusChanged(cCH)

            Dim NumRegistrosAfectados As Integer = 0

            Dim Sentencia As String = GetSentenciaDelete()
            If Sentencia <> cHN Then
                Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
                Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
                MySqlComando.Parameters.Clear()
                Registro.AddParámetros(MySqlComando, Me)
                Try
                    MySqlConexión.Open()
                    MySqlTransacción = MySqlConexión.BeginTransaction()
                    NumRegistrosAfectados = MySqlComando.ExecuteNonQuery()
                    MySqlTransacción.Commit()
                Catch ex As MySql.Data.MySqlClient.MySqlException
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(cLM)
                    Throw ex
                Catch ex As Exception
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                    RaiseEvent EstatusChanged(cLM)
                    Throw ex
                Finally
                    If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()
                    If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
                End Try
            End If

            RaiseEvent EstatusChanged(cHN)

            Return NumRegistrosAfectados
        End Function

#End Region

    End Class
End Namespace
