Imports ZenriTor.Core.Database

Namespace Database.Módulos.Compras.Configuración.Movimientos
''' <summary>
''' One purchase movement type plus a snapshot of its last loaded or saved values. The snapshot is
''' used to update only the changed columns.
''' </summary>
Public Class Registro
    Inherits Estructura
    Public Event EstatusChanged(ByVal Estatus As String)
    Private _RegistroOriginal As Registro

    ''' <summary>
    ''' Defaults for a new record. Código 0 is never returned by the select, which reads only codes
    ''' above zero.
    ''' </summary>
    Public Sub New()
        'Campo. Código. Tipo: integer. Auto-increment.
        Código = 0
        'Campo. Nombre. Tipo: varchar(20).
        Nombre = JALRINIX.Bases.Actividades.Ninguna
        'Campo. Abreviatura. Tipo: varchar(15).
        Abreviatura = JALRINIX.Bases.Actividades.Ninguna
        'Campo. Tipo. Tipo: tinyint(4).
        Tipo = JALRINIX.Módulos.Enumeraciones.TipoMovimientosEnum.Ninguno
        'Campo. Reporte. Tipo: int(11).
        Reporte = 0
        'Campo. Folio. Tipo: varchar(15).
        Folio = JALRINIX.Bases.Actividades.CadenaVacíaSinSQL
    End Sub
    Public Property RegistroOriginal() As Registro
        Get
            Return _RegistroOriginal
        End Get
        Set(ByVal Value As Registro)
            _RegistroOriginal = Value
        End Set
    End Property
    ''' <summary>
    ''' Always replaces Destino with a new instance, so the snapshot shares no state with the live
    ''' record. Folio is copied too, although AddParámetros does not send it.
    ''' </summary>
    Public Sub Clonar(ByRef Destino As Registro)
        'Creamos operando
        Destino = New Registro
        'La siguiente instrucción sirve para que la llenada de datos sea más rápida.
        With Destino
            'Campo. Código. Tipo: integer. Auto-increment.
            .Código = Código
            'Campo. Nombre. Tipo: varchar(20).
            .Nombre = Nombre
            'Campo. Abreviatura. Tipo: varchar(15).
            .Abreviatura = Abreviatura
            'Campo. Tipo. Tipo: tinyint(4).
            .Tipo = Tipo
            'Campo. Reporte. Tipo: int(11).
            .Reporte = Reporte
            'Campo. Folio. Tipo: varchar(15).
            .Folio = Folio
        End With
    End Sub
    Public Sub InicializaRegistro()
        Clonar(RegistroOriginal)
    End Sub
    ''' <summary>
    ''' Sufijo keeps the original values apart from the new ones in the same command. Every call
    ''' adds all five fields, whether or not they changed.
    ''' </summary>
    Public Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
        With Objeto
            'Campo. Código. Tipo: integer. Auto-increment.
            MySqlComando.Parameters.AddWithValue(Movimientos.Constantes.Código & Sufijo, .Código)
            'Campo. Nombre. Tipo: varchar(20).
            MySqlComando.Parameters.AddWithValue(Movimientos.Constantes.Nombre & Sufijo, .Nombre)
            'Campo. Abreviatura. Tipo: varchar(15).
            MySqlComando.Parameters.AddWithValue(Movimientos.Constantes.Abreviatura & Sufijo, .Abreviatura)
            'Campo. Tipo. Tipo: tinyint(4).
            MySqlComando.Parameters.AddWithValue(Movimientos.Constantes.Tipo & Sufijo, .Tipo)
            'Campo. Reporte. Tipo: int(11).
            MySqlComando.Parameters.AddWithValue(Movimientos.Constantes.Reporte & Sufijo, .Reporte)
        End With
    End Sub

    'Lectura de datos
    Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Estructura.ListaCampos, Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String

        ' Codes above zero, each with the next folio of the working branch (@SucursalDeTrabajo,
        ' which the command that runs it carries) and the purchasing module (folios). The final
        ' text comes from Funciones.GetSentenciaSelect together with the optional Parámetros.
        Return Funciones.GetSentenciaSelect("SELECT " & ListaCampos &
                    " FROM " & TableName &
                    " LEFT JOIN folios ON fol_suc=@SucursalDeTrabajo AND fol_mod='" & JALRINIX.Módulos.Constantes.MóduloCompras &
                    "' AND fol_mov=ccm_cod WHERE ccm_cod>0 ", Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)

    End Function
    ''' <summary>
    ''' Returns Ninguna when nothing changed, and callers treat that as "skip". RegistroOriginal
    ''' must be set before calling.
    ''' </summary>
    Public Function GetSentenciaUpdate() As String

        Dim Sentencia As String = JALRINIX.Bases.Actividades.Ninguna

        With Me
            If .Código <> _RegistroOriginal.Código OrElse .Nombre <> _RegistroOriginal.Nombre OrElse .Abreviatura <> _RegistroOriginal.Abreviatura OrElse .Tipo <> _RegistroOriginal.Tipo OrElse .Reporte <> _RegistroOriginal.Reporte Then
                Sentencia = "UPDATE " & TableName & " SET "

                If .Código <> _RegistroOriginal.Código Then Sentencia += "ccm_cod=@ccm_cod,"
                If .Nombre <> _RegistroOriginal.Nombre Then Sentencia += "ccm_nom=@ccm_nom,"
                If .Abreviatura <> _RegistroOriginal.Abreviatura Then Sentencia += "ccm_abr=@ccm_abr,"
                If .Tipo <> _RegistroOriginal.Tipo Then Sentencia += "ccm_tip=@ccm_tip,"
                If .Reporte <> _RegistroOriginal.Reporte Then Sentencia += "ccm_rep=@ccm_rep,"
                ' Drops the trailing comma left by the last assignment. For example, "SET
                ' ccm_nom=@ccm_nom," becomes "SET ccm_nom=@ccm_nom".
                Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)

                ' The row is located by its original code, so a changed code still updates the
                ' right row.
                Sentencia += " WHERE ccm_cod=@ccm_cod_Original"
            End If
        End With

        Return Sentencia

    End Function
    ''' <summary>
    ''' Uses the same query as the collection. If several rows come back, the record keeps the last
    ''' one. Returns the number of rows read.
    ''' </summary>
    Public Function FillRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer

        RaiseEvent EstatusChanged(JALRINIX.Bases.Actividades.ObteniendoDatos)
        FillRecord = 0

        Dim Sentencia As String = GetSentenciaSelect(JALRINIX.Bases.Actividades.Todos, Parámetros)
        Dim ConnectionSQL As New MySql.Data.MySqlClient.MySqlConnection(JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
        Dim Comando As New MySql.Data.MySqlClient.MySqlCommand(Sentencia, ConnectionSQL)
        Comando.Parameters.AddWithValue("@SucursalDeTrabajo", JALRINIX.Módulos.VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código)
        Dim Lector As MySql.Data.MySqlClient.MySqlDataReader = Nothing

        Try
            ConnectionSQL.Open()
            Lector = Comando.ExecuteReader(CommandBehavior.CloseConnection)

            While Lector.Read
                FillRecordFromDataReader(Lector)
                InicializaRegistro()
                FillRecord += 1
            End While
        Catch ex As MySql.Data.MySqlClient.MySqlException
            RaiseEvent EstatusChanged(JALRINIX.Bases.Actividades.Ninguna)
            Throw ex
        Catch ex As Exception
            RaiseEvent EstatusChanged(JALRINIX.Bases.Actividades.Ninguna)
            Throw ex
        Finally
            If Lector IsNot Nothing Then Lector.Close()
            If Comando IsNot Nothing Then Comando.Dispose()
            If ConnectionSQL IsNot Nothing Then ConnectionSQL.Dispose()
        End Try

        RaiseEvent EstatusChanged(JALRINIX.Bases.Actividades.Ninguna)

    End Function
    ''' <summary>
    ''' A null column leaves the current value untouched, so the defaults from New survive.
    ''' </summary>
    Public Sub FillRecordFromDataReader(DataReader As MySql.Data.MySqlClient.MySqlDataReader)

        With Me
            'Campo. Código. Tipo: integer. Auto-increment.
            If Not IsDBNull(DataReader(Movimientos.Constantes.Código)) Then .Código = DataReader(Movimientos.Constantes.Código)
            'Campo. Nombre. Tipo: varchar(20).
            If Not IsDBNull(DataReader(Movimientos.Constantes.Nombre)) Then .Nombre = DataReader(Movimientos.Constantes.Nombre)
            'Campo. Abreviatura. Tipo: varchar(15).
            If Not IsDBNull(DataReader(Movimientos.Constantes.Abreviatura)) Then .Abreviatura = DataReader(Movimientos.Constantes.Abreviatura)
            'Campo. Tipo. Tipo: tinyint(4).
            If Not IsDBNull(DataReader(Movimientos.Constantes.Tipo)) Then .Tipo = DataReader(Movimientos.Constantes.Tipo)
            'Campo. Reporte. Tipo: int(11).
            If Not IsDBNull(DataReader(Movimientos.Constantes.Reporte)) Then .Reporte = DataReader(Movimientos.Constantes.Reporte)
            'Campo. Folio. Tipo: varchar(15).
            If Not IsDBNull(DataReader(Movimientos.Constantes.Folio)) Then .Folio = DataReader(Movimientos.Constantes.Folio)
        End With
    End Sub
End Class
End Namespace
