' Holds one row of two values, a code and a factor, plus a second Registro kept as a snapshot of
' what was last read. FillRecord reads rows through FillRecordFromDataReader and retakes the
' snapshot with InicializaRegistro after each row. GetSentenciaUpdate compares the current values
' with that snapshot and names only the changed columns, and AddParámetros supplies their values.
' InicializaRegistro must run before GetSentenciaUpdate, because the comparisons read
' RegistroOriginal.
Imports MySql.Data.MySqlClient

Namespace Database.Módulos.Generales.Impuestos
Public Class Registro : Inherits Estructura

    'Eventos
    Public Event EstatusChanged(ByVal Estatus As String)

    ''' <summary>
    ''' The snapshot stays Nothing until InicializaRegistro runs.
    ''' </summary>
    Private mRegistroOriginal As Registro
    Public Property RegistroOriginal As Registro
        Get
            Return mRegistroOriginal
        End Get
        Set(value As Registro)
            mRegistroOriginal = value
        End Set
    End Property

    Public Sub New()
        Me.Código = 0
        Me.Factor = 0
    End Sub

    ''' <summary>
    ''' Destino is replaced by a new object holding copies of both values, so later edits to Me do
    ''' not reach it.
    ''' </summary>
    Public Shadows Sub Clonar(ByRef Destino As Registro)
        Destino = New Registro
        With Destino
            .Código = Me.Código
            .Factor = Me.Factor
        End With
    End Sub

    Public Sub InicializaRegistro()
        ' Because the RegistroOriginal property is passed ByRef, Visual Basic writes the new copy
        ' back through its setter when Clonar returns.
        Clonar(RegistroOriginal)
    End Sub

    ''' <summary>
    ''' Each parameter name is the at-symbol, then the column name, then Sufijo. GetSentenciaUpdate
    ''' writes its placeholders without a suffix, so Sufijo must stay empty for that statement.
    ''' </summary>
    Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
        With Objeto
            MySqlComando.Parameters.AddWithValue(ZenriTor.Core.Database.Mapper.Symbols.AtSymbol + Unicos.Código + Sufijo, .Código)
            MySqlComando.Parameters.AddWithValue(ZenriTor.Core.Database.Mapper.Symbols.AtSymbol + Unicos.Factor + Sufijo, .Factor)
        End With
    End Sub

    Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "gimp_cod,gimp_fac",
                                              Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
        Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(Mapper.SelectStart + ListaCampos + Mapper.SelectEnd, Parámetros, ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySQL, True)
    End Function

    Public Function GetSentenciaUpdate() As String
        Dim Sentencia As String = Mapper.Identifiers.Empty
        ' When neither value differs from the snapshot, the empty identifier is returned and no
        ' statement is built.
        If Me.Código <> RegistroOriginal.Código OrElse Me.Factor <> RegistroOriginal.Factor Then
            Sentencia = Mapper.UpdateStart
            If Me.Código <> RegistroOriginal.Código Then
                Sentencia = Sentencia + Unicos.Código + Mapper.Identifiers.Equal +
                            ZenriTor.Core.Database.Mapper.Symbols.AtSymbol + Unicos.Código + Mapper.Identifiers.Comma
            End If
            If Me.Factor <> RegistroOriginal.Factor Then
                Sentencia = Sentencia + Unicos.Factor + Mapper.Identifiers.Equal +
                            ZenriTor.Core.Database.Mapper.Symbols.AtSymbol + Unicos.Factor + Mapper.Identifiers.Comma
            End If
            ' Drops the comma after the last assignment. For example, if only Factor changed, the
            ' text is UpdateStart plus the Factor assignment and a comma; this cuts the comma
            ' before UpdateEnd is appended.
            Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)
            Sentencia = Sentencia + Mapper.UpdateEnd
        End If
        Return Sentencia
    End Function

    Public Function FillRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
        Dim Recuperados As Integer = 0
        RaiseEvent EstatusChanged(Generador.Estatus.LoadingSimple)
        Dim Sentencia As String
        Sentencia = GetSentenciaSelect(Generador.ListaCampos.Primaria, Parámetros)
        Dim CnxJALRINIX As New MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim CmdJALRINIX As New MySqlCommand(Sentencia, CnxJALRINIX)
        Dim DrJALRINIX As MySqlDataReader = Nothing
        Try
            CnxJALRINIX.Open()
            ' CloseConnection makes the reader's Close in Finally also close the connection.
            DrJALRINIX = CmdJALRINIX.ExecuteReader(CommandBehavior.CloseConnection)
            ' Each row overwrites this same object and retakes the snapshot, so with several
            ' matches only the last row remains, while the return value counts all rows read.
            While DrJALRINIX.Read
                FillRecordFromDataReader(DrJALRINIX)
                InicializaRegistro()
                Recuperados += 1
            End While
        Catch ex As MySqlException
            RaiseEvent EstatusChanged(Generador.Estatus.ErrorLoading)
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged(Generador.Estatus.ErrorLoading)
            Throw ex
        Finally
            If Not DrJALRINIX Is Nothing Then
                DrJALRINIX.Close()
            End If
            If Not CmdJALRINIX Is Nothing Then
                CmdJALRINIX.Dispose()
            End If
            CnxJALRINIX.Dispose()
        End Try
        RaiseEvent EstatusChanged(Mapper.Identifiers.Empty)
        Return Recuperados
    End Function

    Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
        ' A NULL column leaves the current value untouched, so a new object keeps the
        ' constructor's zero.
        If Not IsDBNull(DataReader.Item(Unicos.Código)) Then
            Me.Código = CShort(DataReader.Item(Unicos.Código))
        End If
        If Not IsDBNull(DataReader.Item(Unicos.Factor)) Then
            Me.Factor = CDec(DataReader.Item(Unicos.Factor))
        End If
    End Sub

End Class
End Namespace
