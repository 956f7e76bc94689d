' Represents one record made of a code, a name and a parameters text, and moves it between the
' object and MySQL. FillRecord and GetSiguienteCódigo read rows through GetSentenciaSelect and
' FillRecordFromDataReader. AddRecord, UpdateRecord and DeleteRecord write inside a transaction
' and bind values with AddParámetros. After each successful read, insert or update,
' InicializaRegistro copies the current values into RegistroOriginal. GetSentenciaUpdate and
' UpdateRecord compare against and bind that snapshot, so it must be set before an update. Every
' database method reports progress through EstatusChanged and ends with an empty status on
' success.
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Enumeraciones

Imports MySql.Data.MySqlClient

Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Generales.GruposUsuarios

    Public Class Registro
        Inherits Estructura

#Region "Delegados"

        ''' <summary>
        ''' Handlers receive a status text: a progress message when a database method starts, an
        ''' error message just before the exception is rethrown, and empty text on success.
        ''' </summary>
        Public Delegate Sub EstatusChangedEventHandler(ByVal Estatus As String)

#End Region

#Region "Eventos"

        Public Event EstatusChanged As EstatusChangedEventHandler

#End Region

#Region "Declaraciones"

        ''' <summary>
        ''' Snapshot of the values last read or saved. It decides which columns GetSentenciaUpdate
        ''' includes and supplies the original-value parameters of an update. It stays Nothing until
        ''' InicializaRegistro or Clonar assigns it.
        ''' </summary>
        Private _RegistroOriginal As Registro

#End Region

#Region "Propiedades"

        Public Property RegistroOriginal() As Registro
            Get
                Return _RegistroOriginal
            End Get
            Set(ByVal value As Registro)
                _RegistroOriginal = value
            End Set
        End Property

#End Region

#Region "Constructores"

        ''' <summary>
        ''' All three text fields start empty rather than Nothing. A record that finds no row in
        ''' FillRecord therefore still holds empty text, and GetSiguienteCódigo passes that to the
        ''' folio function.
        ''' </summary>
        Public Sub New()

            Código = NPConstantes.Cadenas.Vacía
            Nombre = NPConstantes.Cadenas.Vacía
            Parámetros = NPConstantes.Cadenas.Vacía

        End Sub

#End Region

#Region "Funciones"

        ''' <summary>
        ''' Uses GetSubCadena to find the section of Parámetros tagged with the upper-cased action,
        ''' framed by the action marker and its closing text and ended by the value separator, and
        ''' returns it upper-cased.
        ''' </summary>
        Public Function GetAcciónParams(ByVal Acción As String) As String

            ' A Nothing action is treated as empty so that ToUpper below does not throw.
            If Acción Is Nothing Then
                Acción = NPConstantes.Cadenas.Vacía
            End If

            Return ZenriTor.Core.Funciones.Textos.GetSubCadena(Parámetros, NPConstantes.Cadenas.AcciónParámetro & Acción.ToUpper() & NPConstantes.Cadenas.CierreParaAcciónParámetro, NPConstantes.Cadenas.SeparadorValoresDeParámetros).ToUpper()

        End Function

        ''' <summary>
        ''' Takes the same tagged section as GetAcciónParams but keeps only the text after its first
        ''' list separator.
        ''' </summary>
        Public Function GetAcciónEspecialParams(ByVal Acción As String) As String

            If Acción Is Nothing Then
                Acción = NPConstantes.Cadenas.Vacía
            End If

            Dim Salida As String = ZenriTor.Core.Funciones.Textos.GetSubCadena(Parámetros, NPConstantes.Cadenas.AcciónParámetro & Acción.ToUpper() & NPConstantes.Cadenas.CierreParaAcciónParámetro, NPConstantes.Cadenas.SeparadorValoresDeParámetros)
            Dim índice As Integer = Salida.IndexOf(NPConstantes.Cadenas.SeparadorListas)

            ' No separator, or a separator as the last character, gives empty text. For a
            ' 6-character section with the separator at index 2, the result is the 3 characters
            ' from index 3; with the separator at index 5, the result is empty.
            If índice = -1 OrElse índice >= (Salida.Length - 1) Then
                Salida = NPConstantes.Cadenas.Vacía
            Else
                Salida = Salida.Substring(índice + 1)
            End If

            Return Salida.ToUpper()

        End Function

        ''' <summary>
        ''' Derives the next code from the highest existing one: it loads a single row ordered
        ''' descending and hands that row's code to GetSiguienteFolio.
        ''' </summary>
        Public Shared Function GetSiguienteCódigo() As String

            Dim Código As String = NPConstantes.Cadenas.Vacía

            Dim MiRegistro As New Database.Módulos.Generales.GruposUsuarios.Registro

            ' Any failure is passed on to the caller.
            Try

                ' NúmeroRegistros = 1 limits the read to at most one row. If no row comes back,
                ' the record keeps the empty code set by the constructor, and that empty code is
                ' what GetSiguienteFolio receives.
                MiRegistro.FillRecord(Parámetros:=New ZenriTor.Core.Database.Parámetros With _
                                      {
                                          .OrderBy = Registro.OrderByDescendentEnum,
                                          .NúmeroRegistros = 1
                                      })

                Código = MiRegistro.Código

                Código = ZenriTor.Core.Funciones.Folios.GetSiguienteFolio(Código, True)

            Catch ex As MySqlException
                Throw ex
            Catch ex As Exception
                Throw ex
            End Try

            Return Código.ToUpper()

        End Function

        ''' <summary>
        ''' Builds a new Registro with the three field values and stores it in the caller's
        ''' variable. It replaces the reference passed in rather than filling that object.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)

            Destino = New Registro

            With Destino
                .Código = Código
                .Nombre = Nombre
                .Parámetros = Parámetros
            End With

        End Sub

        Public Sub InicializaRegistro()

            ' Passing the property ByRef makes Visual Basic call its setter with the new copy once
            ' Clonar returns, which is how RegistroOriginal receives the snapshot.
            Clonar(RegistroOriginal)

        End Sub

        ''' <summary>
        ''' Describes the two left-aligned, unformatted columns shown when searching for a record,
        ''' code first and then name.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of ZenriTor.Core.Database.Bases.Columna)

            Return New List(Of ZenriTor.Core.Database.Bases.Columna) From
                {
                    New ZenriTor.Core.Database.Bases.Columna With {.Texto = CódigoTexto, .Campo = CódigoColumna, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = NPConstantes.Cadenas.Vacía},
                    New ZenriTor.Core.Database.Bases.Columna With {.Texto = NombreTexto, .Campo = NombreColumna, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = NPConstantes.Cadenas.Vacía}
                }

        End Function

        ''' <summary>
        ''' Binds code, name and parameters under their parameter names plus Sufijo. UpdateRecord
        ''' calls it twice: once with RegistroOriginal and the original-value suffix, and once with
        ''' the current values and no suffix, so the statement can use both sets.
        ''' </summary>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")

            With Objeto
                MySqlComando.Parameters.AddWithValue(CódigoParámetro & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue(NombreParámetro & Sufijo, .Nombre)
                MySqlComando.Parameters.AddWithValue(ParámetrosParámetro & Sufijo, .Parámetros)
            End With

        End Sub

        ''' <summary>
        ''' Places the field list between SelectInicio and SelectFin and lets the core helper apply
        ''' any filter and order carried in Parámetros, for MySQL.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "ggus_cod,ggus_nom,ggus_par", Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String

            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(SelectInicio & ListaCampos & SelectFin, Parámetros, ServidoresEnum.MySql, True)

        End Function

        ''' <summary>
        ''' Same as GetSentenciaSelect, but the default columns are aliased as Código and Nombre.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = "ggus_cod AS Código,ggus_nom AS Nombre", Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String

            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(SelectInicio & ListaCamposForFindRecord & SelectFin, Parámetros, ServidoresEnum.MySql, True)

        End Function

        Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String

            Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(SelectParaReportes, Parámetros, ServidoresEnum.MySql, True)

        End Function

        Public Shared Function GetSentenciaInsert() As String

            Return SentenciaInsert

        End Function

        Public Shared Function GetSentenciaDelete() As String

            Return SentenciaDelete

        End Function

        ''' <summary>
        ''' Returns empty text when no field differs from RegistroOriginal. Otherwise it joins the
        ''' start text, one fragment per changed field and the end text. RegistroOriginal must be
        ''' set before this is called.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String

            Dim Sentencia As String = NPConstantes.Cadenas.Vacía

            If Código <> RegistroOriginal.Código OrElse Nombre <> RegistroOriginal.Nombre OrElse Parámetros <> RegistroOriginal.Parámetros Then

                Sentencia = SentenciaUpdateInicio

                If Código <> RegistroOriginal.Código Then
                    Sentencia &= SentenciaUpdateCódigo
                End If

                If Nombre <> RegistroOriginal.Nombre Then
                    Sentencia &= SentenciaUpdateNombre
                End If

                If Parámetros <> RegistroOriginal.Parámetros Then
                    Sentencia &= SentenciaUpdateParámetros
                End If

                ' Drops the last character of the joined fragments before appending the end text,
                ' so each fragment is expected to end with a one-character separator. For example,
                ' with only Nombre changed the result is the start text, then the name fragment
                ' minus its last character, then the end text.
                Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)

                Sentencia &= SentenciaUpdateFin

            End If

            Return Sentencia

        End Function

        ''' <summary>
        ''' Reads the rows selected by Parámetros and returns how many were read. Each row
        ''' overwrites this record's fields and resets RegistroOriginal, so with several rows the
        ''' record ends up holding the last one. With no rows the fields stay as they were and 0 is
        ''' returned.
        ''' </summary>
        Public Function FillRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer

            RaiseEvent EstatusChanged(BuscandoRegistro)

            Dim NúmeroRegistros As Integer = 0

            Dim Sentencia As String

            Sentencia = GetSentenciaSelect(ListaCampos:=ListaCampos, Parámetros:=Parámetros)

            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión)
            ' Binds the values carried by Parámetros to the command.
            ZenriTor.Core.Database.Funciones.AgregarValores(MySqlComando, Parámetros)

            Dim MySqlDataReader As MySqlDataReader = Nothing

            Try

                MySqlConexión.Open()

                ' CloseConnection makes closing the reader in Finally also close the connection,
                ' which Finally then disposes as well.
                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                While MySqlDataReader.Read()

                    FillRecordFromDataReader(MySqlDataReader)

                    InicializaRegistro()

                    NúmeroRegistros += 1

                End While

            Catch ex1 As MySqlException

                ' On failure the error status is raised and the exception propagates, so the
                ' closing empty status is not sent.
                RaiseEvent EstatusChanged(ErrorAlBuscarRegistro)

                Throw ex1

            Catch ex2 As Exception

                RaiseEvent EstatusChanged(ErrorAlBuscarRegistro)

                Throw ex2

            Finally

                ' Cleanup runs reader first, then command, then connection. Each is checked for
                ' Nothing because the reader stays unset if opening or executing fails.
                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()

                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()

                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()

            End Try

            RaiseEvent EstatusChanged(NPConstantes.Cadenas.Vacía)

            Return NúmeroRegistros

        End Function

        Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)

            If Not IsDBNull(DataReader(CódigoColumna)) Then
                Código = CStr(DataReader(CódigoColumna))
            End If

            If Not IsDBNull(DataReader(NombreColumna)) Then
                Nombre = CStr(DataReader(NombreColumna))
            End If

            If Not IsDBNull(DataReader(ParámetrosColumna)) Then
                Parámetros = CStr(DataReader(ParámetrosColumna))
            End If

        End Sub

        ''' <summary>
        ''' Inserts the current values inside a transaction and returns the affected row count. If
        ''' GetSentenciaInsert yields empty text, the transaction is rolled back and 0 is returned.
        ''' </summary>
        Public Function AddRecord() As Integer

            RaiseEvent EstatusChanged(AgregandoRegistro)

            Dim NúmeroRegistros As Integer = 0

            Dim Sentencia As String = NPConstantes.Cadenas.Vacía

            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            ' The command starts with empty text; its text and parameters are set once the insert
            ' statement is known.
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

            Try

                MySqlConexión.Open()

                MySqlTransacción = MySqlConexión.BeginTransaction()

                Sentencia = GetSentenciaInsert()

                If Sentencia <> NPConstantes.Cadenas.Vacía Then

                    MySqlComando.CommandText = Sentencia

                    MySqlComando.Parameters.Clear()

                    AddParámetros(MySqlComando, Me)

                    NúmeroRegistros = MySqlComando.ExecuteNonQuery()

                    MySqlTransacción.Commit()

                    ' After the commit, the saved values become the new snapshot, so a later
                    ' UpdateRecord compares against what is stored.
                    InicializaRegistro()

                Else

                    MySqlTransacción.Rollback()

                End If

            Catch ex1 As MySqlException

                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

                RaiseEvent EstatusChanged(ErrorAlActualizarRegistro)

                Throw ex1

            Catch ex2 As Exception

                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

                RaiseEvent EstatusChanged(ErrorAlActualizarRegistro)

                Throw ex2

            Finally

                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()

                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()

                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()

            End Try

            RaiseEvent EstatusChanged(NPConstantes.Cadenas.Vacía)

            Return NúmeroRegistros

        End Function

        ''' <summary>
        ''' Writes only the changed columns, matching the row by the snapshot values. With no
        ''' changes GetSentenciaUpdate is empty, so the transaction is rolled back, 0 is returned
        ''' and RegistroOriginal is kept.
        ''' </summary>
        Public Function UpdateRecord() As Integer

            RaiseEvent EstatusChanged(ActualizandoRegistro)

            Dim NúmeroRegistros As Integer = 0

            Dim Sentencia As String = NPConstantes.Cadenas.Vacía

            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

            Try

                MySqlConexión.Open()

                MySqlTransacción = MySqlConexión.BeginTransaction()

                Sentencia = GetSentenciaUpdate()

                If Sentencia <> NPConstantes.Cadenas.Vacía Then

                    MySqlComando.CommandText = Sentencia

                    MySqlComando.Parameters.Clear()

                    ' Original values carry the suffix and current values carry none, so both sets
                    ' can be bound to the same statement.
                    AddParámetros(MySqlComando, RegistroOriginal, Sufijo:=NPConstantes.Cadenas.SufijoParaParámetroValorOriginal)

                    AddParámetros(MySqlComando, Me)

                    NúmeroRegistros = MySqlComando.ExecuteNonQuery()

                    MySqlTransacción.Commit()

                    InicializaRegistro()

                Else

                    MySqlTransacción.Rollback()

                End If

            Catch ex1 As MySqlException

                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

                RaiseEvent EstatusChanged(ErrorAlActualizarRegistro)

                Throw ex1

            Catch ex2 As Exception

                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

                RaiseEvent EstatusChanged(ErrorAlActualizarRegistro)

                Throw ex2

            Finally

                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()

                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()

                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()

            End Try

            RaiseEvent EstatusChanged(NPConstantes.Cadenas.Vacía)

            Return NúmeroRegistros

        End Function

        ''' <summary>
        ''' Deletes using the current field values, not RegistroOriginal, and returns the affected
        ''' row count. An empty delete statement skips the database entirely and returns 0.
        ''' </summary>
        Public Function DeleteRecord() As Integer

            RaiseEvent EstatusChanged(EliminandoRegistro)

            Dim NúmeroRegistros As Integer = 0

            Dim Sentencia As String = GetSentenciaDelete()

            If Sentencia <> NPConstantes.Cadenas.Vacía Then

                Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

                MySqlComando.Parameters.Clear()

                AddParámetros(MySqlComando, Me)

                Try

                    MySqlConexión.Open()

                    MySqlTransacción = MySqlConexión.BeginTransaction()

                    NúmeroRegistros = MySqlComando.ExecuteNonQuery()

                    MySqlTransacción.Commit()

                Catch ex1 As MySqlException

                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

                    RaiseEvent EstatusChanged(ErrorAlActualizarRegistro)

                    Throw ex1

                Catch ex2 As Exception

                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()

                    RaiseEvent EstatusChanged(ErrorAlActualizarRegistro)

                    Throw ex2

                Finally

                    If MySqlComando IsNot Nothing Then MySqlComando.Dispose()

                    If MySqlTransacción IsNot Nothing Then MySqlTransacción.Dispose()

                    If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()

                End Try

            End If

            RaiseEvent EstatusChanged(NPConstantes.Cadenas.Vacía)

            Return NúmeroRegistros

        End Function

#End Region

    End Class


End Namespace
