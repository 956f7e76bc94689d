' Represents one bank movement type and carries its own persistence logic. Each record keeps a
' RegistroOriginal copy, taken by InicializaRegistro after loading or saving. GetSentenciaUpdate
' compares the current fields with that copy and emits an UPDATE covering only the changed
' columns, and AddParámetros binds the values for it. FillRecordFromDataReader maps one reader row
' onto the fields and is shared by FillRecord here and by the collection's FillRecords.
Namespace Database.Módulos.Bancos.Configuración.Movimientos
    Public Class Registro : Inherits Estructura

        Public Event EstatusChanged(Estatus As String)

        Public Property RegistroOriginal As Registro

        ''' <summary>
        ''' These defaults stay in place for any column that comes back as DBNull, because
        ''' FillRecordFromDataReader skips such columns.
        ''' </summary>
        Public Sub New()
            '..Campo Código de este registro..
            Me.Código = Constantes.Cero
            Me.Nombre = Constantes.VACIO
            Me.Abreviatura = Constantes.VACIO
            Me.Tipo = Enumeraciones.TipoMovimientosEnum.Ninguno
            Me.Reporte = Constantes.Cero
            Me.Folio = Constantes.NoAsignado
        End Sub

        ''' <summary>
        ''' Destino receives a new object rather than the caller's instance, so the copy shares no
        ''' reference with this record. Folio is copied even though GetSentenciaUpdate does not
        ''' compare it.
        ''' </summary>
        Public Shadows Sub Clonar(ByRef Destino As Registro)
            '..Clonar la información del registro original al registro destino
            Destino = New Registro()

            With Destino
                .Código = Me.Código
                .Nombre = Me.Nombre
                .Abreviatura = Me.Abreviatura
                .Tipo = Me.Tipo
                .Reporte = Me.Reporte
                .Folio = Me.Folio
            End With
        End Sub

        Public Sub InicializaRegistro()
            ' Passing the RegistroOriginal property ByRef works because Visual Basic writes the
            ' new object back to the property after the call, replacing the previous snapshot.
            Clonar(RegistroOriginal)
        End Sub

        ''' <summary>
        ''' Binds the five edited fields under their column names plus Sufijo; Folio is not bound.
        ''' Callers add one set with the ValorOriginal suffix for the WHERE clause and one
        ''' unsuffixed set for the SET list, clearing the parameters first.
        ''' </summary>
        Public Shared Sub AddParámetros(MySqlComando As MySql.Data.MySqlClient.MySqlCommand, Objeto As Registro, Optional Sufijo As String = Constantes.VACIO)
            ' Añadir los parámetros para la sentencia
            With Objeto

                MySqlComando.Parameters.AddWithValue(Movimientos.ColCódigo & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue(Movimientos.ColNombre & Sufijo, .Nombre)
                MySqlComando.Parameters.AddWithValue(Movimientos.ColAbreviatura & Sufijo, .Abreviatura)
                MySqlComando.Parameters.AddWithValue(Movimientos.ColTipo & Sufijo, .Tipo)
                MySqlComando.Parameters.AddWithValue(Movimientos.ColReporte & Sufijo, .Reporte)
            End With
        End Sub

        ''' <summary>
        ''' Restricts rows to the working branch and the bank module by concatenating those codes
        ''' into the statement text. The core helper then combines that text with Parámetros.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ListaCampos As String = Estructura.ListaCampos,
                                                  Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String

            Return Core.Database.Funciones.GetSentenciaSelect(
                Constantes.Select & ListaCampos & Constantes.From &
                TableName & " " & Constantes.TableAlias & Constantes.YSucursal & EstructuraGlobal.SucursalDeTrabajo.Código &
                Constantes.YMódulo & ZenriTor.JALRINIX.Módulos.Constantes.MóduloBancos & Constantes.YAlias,
                Parámetros, Core.Database.Enumeraciones.ServidoresEnum.Ninguno, True
            )
        End Function

        ''' <summary>
        ''' Returns an empty string when nothing changed, which callers use to skip the record.
        ''' RegistroOriginal must be set first or the comparison throws. Example: if only Nombre and
        ''' Tipo differ, the SET list gets the Nombre and Tipo assignments, each ending in a
        ''' separator. The last separator is cut, and the WHERE matches the table's code column
        ''' against the original-valued code parameter.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String
            Dim Sentencia As String = Constantes.VACIO

            If Me.Código <> Me.RegistroOriginal.Código OrElse
               Me.Nombre <> Me.RegistroOriginal.Nombre OrElse
               Me.Abreviatura <> Me.RegistroOriginal.Abreviatura OrElse
               Me.Tipo <> Me.RegistroOriginal.Tipo OrElse
               Me.Reporte <> Me.RegistroOriginal.Reporte Then

                Sentencia = Constantes.UpdateDe & TableName & Constantes.SET

                If Me.Código <> Me.RegistroOriginal.Código Then
                    Sentencia &= ColCódigo & Constantes.Igual & Constantes.ColParámetro & ColCódigo & Constantes.Coma
                End If

                If Me.Nombre <> Me.RegistroOriginal.Nombre Then
                    Sentencia &= ColNombre & Constantes.Igual & Constantes.ColParámetro & ColNombre & Constantes.Coma
                End If

                If Me.Abreviatura <> Me.RegistroOriginal.Abreviatura Then
                    Sentencia &= ColAbreviatura & Constantes.Igual & Constantes.ColParámetro & ColAbreviatura & Constantes.Coma
                End If

                If Me.Tipo <> Me.RegistroOriginal.Tipo Then
                    Sentencia &= ColTipo & Constantes.Igual & Constantes.ColParámetro & ColTipo & Constantes.Coma
                End If

                If Me.Reporte <> Me.RegistroOriginal.Reporte Then
                    Sentencia &= ColReporte & Constantes.Igual & Constantes.ColParámetro & ColReporte & Constantes.Coma
                End If

                ' The outer condition guarantees at least one assignment, so a trailing separator
                ' is present to remove.
                Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)

                Sentencia &= Constantes.Where & TableName & "." & ColCódigo & Constantes.Igual & Constantes.ColParámetro & ColCódigo & Constantes.ValorOriginal

            End If

            Return Sentencia
        End Function
        ''' <summary>
        ''' Returns the number of rows read. Every row overwrites this same object, so with several
        ''' matches it ends holding the last one, and a DBNull column keeps the previous row's
        ''' value. With zero rows the fields and the snapshot are left unchanged.
        ''' </summary>
        Public Function FillRecord(Optional Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Dim SentenciaSQL As String
            Dim MySqlConexión As MySql.Data.MySqlClient.MySqlConnection
            Dim MySqlComando As MySql.Data.MySqlClient.MySqlCommand
            Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader

            RaiseEvent EstatusChanged(Constantes.MsgLeyendoDatosDeTablas)

            FillRecord = 0

            SentenciaSQL = GetSentenciaSelect(Constantes.ListaCampos, Parámetros)

            MySqlConexión = New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            MySqlComando = New MySql.Data.MySqlClient.MySqlCommand(SentenciaSQL, MySqlConexión)
            MySqlDataReader = Nothing

            Try
                MySqlConexión.Open()

                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                While MySqlDataReader.Read()
                    FillRecordFromDataReader(MySqlDataReader)
                    InicializaRegistro()
                    FillRecord += 1
                End While

            Catch ErrorSQL As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(Constantes.MsgFinalizaConError)
                Throw ErrorSQL
            Catch Excepcion As Exception
                RaiseEvent EstatusChanged(Constantes.MsgFinalizaConError)
                Throw Excepcion
            Finally
                If Not MySqlDataReader Is Nothing Then MySqlDataReader.Close()
                If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
                If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(Constantes.MsgFinalizaSinError)
        End Function
        ''' <summary>
        ''' Reads each column by name, so a column missing from the result makes the reader indexer
        ''' throw. DBNull values leave the current field untouched.
        ''' </summary>
        Public Sub FillRecordFromDataReader(DataReader As MySql.Data.MySqlClient.MySqlDataReader)

            With Me
                If Not IsDBNull(DataReader(Movimientos.ColCódigo)) Then .Código = DataReader(Movimientos.ColCódigo)
                If Not IsDBNull(DataReader(Movimientos.ColNombre)) Then .Nombre = DataReader(Movimientos.ColNombre)
                If Not IsDBNull(DataReader(Movimientos.ColAbreviatura)) Then .Abreviatura = DataReader(Movimientos.ColAbreviatura)
                If Not IsDBNull(DataReader(Movimientos.ColTipo)) Then .Tipo = DataReader(Movimientos.ColTipo)
                If Not IsDBNull(DataReader(Movimientos.ColReporte)) Then .Reporte = DataReader(Movimientos.ColReporte)
                If Not IsDBNull(DataReader(Movimientos.ColFolio)) Then .Folio = DataReader(Movimientos.ColFolio)
            End With

        End Sub

    End Class
End Namespace
