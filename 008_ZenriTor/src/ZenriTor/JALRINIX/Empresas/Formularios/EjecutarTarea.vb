' Runs one maintenance task against a MySQL database and shows each step as a row in the
' ctrListado tree list. The caller sets CadenaDeConexión and TipoTarea before the form is shown.
' On the first Shown event the form runs one of two tasks. The first reads every report's source
' text, replaces two resource strings in it and writes it back. The second inserts three dashboard
' reports built from embedded report bytes. Both tasks run synchronously on the UI thread and
' catch their own errors, so Shown always restores the cursor and the cancel button afterward.
Imports DevComponents
Imports DevComponents.Editors
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Datos
Imports ZenriTor.Core.Forms.Utilidades
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Modelos
Imports Stimulsoft.Report
Imports App.Resources
Imports ePropiedades = ZenriTor.Core.Forms.Modelos.PropiedadesControles

Namespace ZenriTor.JALRINIX.Empresas.Formularios
''' <summary>
''' Form that runs the task chosen by TipoTarea once, reporting progress in the second cell of each
''' ctrListado row.
''' </summary>
Public Class EjecutarTarea
    ''' <summary>
    ''' Chooses which routine EjecutarTarea_Shown calls. Any value not listed in its Select runs
    ''' nothing.
    ''' </summary>
    Public Enum TipoTareaEnum
        ActualizarReportes
        AgregarDashboards
    End Enum

    ''' <summary>
    ''' Must be set before the form is shown, because both task routines open their connection from
    ''' it during Shown.
    ''' </summary>
    Public CadenaDeConexión As String = My.Resources.VALOR_CERO
    Public TipoTarea As TipoTareaEnum = TipoTareaEnum.ActualizarReportes

    'Bandera que indicará si la tareá fue iniciada
    Dim TareaIniciadaBln As Boolean = False

    ''' <summary>
    ''' Adds the shadow panel and buttons bar to ControlesABloquear. It then shows and repaints the
    ''' form so it is on screen with the wait cursor before the long synchronous task starts in
    ''' Shown.
    ''' </summary>
    Private Sub EjecutarTarea_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor
        Me.ControlesABloquear.Add(ctrShadowPanel)
        Me.ControlesABloquear.Add(ctrButtonsBar)
        Me.Show()
        Me.Refresh()
    End Sub

    ''' <summary>
    ''' TareaIniciadaBln is set before the task starts, so a later Shown event only clears the
    ''' notification and never runs the task a second time.
    ''' </summary>
    Private Sub EjecutarTarea_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Me.ChangeNotificación(My.Resources.TXT_DICHO_CARACTER)
        If Not TareaIniciadaBln Then
            'Ya no volver a realizar la rutina
            Me.ChangeNotificación(My.Resources.MSG_EJECUCIÓN_TAREA_INICIADA)
            ' The task blocks the UI thread, so the cancel button stays disabled until the routine
            ' returns.
            ctrCancelar.Enabled = False
            TareaIniciadaBln = True
            Select Case TipoTarea
                Case TipoTareaEnum.ActualizarReportes
                    ActualizarReportes()
                Case TipoTareaEnum.AgregarDashboards
                    AgregarDashboards()
            End Select
            ' Reached after both success and failure, because each task routine handles its own
            ' exceptions.
            Me.Cursor = Cursors.Default
            ctrCancelar.Enabled = True
        End If
    End Sub

    Private Sub EjecutarTarea_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing

    End Sub

    ''' <summary>
    ''' Works in two phases on one connection and one reused command. Phase one loads all reports
    ''' into rows, with each row's Tag holding the report id. Phase two visits each row in turn: it
    ''' re-reads that report's source by id, replaces the two resource strings in it, and writes it
    ''' back with a parameterized update. The status cell shows each step.
    ''' </summary>
    Private Sub ActualizarReportes()
        Dim Conexión As New MySqlConnection(Me.CadenaDeConexión)
        Dim SQL As String
        Dim Comando As MySqlCommand
        Dim DataReader As MySqlDataReader
        Dim NuevoNode As DevComponents.AdvTree.Node
        Try
            'Abrir la conexión
            Conexión.Open()

            'Obtener los reportes del servidor
            SQL = My.Resources.SQL_Reportes_SEG
            Comando = New MySqlCommand(SQL, Conexión)
            DataReader = Comando.ExecuteReader

            'Crear en listview un nodo por cada uno de los reportes
            Me.ctrListado.BeginUpdate()
            ' Each row's text is the description followed by the key, wrapped in the opening and
            ' closing parenthesis resources. For example, description D and key K give D, opening,
            ' K, closing.
            Do While DataReader.Read
                NuevoNode = New DevComponents.AdvTree.Node(DataReader(My.Resources.CAMPO_Reportes_Descripcion) & My.Resources.TXT_DICHO_PARÉNTESIS_APERTURA & DataReader(My.Resources.CAMPO_Reportes_Clave) & My.Resources.TXT_DICHO_PARÉNTESIS_CIERRE)
                ' The added cell is Cells(1), which phase two overwrites with status messages for
                ' this row.
                NuevoNode.Cells.Add(New DevComponents.AdvTree.Cell(My.Resources.TXT_DICHO_CARACTER))
                NuevoNode.Tag = DataReader(My.Resources.CAMPO_Reportes_IdReporte)
                Me.ctrListado.Nodes.Add(NuevoNode)
            Loop
            Me.ctrListado.EndUpdate()
            ' The reader is closed before the command is reused, because a MySQL connection allows
            ' only one open reader at a time.
            DataReader.Close()

            'Actualizar el reporte
            For Each CurrentNode As DevComponents.AdvTree.Node In Me.ctrListado.Nodes
                Me.ctrListado.SelectedNode = CurrentNode
                CurrentNode.EnsureVisible()
                CurrentNode.Cells(1).Text = My.Resources.MSG_ACTUALIZANDO_REPORTES
                Me.ctrListado.Refresh()
                Varias.Esperar(100)

                'Obtener el origen del reporte
                SQL = My.Resources.SQL_FILTRO_Reportes_IdReporteEn & CurrentNode.Tag
                Comando.CommandText = SQL
                DataReader = Comando.ExecuteReader
                ' Only the first row returned is used. The reader is closed right after the source
                ' column is read, to free the connection for the update.
                DataReader.Read()
                CurrentNode.Cells(1).Text = My.Resources.MSG_OBTENIENDO_REPORTES
                Me.ctrListado.Refresh()
                Varias.Esperar(100)
                Dim OrigenDelReporte As String = DataReader(My.Resources.CAMPO_Reportes_OrigenReporte)
                DataReader.Close()

                'Limpiar caracteres que generaron error
                OrigenDelReporte = OrigenDelReporte.Replace(My.Resources.TXT_NULO_VBCRLF, My.Resources.TXT_DICHO_CARACTER)
                OrigenDelReporte = OrigenDelReporte.Replace(My.Resources.TXT_NULO_VBLF, My.Resources.TXT_DICHO_CARACTER)

                'Actualizar el reporte en el servidor
                CurrentNode.Cells(1).Text = My.Resources.MSG_MODIFICANDO_REPORTES
                Me.ctrListado.Refresh()
                Varias.Esperar(100)
                SQL = My.Resources.SQL_Reportes_UPD
                ' Parameters are cleared first so the update carries only the id and the cleaned
                ' source, with nothing left from an earlier pass.
                Comando.Parameters.Clear()
                Comando.Parameters.AddWithValue(My.Resources.PARAM_IdReporte, CurrentNode.Tag)
                Comando.Parameters.AddWithValue(My.Resources.PARAM_OrigenReporte, OrigenDelReporte)
                Comando.CommandText = SQL
                Comando.ExecuteNonQuery()
                ' Resetting the status cell to the resource text marks this row as finished before
                ' the loop moves on.
                CurrentNode.Cells(1).Text = My.Resources.TXT_DICHO_CARACTER
                Me.ctrListado.Refresh()
                Varias.Esperar(100)
            Next

        Catch exMySQL As MySqlException
            If Conexión IsNot Nothing Then
                Conexión.Close()
            End If
            Me.ChangeNotificación(My.Resources.TXT_DICHO_CARACTER)
            Me.DesbloquearControles(True)
            Me.ChangeProgresoControl(False, True)
            Módulos.Mensajes.ShowErrorMessage(exMySQL, Me, My.Resources.TTL_ErrorEjecucíón, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
        Catch ex As Exception
            If Conexión IsNot Nothing Then
                Conexión.Close()
            End If
            Me.ChangeNotificación(My.Resources.TXT_DICHO_CARACTER)
            Me.DesbloquearControles(True)
            Me.ChangeProgresoControl(False, True)
            Módulos.Mensajes.ShowErrorMessage(ex, Me, My.Resources.TTL_ErrorEjecucíón, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
        Finally
            If Conexión IsNot Nothing Then
                Conexión.Close()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Adds three placeholder rows first, then opens the connection and inserts one report per row
    ''' using rows 0, 1 and 2 in order. The embedded-resource numbers do not follow row order: row 0
    ''' uses LocalizedBytes01 and LocalizedText10, row 1 uses LocalizedBytes03 and LocalizedText12,
    ''' and row 2 uses LocalizedBytes02 and LocalizedText11.
    ''' </summary>
    Private Sub AgregarDashboards()
        Dim SQL As String = My.Resources.TXT_DICHO_CARACTER
        Dim Conexión As New MySqlConnection(Me.CadenaDeConexión)
        ' The command starts with placeholder text; its CommandText is replaced with the insert
        ' resource before each execution.
        Dim Comando As New MySqlCommand(SQL, Conexión)
        Try
            'Agregar un item temporal
            Dim NuevoNode As New DevComponents.AdvTree.Node(My.Resources.MSG_AGREGAR_DASHBOARD_SEG)
            NuevoNode.Cells.Add(New DevComponents.AdvTree.Cell(My.Resources.TXT_DICHO_CARACTER))
            Me.ctrListado.Nodes.Add(NuevoNode)

            'Agregar un item temporal
            NuevoNode = New DevComponents.AdvTree.Node(My.Resources.MSG_AGREGAR_DASHBOARD_CAT)
            NuevoNode.Cells.Add(New DevComponents.AdvTree.Cell(My.Resources.TXT_DICHO_CARACTER))
            Me.ctrListado.Nodes.Add(NuevoNode)

            'Agregar un item temporal
            NuevoNode = New DevComponents.AdvTree.Node(My.Resources.MSG_AGREGAR_DASHBOARD_NFC)
            NuevoNode.Cells.Add(New DevComponents.AdvTree.Cell(My.Resources.TXT_DICHO_CARACTER))
            Me.ctrListado.Nodes.Add(NuevoNode)

            'Abrir la conexión
            Conexión.Open()

            'Seleccionar el primer nodo
            NuevoNode = Me.ctrListado.Nodes.Item(0)
            Me.ctrListado.SelectedNode = NuevoNode
            NuevoNode.EnsureVisible()
            NuevoNode.Cells(1).Text = My.Resources.MSG_AGREGANDO_REPORTES
            Me.ctrListado.Refresh()
            Varias.Esperar(100)

            'Agregar reporte
            Dim rptDashBoard As New StiReport()
            rptDashBoard.Load(LocalizedResources.LocalizedBytes01)
            Dim consulta As String = My.Resources.SQL_Reportes_NEW
            Comando.CommandText = consulta
            ' Parameters are cleared before each insert so only the four values for this report
            ' are sent.
            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue(My.Resources.PARAM_DescripciónReporte, My.Resources.TXT_DASHBOARD_KARDEX_SEG)
            Comando.Parameters.AddWithValue(My.Resources.PARAM_IdTipoReporte, My.Resources.VALOR_UNO)
            Comando.Parameters.AddWithValue(My.Resources.PARAM_OrigenReporte, rptDashBoard.SaveToString)
            Comando.Parameters.AddWithValue(My.Resources.PARAM_RutaReporte, LocalizedResources.LocalizedText10)
            ' Each insert runs on its own, so a failure on a later row leaves the earlier reports
            ' already added.
            Comando.ExecuteNonQuery()
            NuevoNode.Cells(1).Text = My.Resources.TXT_DICHO_CARACTER
            Me.ctrListado.Refresh()
            Varias.Esperar(100)

            'Seleccionar el segundo nodo
            NuevoNode = Me.ctrListado.Nodes.Item(1)
            Me.ctrListado.SelectedNode = NuevoNode
            NuevoNode.EnsureVisible()
            NuevoNode.Cells(1).Text = My.Resources.MSG_AGREGANDO_REPORTES
            Me.ctrListado.Refresh()
            Varias.Esperar(100)

            'Agregar reporte
            rptDashBoard = New StiReport()
            rptDashBoard.Load(LocalizedResources.LocalizedBytes03)
            consulta = My.Resources.SQL_Reportes_NEW
            Comando.CommandText = consulta
            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue(My.Resources.PARAM_DescripciónReporte, My.Resources.TXT_DASHBOARD_CATEGORIAS_SEG)
            Comando.Parameters.AddWithValue(My.Resources.PARAM_IdTipoReporte, My.Resources.VALOR_UNO)
            Comando.Parameters.AddWithValue(My.Resources.PARAM_OrigenReporte, rptDashBoard.SaveToString)
            Comando.Parameters.AddWithValue(My.Resources.PARAM_RutaReporte, LocalizedResources.LocalizedText12)
            Comando.ExecuteNonQuery()
            NuevoNode.Cells(1).Text = My.Resources.TXT_DICHO_CARACTER
            Me.ctrListado.Refresh()
            Varias.Esperar(100)

            'Seleccionar el tercer nodo
            NuevoNode = Me.ctrListado.Nodes.Item(2)
            Me.ctrListado.SelectedNode = NuevoNode
            NuevoNode.EnsureVisible()
            NuevoNode.Cells(1).Text = My.Resources.MSG_AGREGANDO_REPORTES
            Me.ctrListado.Refresh()
            Varias.Esperar(100)

            'Agregar reporte
            rptDashBoard = New StiReport()
            rptDashBoard.Load(LocalizedResources.LocalizedBytes02)
            consulta = My.Resources.SQL_Reportes_NEW
            Comando.CommandText = consulta
            Comando.Parameters.Clear()
            Comando.Parameters.AddWithValue(My.Resources.PARAM_DescripciónReporte, My.Resources.TXT_DASHBOARD_NFC_SEG)
            Comando.Parameters.AddWithValue(My.Resources.PARAM_IdTipoReporte, My.Resources.VALOR_UNO)
            Comando.Parameters.AddWithValue(My.Resources.PARAM_OrigenReporte, rptDashBoard.SaveToString)
            Comando.Parameters.AddWithValue(My.Resources.PARAM_RutaReporte, LocalizedResources.LocalizedText11)
            Comando.ExecuteNonQuery()
            NuevoNode.Cells(1).Text = My.Resources.TXT_DICHO_CARACTER
            Me.ctrListado.Refresh()
            Varias.Esperar(100)

        Catch exMYSQL As MySqlException
            If Conexión IsNot Nothing Then
                Conexión.Close()
            End If
            Me.ChangeNotificación(My.Resources.TXT_DICHO_CARACTER)
            Me.DesbloquearControles(True)
            Me.ChangeProgresoControl(False, True)
            Módulos.Mensajes.ShowErrorMessage(exMYSQL, Me, My.Resources.TTL_ErrorEjecucíón, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
        Catch ex As Exception
            If Conexión IsNot Nothing Then
                Conexión.Close()
            End If
            Me.ChangeNotificación(My.Resources.TXT_DICHO_CARACTER)
            Me.DesbloquearControles(True)
            Me.ChangeProgresoControl(False, True)
            Módulos.Mensajes.ShowErrorMessage(ex, Me, My.Resources.TTL_ErrorEjecucíón, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "", True, Nothing, 0)
        Finally
            If Conexión IsNot Nothing Then
                Conexión.Close()
            End If
            Conexión = Nothing
        End Try
    End Sub

    End Class
End Namespace
