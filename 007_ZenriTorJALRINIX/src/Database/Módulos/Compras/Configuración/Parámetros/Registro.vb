' Loads and saves the purchasing parameters ModificarCosto and SolicitarDocumentos, stored in
' comcfgpar, as one object that keeps a snapshot of its last loaded or saved values. FillRecord
' reads the returned rows into the object and clones it into RegistroOriginal through
' InicializaRegistro. UpdateRecord uses GetSentenciaUpdate to compare the object with that
' snapshot, writes only the changed columns inside a transaction, and takes a new snapshot after
' the commit. A snapshot must exist before GetSentenciaUpdate or UpdateRecord runs, since a new
' object leaves it Nothing. EstatusChanged reports ObteniendoDatos or Guardando at the start and
' Ninguna at the end or before a rethrow.
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases

Namespace Database.Módulos.Compras.Configuración.Parámetros
Public Class Registro
    Inherits Estructura
    Public Event EstatusChanged(ByVal Estatus As String)
    ''' <summary>
    ''' Snapshot of the last loaded or saved values; it stays Nothing on a new object until
    ''' InicializaRegistro runs.
    ''' </summary>
    Private _RegistroOriginal As Registro

    Public Sub New()
        ' These defaults stay in effect when FillRecord finds no row or a column is DBNull.
        ModificarCosto = JALRINIX.Módulos.Enumeraciones.ModificarCostoEnum.Permitir
        SolicitarDocumentos = False
    End Sub
    Public Property RegistroOriginal() As Registro
        Get
            Return _RegistroOriginal
        End Get
        Set(ByVal Value As Registro)
            _RegistroOriginal = Value
        End Set
    End Property

    Public Sub Clonar(ByRef Destino As Registro)
        'Creamos operando
        Destino = New Registro
        'La siguiente instrucción sirve para que la llenada de datos sea más rápida.
        With Destino
            .ModificarCosto = ModificarCosto
            .SolicitarDocumentos = SolicitarDocumentos
        End With
    End Sub
    Public Sub InicializaRegistro()
        ' RegistroOriginal is a property passed ByRef, so Visual Basic writes the new clone back
        ' through its setter. The snapshot is a separate object, so later edits to Me show up as
        ' differences.
        Clonar(RegistroOriginal)
    End Sub
    Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Columna)
        ' Both grid columns show the field under its constant name, right-aligned and with no
        ' format.
        Return New List(Of Columna) From
            {
                New Columna With {.Texto = Parámetros.Constantes.ModificarCosto, .Campo = Parámetros.Constantes.ModificarCosto, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = Core.Database.Enumeraciones.FormatoDatoEnum.Ninguno},
                New Columna With {.Texto = Parámetros.Constantes.SolicitarDocumentos, .Campo = Parámetros.Constantes.SolicitarDocumentos, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = Core.Database.Enumeraciones.FormatoDatoEnum.Ninguno}
            }
    End Function
    Public Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
        ' Parameter names are the field constants plus Sufijo, which lets UpdateRecord put the
        ' snapshot values and the current values into one command without a name clash.
        With Objeto
            'Campo. Modificar Costo. Tipo: Int.
            MySqlComando.Parameters.AddWithValue(Parámetros.Constantes.ModificarCosto & Sufijo, .ModificarCosto)
            'Campo. Solicitar Documentos. Tipo: Boolean.
            MySqlComando.Parameters.AddWithValue(Parámetros.Constantes.SolicitarDocumentos & Sufijo, .SolicitarDocumentos)
        End With
    End Sub
    'Lectura de datos
    Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Estructura.ListaCampos, Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String

        ' This SELECT has no WHERE clause of its own; any filtering comes from Parámetros through
        ' Funciones.GetSentenciaSelect.
        Return Funciones.GetSentenciaSelect("SELECT " & ListaCampos &
                    " FROM " & TableName, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)

    End Function
    Public Function GetSentenciaUpdate() As String

        Dim Sentencia As String = JALRINIX.Bases.Actividades.Ninguna

        With Me
            ' Returns Bases.Actividades.Ninguna when neither field differs from the snapshot,
            ' which UpdateRecord treats as nothing to save.
            If .ModificarCosto <> _RegistroOriginal.ModificarCosto OrElse .SolicitarDocumentos <> _RegistroOriginal.SolicitarDocumentos Then
                Sentencia = "UPDATE " & TableName & " SET "

                If .ModificarCosto <> _RegistroOriginal.ModificarCosto Then Sentencia += Parámetros.Constantes.SentenciaUpdateModificarCosto
                If .SolicitarDocumentos <> _RegistroOriginal.SolicitarDocumentos Then Sentencia += Parámetros.Constantes.SentenciaUpdateSolicitarDocumentos
                ' Drops the final character of the assembled SET list.
                Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)
            End If
        End With

        ' No WHERE clause is added, so the statement applies to every row of comcfgpar.
        Return Sentencia

    End Function
    Public Function FillRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer

        RaiseEvent EstatusChanged(JALRINIX.Bases.Actividades.ObteniendoDatos)
        FillRecord = 0

        ' No @SucursalDeTrabajo parameter is added because this SELECT has no join.
        Dim Sentencia As String = GetSentenciaSelect(ListaCampos, Parámetros)
        Dim ConnectionSQL As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim Comando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, ConnectionSQL)
        Dim Lector As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        Try
            ConnectionSQL.Open()
            Lector = Comando.ExecuteReader(CommandBehavior.CloseConnection)

            ' Each row overwrites the same fields and snapshot, so the last row wins. Two rows
            ' return 2 with the second row's values loaded; no rows return 0 and leave the
            ' defaults and a Nothing snapshot.
            While Lector.Read
                FillRecordFromDataReader(Lector)
                InicializaRegistro()
                FillRecord += 1
            End While
        Catch ex As MySql.Data.MySqlClient.MySqlException
            RaiseEvent EstatusChanged(Bases.Actividades.Ninguna)
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged(Bases.Actividades.Ninguna)
            Throw ex
        Finally
            If Lector IsNot Nothing Then Lector.Close()
            If Comando IsNot Nothing Then Comando.Dispose()
            If ConnectionSQL IsNot Nothing Then ConnectionSQL.Dispose()
        End Try

        RaiseEvent EstatusChanged(Bases.Actividades.Ninguna)

    End Function
    Public Sub FillRecordFromDataReader(DataReader As MySql.Data.MySqlClient.MySqlDataReader)

        With Me
            'Campo. Modificar Costo. Tipo: Int.
            If Not IsDBNull(DataReader(Parámetros.Constantes.ModificarCosto)) Then .ModificarCosto = DataReader(Parámetros.Constantes.ModificarCosto)
            'Campo. Solicitar Documentos. Tipo: Boolean.
            If Not IsDBNull(DataReader(Parámetros.Constantes.SolicitarDocumentos)) Then .SolicitarDocumentos = DataReader(Parámetros.Constantes.SolicitarDocumentos)
        End With
    End Sub
    Public Function UpdateRecord() As Integer

        RaiseEvent EstatusChanged(JALRINIX.Bases.Actividades.Guardando)
        UpdateRecord = 0

        Dim Sentencia As String

        Sentencia = Bases.Actividades.Ninguna

        Dim ConnectionSQL As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim Transacción As MySql.Data.MySqlClient.MySqlTransaction = Nothing
        Dim Comando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, ConnectionSQL, Transacción)

        Try
            ConnectionSQL.Open()
            Transacción = ConnectionSQL.BeginTransaction

            Sentencia = GetSentenciaUpdate()

            ' With no changes the transaction is rolled back and the function returns 0.
            If Sentencia <> Bases.Actividades.Ninguna Then
                Comando.CommandText = Sentencia
                Comando.Parameters.Clear()
                AddParámetros(Comando, RegistroOriginal, JALRINIX.Módulos.Constantes.SufijoRegistroOriginal)
                AddParámetros(Comando, Me, JALRINIX.Bases.Actividades.Ninguna)
                UpdateRecord = Comando.ExecuteNonQuery

                Transacción.Commit()
                ' The commit comes before the new snapshot, so a failed update keeps the edits
                ' pending; after success, GetSentenciaUpdate returns Ninguna until the next edit.
                InicializaRegistro()
            Else
                Transacción.Rollback()
            End If

        Catch ex As MySql.Data.MySqlClient.MySqlException
            ' Transacción is still Nothing if Open failed, hence the check before rolling back.
            If Transacción IsNot Nothing Then Transacción.Rollback()
            RaiseEvent EstatusChanged(JALRINIX.Bases.Actividades.Ninguna)
            Throw ex
        Catch ex As Exception
            If Transacción IsNot Nothing Then Transacción.Rollback()
            RaiseEvent EstatusChanged(JALRINIX.Bases.Actividades.Ninguna)
            Throw ex
        Finally
            If Comando IsNot Nothing Then Comando.Dispose()
            If Transacción IsNot Nothing Then Transacción.Dispose()
            If ConnectionSQL IsNot Nothing Then ConnectionSQL.Dispose()
        End Try

        RaiseEvent EstatusChanged(JALRINIX.Bases.Actividades.Ninguna)

    End Function
End Class
End Namespace
