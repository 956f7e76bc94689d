' Represents one gentc row with change tracking: RegistroOriginal holds a copy of the values as
' last loaded or saved. GetSentenciaUpdate builds an UPDATE that contains only the columns
' differing from that copy. FillRecord and FillRecordFromDataReader copy database values in, and
' InicializaRegistro then takes the snapshot. UpdateRecord runs the generated statement, with
' AddParámetros supplying both original and current values, and refreshes the snapshot after
' commit. The shared helpers AddParámetros and GetSentenciaSelect are also used by the collection
' class for bulk loads and updates.
Imports MySql.Data
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Módulos

Namespace Database.Módulos.Generales.TiposDeCambio
Public Class Registro
    Inherits Estructura

    Public Event EstatusChanged(ByVal Estatus As String)

    ''' <summary>
    ''' This stays Nothing until InicializaRegistro runs, and GetSentenciaUpdate reads it without a
    ''' check, so a record must be loaded or initialized before it is updated.
    ''' </summary>
    Private _RegistroOriginal As Registro
    Public Property RegistroOriginal() As Registro
        Get
            Return _RegistroOriginal
        End Get
        Set(ByVal value As Registro)
            _RegistroOriginal = value
        End Set
    End Property

    ''' <summary>
    ''' Defaults are code 0, an empty name and a rate of 1; FillRecordFromDataReader keeps these for
    ''' any column that comes back null.
    ''' </summary>
    Public Sub New()
        Me.Código = 0
        Me.Nombre = ""
        Me.TipoDeCambio = 1
    End Sub

#Region " Métodos Generales "

    ''' <summary>
    ''' Destino is ByRef, so the caller's variable receives a brand-new Registro whose own
    ''' RegistroOriginal is left empty.
    ''' </summary>
    Public Sub Clonar(ByRef Destino As Registro)
        Destino = New Registro
        With Destino
            .Código = Código
            .Nombre = Nombre
            .TipoDeCambio = TipoDeCambio
        End With
    End Sub

    Public Sub InicializaRegistro()
        ' Passing the property ByRef makes Visual Basic write the new clone back through the
        ' setter, so the old snapshot is replaced rather than mutated.
        Clonar(RegistroOriginal)
    End Sub

    ''' <summary>
    ''' Adds one parameter per column; Sufijo separates the original-value set from the
    ''' current-value set so both can sit on the same command.
    ''' </summary>
    Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
        With Objeto
            MySqlComando.Parameters.AddWithValue(ParámetroCódigoCorto & Sufijo, .Código)
            MySqlComando.Parameters.AddWithValue(ParámetroNombre & Sufijo, .Nombre)
            MySqlComando.Parameters.AddWithValue(ParámetroTipoDeCambio & Sufijo, .TipoDeCambio)
        End With
    End Sub

    Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Estructura.ListaCampos, Optional ByVal Parámetros As Parámetros = Nothing) As String
        Return Funciones.GetSentenciaSelect("SELECT " & ListaCampos & " FROM " & TableName, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
    End Function

    Public Function GetSentenciaUpdate() As String
        Dim Resultado As String = ""

        ' Example: if only Nombre changed, the text becomes UPDATE gentc SET gtc_nom= followed by
        ' ParámetroNombre and a comma. The comma is then cut off, and the WHERE clause matches on
        ' the original code, so a changed code still finds its row. With no changes, the result is
        ' an empty string.
        If Código <> RegistroOriginal.Código OrElse Nombre <> RegistroOriginal.Nombre OrElse TipoDeCambio <> RegistroOriginal.TipoDeCambio Then
            Resultado = "UPDATE gentc SET "
            If Código <> RegistroOriginal.Código Then
                Resultado &= "gtc_cod=" & ParámetroCódigo & ","
            End If
            If Nombre <> RegistroOriginal.Nombre Then
                Resultado &= "gtc_nom=" & ParámetroNombre & ","
            End If
            If TipoDeCambio <> RegistroOriginal.TipoDeCambio Then
                Resultado &= "gtc_tc=" & ParámetroTipoDeCambio & ","
            End If
            ' Inside this branch at least one column was appended, so there is always a trailing
            ' comma to remove.
            Resultado = Resultado.Substring(0, Resultado.Length - 1)
            Resultado &= " WHERE (gtc_cod=" & ParámetroCódigoOriginal & ")"
        End If

        Return Resultado
    End Function

    ''' <summary>
    ''' Returns the number of rows read; each row overwrites the fields and the snapshot, so with
    ''' several matches the object ends up holding the last row.
    ''' </summary>
    Public Function FillRecord(Optional ByVal Parámetros As Parámetros = Nothing) As Integer
        RaiseEvent EstatusChanged(LlenandoRegistro)

        Dim Resultado As Integer = 0

        Dim MySqlSentencia As String = GetSentenciaSelect(ListaCampos, Parámetros)

        Dim MySqlConexión As MySqlConnection = New MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As MySqlCommand = New MySqlCommand(MySqlSentencia, MySqlConexión)
        Dim DataReader As MySqlDataReader = Nothing

        Try
            MySqlConexión.Open()

            DataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

            Do While DataReader.Read
                FillRecordFromDataReader(DataReader)
                InicializaRegistro()
                Resultado += 1
            Loop

        Catch ex_MySql As MySqlClient.MySqlException
            RaiseEvent EstatusChanged(ErrorAlLlenarRegistros)
            Throw ex_MySql
        Catch ex As Exception
            RaiseEvent EstatusChanged(ErrorAlLlenarRegistros)
            Throw ex
        Finally
            If DataReader IsNot Nothing Then
                DataReader.Close()
            End If
            If MySqlComando IsNot Nothing Then
                MySqlComando.Dispose()
            End If
            If MySqlConexión IsNot Nothing Then
                MySqlConexión.Dispose()
            End If
        End Try

        RaiseEvent EstatusChanged(Listo)

        Return Resultado
    End Function

    ''' <summary>
    ''' A null column leaves the current property value untouched instead of resetting it.
    ''' </summary>
    Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
        With DataReader
            If Not IsDBNull(.Item(CampoCódigoCorto)) Then
                Código = CType(.Item(CampoCódigoCorto), Int16)
            End If
            If Not IsDBNull(.Item(CampoNombre)) Then
                Nombre = CType(.Item(CampoNombre), String)
            End If
            If Not IsDBNull(.Item(CampoTipoDeCambio)) Then
                TipoDeCambio = CType(.Item(CampoTipoDeCambio), Decimal)
            End If
        End With
    End Sub

    ''' <summary>
    ''' Returns the affected-row count, or 0 when nothing changed; in that case the opened
    ''' transaction is rolled back without running any statement.
    ''' </summary>
    Public Function UpdateRecord() As Integer
        RaiseEvent EstatusChanged(ActualizandoRegistro)

        Dim Resultado As Integer = 0

        Dim MySqlSentencia As String = Listo
        Dim MySqlConexión As MySqlConnection = New MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As MySqlCommand = New MySqlCommand(MySqlSentencia, MySqlConexión, MySqlTransacción)

        Try
            MySqlConexión.Open()
            MySqlTransacción = MySqlConexión.BeginTransaction

            MySqlSentencia = GetSentenciaUpdate()
            If MySqlSentencia <> Listo Then
                MySqlComando.CommandText = MySqlSentencia

                MySqlComando.Parameters.Clear()
                Registro.AddParámetros(MySqlComando, RegistroOriginal, ParámetrosOriginales)
                Registro.AddParámetros(MySqlComando, Me)

                Resultado = MySqlComando.ExecuteNonQuery()

                MySqlTransacción.Commit()

                ' The snapshot advances only after commit, so a failed update leaves the record
                ' still marked as changed.
                InicializaRegistro()
            Else
                MySqlTransacción.Rollback()
            End If
        Catch ex_MySql As MySqlClient.MySqlException
            If MySqlTransacción IsNot Nothing Then
                MySqlTransacción.Rollback()
            End If
            RaiseEvent EstatusChanged(ErrorAlLlenarRegistros)
            Throw ex_MySql
        Catch ex As Exception
            If MySqlTransacción IsNot Nothing Then
                MySqlTransacción.Rollback()
            End If
            RaiseEvent EstatusChanged(ErrorAlLlenarRegistros)
            Throw ex
        Finally
            If MySqlComando IsNot Nothing Then
                MySqlComando.Dispose()
            End If
            If MySqlTransacción IsNot Nothing Then
                MySqlTransacción.Dispose()
            End If
            If MySqlConexión IsNot Nothing Then
                MySqlConexión.Dispose()
            End If
        End Try

        RaiseEvent EstatusChanged(Listo)

        Return Resultado
    End Function

#End Region

End Class
End Namespace
