' Represents one sales movement type and carries its own change tracking. After loading through
' FillRecord, or FillRecordFromDataReader followed by InicializaRegistro, a copy of the fields
' sits in RegistroOriginal. GetSentenciaUpdate compares the live fields with that copy to build an
' UPDATE that sets only the changed columns, and AddParámetros supplies the values for both sides.
' The SELECT names a table built from the working branch code, so the query follows the branch
' held in the global state.
Imports ZenriTor.JALRINIX.Módulos

Namespace Database.Módulos.Ventas.Configuración.Movimientos
    Public Class Registro
        Inherits Estructura
        Public Event EstatusChanged(ByVal Estatus As String)

#Region " Propiedades "

        ''' <summary>
        ''' Registro Original del tipo de Movimiento de Venta
        ''' </summary>
        ''' <remarks>Se utiliza para mantener una copia del Registro original y detectar los campos que han cambiado.</remarks>
        Public Property RegistroOriginal As Registro

        ''' <summary>
        ''' These defaults remain whenever a column comes back NULL, because
        ''' FillRecordFromDataReader leaves the field untouched in that case. RegistroOriginal stays
        ''' Nothing until InicializaRegistro runs.
        ''' </summary>
        Public Sub New()
            MyClass.Código = 0
            MyClass.Nombre = EstatusEnum.Ninguno
            MyClass.Abreviatura = EstatusEnum.Ninguno
            MyClass.Tipo = Enumeraciones.TipoMovimientosEnum.Ninguno
            MyClass.Reporte = 0
            Me.Folio = EstatusEnum.DefaultValue
        End Sub

#End Region

#Region " Procedimientos para Hacer Clon del Estado Actual de los Campos de este Registro "

        ''' <summary>
        ''' Destino is ByRef and is always replaced by a new object, so whatever it referred to
        ''' before is not modified. Folio is copied but RegistroOriginal is not, so the copy has no
        ''' snapshot of its own.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro()
            With Destino
                .Código = MyClass.Código
                .Nombre = MyClass.Nombre
                .Abreviatura = MyClass.Abreviatura
                .Tipo = MyClass.Tipo
                .Reporte = MyClass.Reporte
                .Folio = MyClass.Folio
            End With
        End Sub

        ''' <summary>
        ''' Replaces the snapshot with a fresh copy of the current fields; calling it after a save
        ''' is what makes later comparisons report no change. It must run at least once before
        ''' GetSentenciaUpdate, which reads RegistroOriginal without a Nothing check.
        ''' </summary>
        Public Sub InicializaRegistro()
            Dim RegistroActual As Registro = Me.RegistroOriginal
            Clonar(RegistroActual)
            Me.RegistroOriginal = RegistroActual
        End Sub

#End Region

#Region " Procedimientos de Obtención de la Sentencia SELECT, INSERT O UPDATE "

        ''' <summary>
        ''' Adds five parameters, each named by its column name plus Sufijo; Folio is not among
        ''' them. Calling it twice with different suffixes lets the original and current values
        ''' share one command, as UpdateRecords does.
        ''' </summary>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
            With Objeto
                MySqlComando.Parameters.AddWithValue(DatosCompartidos.Código & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue(DatosCompartidos.Nombre & Sufijo, .Nombre)
                MySqlComando.Parameters.AddWithValue(DatosCompartidos.Abreviatura & Sufijo, .Abreviatura)
                MySqlComando.Parameters.AddWithValue(DatosCompartidos.Tipo & Sufijo, .Tipo)
                MySqlComando.Parameters.AddWithValue(DatosCompartidos.Reporte & Sufijo, .Reporte)
            End With
        End Sub

        ''' <summary>
        ''' The FROM part is assembled from the working branch code, the movements table text, the
        ''' sales module constant and the latest-movement text. The result and Parámetros then go to
        ''' the shared MySql builder.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Ventas.Configuración.Movimientos.Estructura.ListaCampos, Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(DatosCompartidos.SentenciaSelect & ListaCampos & DatosCompartidos.SentenciaFrom & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & DatosCompartidos.TablaMovimientos & Constantes.MóduloVentas & DatosCompartidos.ÚltimoMovimiento, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        ''' <summary>
        ''' Obtiene la Sentencia UPDATE para modificar los campos editables del registro actual de Movimientos del Módulo de Ventas.
        ''' </summary>
        ''' <remarks>Si los valores del Registro original son los mismos, no realiza la actualización.</remarks>
        Public Function GetSentenciaUpdate() As String
            ' This marker is returned unchanged when none of the five columns differ, and callers
            ' compare against it to skip the record. A change to Folio alone does not count here.
            Dim SentenciaUpdate As String = EstatusEnum.TablaActualizadaConÉxito
            If MyClass.Código <> Me.RegistroOriginal.Código OrElse
                MyClass.Nombre <> Me.RegistroOriginal.Nombre OrElse
                MyClass.Abreviatura <> Me.RegistroOriginal.Abreviatura OrElse
                MyClass.Tipo <> Me.RegistroOriginal.Tipo OrElse
                MyClass.Reporte <> Me.RegistroOriginal.Reporte Then
                SentenciaUpdate = DatosCompartidos.SentenciaUpdate
                ' Only the changed columns go into SET, each from the parameter with the current
                ' value (no suffix); the original code locates the row.
                If MyClass.Código <> Me.RegistroOriginal.Código Then SentenciaUpdate &= DatosCompartidos.Código & DatosCompartidos.Igual & DatosCompartidos.Código & DatosCompartidos.Coma
                If MyClass.Nombre <> Me.RegistroOriginal.Nombre Then SentenciaUpdate &= DatosCompartidos.Nombre & DatosCompartidos.Igual & DatosCompartidos.Nombre & DatosCompartidos.Coma
                If MyClass.Abreviatura <> Me.RegistroOriginal.Abreviatura Then SentenciaUpdate &= DatosCompartidos.Abreviatura & DatosCompartidos.Igual & DatosCompartidos.Abreviatura & DatosCompartidos.Coma
                If MyClass.Tipo <> Me.RegistroOriginal.Tipo Then SentenciaUpdate &= DatosCompartidos.Tipo & DatosCompartidos.Igual & DatosCompartidos.Tipo & DatosCompartidos.Coma
                If MyClass.Reporte <> Me.RegistroOriginal.Reporte Then SentenciaUpdate &= DatosCompartidos.Reporte & DatosCompartidos.Igual & DatosCompartidos.Reporte & DatosCompartidos.Coma
                ' Drops the last character, which is the trailing separator left by the final
                ' assignment. For example, with only Nombre and Tipo changed, SET holds two
                ' assignments and only the separator after the Tipo one is removed.
                SentenciaUpdate = SentenciaUpdate.Substring(0, SentenciaUpdate.Length - 1)
                SentenciaUpdate &= DatosCompartidos.SentenciaWhere & DatosCompartidos.Código & DatosCompartidos.Igual & DatosCompartidos.Código & EstatusEnum.ValorOriginalCapturado
            End If
            Return SentenciaUpdate
        End Function

#End Region

#Region " Procedimientos para la Obtención de los Valores de los Registros "

        ''' <summary>
        ''' Loads into this instance. Each returned row overwrites the fields and takes a new
        ''' snapshot, so with several rows the object ends up holding the last one while the return
        ''' value counts all of them. Zero rows leaves the fields as they were and returns 0.
        ''' </summary>
        Public Function FillRecord(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(DatosCompartidos.EstatusEnum.LeyendoTabla)
            Dim Registros As Integer = 0
            Dim SentenciaSelect As String = Me.GetSentenciaSelect(DatosCompartidos.ListaCampos, Parámetros)

            ' Abrimos la Conexión
            Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)

            ' Creamos el Comando
            Dim MySqlComando As New MySql.Data.MySqlClient.MySqlCommand(SentenciaSelect, MySqlConexión)

            Dim MySqlDataReader As MySql.Data.MySqlClient.MySqlDataReader = Nothing

            Try
                MySqlConexión.Open()
                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
                Do While MySqlDataReader.Read
                    Me.FillRecordFromDataReader(MySqlDataReader)
                    MyClass.InicializaRegistro()
                    Registros += 1
                Loop
            Catch ex As MySql.Data.MySqlClient.MySqlException
                RaiseEvent EstatusChanged(DatosCompartidos.EstatusEnum.ErrorAlLeerTabla)
                Throw ex
            Catch ex As Exception
                RaiseEvent EstatusChanged(DatosCompartidos.EstatusEnum.ErrorAlLeerTabla)
                Throw ex
            Finally
                If MySqlDataReader IsNot Nothing Then MySqlDataReader.Close()
                If MySqlComando IsNot Nothing Then MySqlComando.Dispose()
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            RaiseEvent EstatusChanged(DatosCompartidos.EstatusEnum.TablaLeídaConÉxito)
            Return Registros
        End Function

        ''' <summary>
        ''' Columns are read by name, so the SELECT must return each of them plus a column called
        ''' Folio, or the reader's indexer throws. A NULL column keeps the field's current value, so
        ''' on reload the previous values survive.
        ''' </summary>
        Public Sub FillRecordFromDataReader(ByVal DataReader As MySql.Data.MySqlClient.MySqlDataReader)
            If Not IsDBNull(DataReader(DatosCompartidos.Código)) Then Me.Código = CInt(DataReader(DatosCompartidos.Código))
            If Not IsDBNull(DataReader(DatosCompartidos.Nombre)) Then Me.Nombre = CStr(DataReader(DatosCompartidos.Nombre))
            If Not IsDBNull(DataReader(DatosCompartidos.Abreviatura)) Then Me.Abreviatura = CStr(DataReader(DatosCompartidos.Abreviatura))
            If Not IsDBNull(DataReader(DatosCompartidos.Tipo)) Then Me.Tipo = CType(DataReader(DatosCompartidos.Tipo), Enumeraciones.TipoMovimientosEnum)
            If Not IsDBNull(DataReader(DatosCompartidos.Reporte)) Then Me.Reporte = CInt(DataReader(DatosCompartidos.Reporte))
            If Not IsDBNull(DataReader("Folio")) Then Me.Folio = CStr(DataReader("Folio"))
        End Sub

#End Region

    End Class
End Namespace
