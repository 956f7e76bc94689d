' Maps one point-of-sale movement configuration row between MySQL and this object. FillRecord runs
' a select and copies each row into the fields through FillRecordFromDataReader, then snapshots
' them into RegistroOriginal through InicializaRegistro. A later GetSentenciaUpdate compares the
' current values with that snapshot and emits SET assignments only for the columns that differ.
' AddParámetros binds the six column values under names built from the column constants plus an
' optional suffix.
Imports ZenriTor.Core.Database

Namespace Database.Módulos.PuntoDeVenta.Configuración.Movimientos
  Public Class Registro
    Inherits Estructura

    Public Event EstatusChanged(ByVal Estatus As String)

    ''' <summary>
    ''' Snapshot of the values last loaded. GetSentenciaUpdate reads every field from it, so it must
    ''' be set, through InicializaRegistro or the setter, before an update is built.
    ''' </summary>
    Private RegistroOriginalP As Movimientos.Registro
    Public Property RegistroOriginal As Movimientos.Registro
      Get
        Return RegistroOriginalP
      End Get
      Set(value As Movimientos.Registro)
        RegistroOriginalP = value
      End Set
    End Property

    ''' <summary>
    ''' Defaults are empty strings, zero amount and code, and both flags off. A fresh
    ''' ParámetrosEspeciales object is created so Clonar and FillRecordFromDataReader can use it
    ''' without a null check.
    ''' </summary>
    Public Sub New()
      Me.ArtículoAdicional = String.Empty
      Me.ImporteAdicional = 0
      Me.Código = 0
      Me.Nombre = String.Empty
      Me.SolicitarCliente = False
      Me.SolicitarNombre = False
      Me.ParámetrosEspeciales = New ZenriTor.JALRINIX.Database.Módulos.Comunes.ParámetrosEspeciales.Registro
    End Sub

    ''' <summary>
    ''' Destino is ByRef, so the caller's variable is replaced by a new instance rather than written
    ''' into. The six scalar fields are copied directly, and the special-parameters object is passed
    ''' to its own Clonar with the new instance's default object as the target.
    ''' </summary>
    Public Sub Clonar(ByRef Destino As Registro)
      Destino = New Registro With {
         .ArtículoAdicional = Me.ArtículoAdicional,
         .ImporteAdicional = Me.ImporteAdicional,
         .Código = Me.Código,
         .Nombre = Me.Nombre,
         .SolicitarCliente = Me.SolicitarCliente,
         .SolicitarNombre = Me.SolicitarNombre
      }
      Me.ParámetrosEspeciales.Clonar(Destino.ParámetrosEspeciales)
    End Sub

    Public Sub InicializaRegistro()
      ' RegistroOriginal is a property passed ByRef, so Visual Basic writes the new copy back
      ' through its setter after Clonar returns.
      Me.Clonar(RegistroOriginal)
    End Sub

    ''' <summary>
    ''' Parameter names are column names plus Sufijo. The update's WHERE takes pvcm_id with the
    ''' Comunes.Sufijos.Original suffix, so the snapshot must be added with that suffix.
    ''' </summary>
    Public Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand, ByVal Objeto As Movimientos.Registro, Optional ByVal Sufijo As String = "")
      With Objeto
        ' An empty additional-article string is bound as Nothing instead of as an empty string;
        ' the other five values are boxed with CObj as they are.
        MySqlComando.Parameters.AddWithValue(pvcm_adi_art & Sufijo, IIf(.ArtículoAdicional = String.Empty, Nothing, .ArtículoAdicional))
        MySqlComando.Parameters.AddWithValue(pvcm_adi_imp & Sufijo, CObj(.ImporteAdicional))
        MySqlComando.Parameters.AddWithValue(pvcm_cod & Sufijo, CObj(.Código))
        MySqlComando.Parameters.AddWithValue(pvcm_nom & Sufijo, CObj(.Nombre))
        MySqlComando.Parameters.AddWithValue(pvcm_sol_cli & Sufijo, CObj(.SolicitarCliente))
        MySqlComando.Parameters.AddWithValue(pvcm_sol_nom & Sufijo, CObj(.SolicitarNombre))
      End With
    End Sub

    ''' <summary>
    ''' The default field list is the six columns that AddParámetros binds, comma-joined. The
    ''' assembled statement and Parámetros are passed on to the shared Core helper.
    ''' </summary>
    Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = pvcm_adi_art & Coma & pvcm_adi_imp & Coma & pvcm_cod & Coma & pvcm_nom & Coma & pvcm_sol_cli & Coma & pvcm_sol_nom,
                                             Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
      Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(Select_ & ListaCampos & From_ & TableName, Parámetros)
    End Function

    Public Function GetSentenciaUpdate() As String
      Dim Sentencia = String.Empty
      With Me
        If .ArtículoAdicional <> Me.RegistroOriginal.ArtículoAdicional OrElse
           .ImporteAdicional <> Me.RegistroOriginal.ImporteAdicional OrElse
           .Código <> Me.RegistroOriginal.Código OrElse
           .Nombre <> Me.RegistroOriginal.Nombre OrElse
           .SolicitarCliente <> Me.RegistroOriginal.SolicitarCliente OrElse
           .SolicitarNombre <> Me.RegistroOriginal.SolicitarNombre Then
          Sentencia = Update_ + " "
          If .ArtículoAdicional <> Me.RegistroOriginal.ArtículoAdicional Then
            Sentencia += pvcm_adi_art + asignacion + "@" + pvcm_adi_art + Coma_separadora
          End If
          If .ImporteAdicional <> Me.RegistroOriginal.ImporteAdicional Then
            Sentencia += pvcm_adi_imp + asignacion + "@" + pvcm_adi_imp + Coma_separadora
          End If
          If .Código <> Me.RegistroOriginal.Código Then
            Sentencia += pvcm_cod + asignacion + "@" + pvcm_cod + Coma_separadora
          End If
          If .Nombre <> Me.RegistroOriginal.Nombre Then
            Sentencia += pvcm_nom + asignacion + "@" + pvcm_nom + Coma_separadora
          End If
          If .SolicitarCliente <> Me.RegistroOriginal.SolicitarCliente Then
            Sentencia += pvcm_sol_cli + asignacion + "@" + pvcm_sol_cli + Coma_separadora
          End If
          If .SolicitarNombre <> Me.RegistroOriginal.SolicitarNombre Then
            Sentencia += pvcm_sol_nom + asignacion + "@" + pvcm_sol_nom + Coma_separadora
          End If

          ' Drops the last character, which here is the end of the separator appended after the
          ' final assignment; at least one assignment exists because the outer If passed. Example:
          ' if only Nombre changed, the result is Update_, a space, pvcm_nom assigned @pvcm_nom,
          ' then the WHERE clause.
          Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)
          ' The row is located through a pvcm_id parameter carrying the Comunes.Sufijos.Original
          ' suffix, not through an unsuffixed one.
          Sentencia += Where_ + pvcm_id + asignacion + "@" + pvcm_id + Comunes.Sufijos.Original
        End If
      End With
      Return Sentencia
    End Function

    ''' <summary>
    ''' Returns the number of rows read. With several rows the object ends up holding the last one;
    ''' with none it keeps its prior values and snapshot.
    ''' </summary>
    Public Function FillRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
      RaiseEvent EstatusChanged(Actualizando_información)
      Dim Contador As Integer = 0
      Dim Sentencia As String = GetSentenciaSelect(ListaCamposForFindRecord, Parámetros)
      'Va hacer una llamada a la base de datos
      Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(ZenriTor.JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString())
      Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, MySqlConexión)
      Dim MySqlRegistro As MySql.Data.MySqlClient.MySqlDataReader = Nothing
      Try
        MySqlConexión.Open()
        ' CloseConnection ties the connection to the reader, so closing the reader in Finally also
        ' closes the connection.
        MySqlRegistro = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
        While MySqlRegistro.Read()
          Me.FillRecordFromDataReader(MySqlRegistro)
          ' The snapshot is retaken after each row, so RegistroOriginal matches whatever row was
          ' loaded last.
          Me.InicializaRegistro()
          Contador += 1
        End While
      Catch Ex As MySql.Data.MySqlClient.MySqlException
        ' On any failure the status changes to Recuperando_información and the exception
        ' propagates. The empty status at the end is raised only when the read succeeds.
        RaiseEvent EstatusChanged(Recuperando_información)
        Throw Ex
      Catch Ex As Exception
        RaiseEvent EstatusChanged(Recuperando_información)
        Throw Ex
      Finally
        If MySqlRegistro IsNot Nothing Then
          MySqlRegistro.Close()
        End If
        If MySqlComando IsNot Nothing Then
          MySqlComando.Dispose()
        End If
        If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
      End Try
      RaiseEvent EstatusChanged(String.Empty)
      Return Contador
    End Function

    ''' <summary>
    ''' Columns are looked up by the pvcm_ names, so the select must return them under those names,
    ''' including pvcm_ale_par, which the default GetSentenciaSelect list does not contain. A DBNull
    ''' column leaves that field's current value untouched.
    ''' </summary>
    Public Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)
      With Me
        If Not IsDBNull(DataReader.Item(pvcm_adi_art)) Then
          .ArtículoAdicional = CStr(DataReader.Item(pvcm_adi_art))
        End If
        If Not IsDBNull(DataReader.Item(pvcm_adi_imp)) Then
          .ImporteAdicional = CDec(DataReader.Item(pvcm_adi_imp))
        End If
        If Not IsDBNull(DataReader.Item(pvcm_cod)) Then
          ' CShort requires the code column to fit a 16-bit integer; otherwise the conversion
          ' throws.
          .Código = CShort(DataReader.Item(pvcm_cod))
        End If
        If Not IsDBNull(DataReader.Item(pvcm_nom)) Then
          .Nombre = CStr(DataReader.Item(pvcm_nom))
        End If
        If Not IsDBNull(DataReader.Item(pvcm_sol_cli)) Then
          .SolicitarCliente = CBool(DataReader.Item(pvcm_sol_cli))
        End If
        If Not IsDBNull(DataReader.Item(pvcm_sol_nom)) Then
          .SolicitarNombre = CBool(DataReader.Item(pvcm_sol_nom))
        End If
        If Not IsDBNull(DataReader.Item(pvcm_ale_par)) Then
          .ParámetrosEspeciales.Parámetros = CStr(DataReader.Item(pvcm_ale_par))
        End If
      End With
    End Sub

  End Class
End Namespace
