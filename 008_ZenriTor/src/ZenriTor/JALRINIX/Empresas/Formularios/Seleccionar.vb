' Lists, adds, edits and deletes stored company database connections kept encrypted in a local OLE
' DB data file, and can check a connection's database version. When the form is shown, GetEmpresas
' decrypts each row into a name and a connection string and builds one tree node per row. The
' node's Text holds the name and its Tag packs the row id with the connection string. That Tag is
' the state every other handler relies on: edit, delete and version all parse the id back out of
' it. The toolbar handler gets values from the Configurar dialog, re-encrypts them, writes to the
' file and then patches the tree in place instead of reloading it.
Imports ZenriTor.Core.Enumeraciones
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Empresas.Módulos
Imports App.Resources
Imports DevComponents.DotNetBar
Imports DevComponents.AdvTree
Imports DevComponents.Editors
Imports System.Data.Common
Imports System.Data.OleDb

Namespace ZenriTor.JALRINIX.Empresas.Formularios
''' <summary>Formulario para seleccionar una Empresa en tiempo de ejecución.</summary>
Partial Public Class Seleccionar
    Inherits CatalogForm

    Private strAccesoDatos As String
    ''' <summary>
    ''' Full path of the data access file, built once from the configured data path and a file-name
    ''' resource; every connection opened by this form points at it.
    ''' </summary>
    Private strFileName As String

#Region " Constructores y Destructores "

    ''' <summary>Constructor de la clase.</summary>
    Public Sub New()
        Me.strAccesoDatos = UiResources.STR_ACCESO_DATOS()
        strFileName = AppState.SecuritySettings.DataPath + UiResources.NOMBRE_ARCHIVO_ACCESO_DATOS()

        ' Llamada necesaria para el diseñador
        InitializeComponent()

    End Sub

#End Region

#Region " Métodos de la Interfaz "

    ''' <summary>Inicializa todos los componentes del formulario.</summary>
    Private Sub InitializeApp(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The Load handler forces the form to paint with a wait cursor, so the window is visible
        ' before Shown runs the blocking load.
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub Seleccionar_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' The list is loaded in Shown rather than Load so the notification text and cursor appear
        ' on an already visible form; the cursor is restored only after GetEmpresas returns.
        Me.ChangeNotificación(UiResources.STR_CARGANDO_LISTADO())
        Me.GetEmpresas()
        Me.ChangeNotificación(UiResources.STR_NEGOCIO_NOTIFICACION_READY())
        Me.Cursor = Cursors.Default
        Me.ctrListado.Focus()
    End Sub

    Private Sub ctrListado_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrListado.SelectedIndexChanged
        ' The edit, delete and version handlers read SelectedNode without checking for Nothing, so
        ' they depend on these controls staying disabled while nothing is selected.
        Me.ctrToolItemEdit.Enabled = (Not Me.ctrListado.SelectedNode Is Nothing)
        Me.ctrToolItemDelete.Enabled = (Not Me.ctrListado.SelectedNode Is Nothing)
        Me.ctrVersión.Enabled = (Not Me.ctrListado.SelectedNode Is Nothing)
    End Sub

    Private Sub ctrListado_NodeDoubleClick(ByVal sender As Object, ByVal e As DevComponents.AdvTree.TreeNodeMouseEventArgs) Handles ctrListado.NodeDoubleClick
        ' A double-click goes through the same Edit branch as the toolbar button, and only when
        ' Edit is enabled.
        If Me.ctrToolItemEdit.Enabled = True Then ctrToolBar_ItemClick(Me.ctrToolItemEdit, EventArgs.Empty)
    End Sub
#End Region

    ''' <summary>Llena el listado con las empresas registradas en el archivo de acceso a datos.</summary>
    Private Sub GetEmpresas()

        Me.ctrListado.Nodes.Clear()

        ' The OLE DB connection string is the data file path wrapped between two resource
        ' fragments; the same construction is repeated for insert, update and delete.
        Dim cn As New OleDb.OleDbConnection(UiResources.STR_TAG__1() + strFileName + UiResources.STR_TAG__2())

        Dim cm As New OleDbCommand(UiResources.SQL_SELECT_ACCESO_DATOS(), cn)
        Dim dr As DbDataReader

        Dim oNode As Node

        Try

            cn.Open()
            ' CloseConnection ties the connection to the reader; the Finally block below also
            ' closes the connection if it is still open.
            dr = cm.ExecuteReader(CommandBehavior.CloseConnection)

            While dr.Read
                Dim Id As Integer = CInt(dr(UiResources.COL_NAME_ACCESO_DATOS_ID()))
                ' Each stored value is encrypted text; after decryption it holds the company name,
                ' a '|' and the connection string.
                Dim oAcceso As String = ZenriTor.Core.Funciones.Seguridad.DescifrarAscii(CStr(dr(UiResources.COL_NAME_ACCESO_DATOS_CADENACONEXION())), AppState.SecuritySettings.KEY256)

                Dim Node As New DevComponents.AdvTree.Node
                Node.Text = oAcceso.Split("|"c)(0)
                ' Splitting with a limit of 2 keeps any '|' inside the connection string. For
                ' example, "Norte|Server=a;Db=b" read from row 7 gives Text "Norte" and a Tag of
                ' "7", the separator, then "Server=a;Db=b". A value with no '|' makes index 1
                ' throw, which the Catch below handles.
                Node.Tag = CStr(Id) + UiResources.STR_TAG__3() + oAcceso.Split(New Char() {"|"c}, 2)(1)
                oNode = Node

                ' A second, right-aligned cell is added empty; the version button later writes the
                ' database version into it.
                oNode.Cells.Add(New Cell(UiResources.STR_VACIO()))
                oNode.Cells(1).StyleNormal = New ElementStyle() With {.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Far}
                Me.ctrListado.Nodes.Add(oNode)

            End While

        Catch ex As Exception
            ' On any failure the error is shown, the dialog result is set to No, and the sub
            ' exits. Nodes already added stay in the list and no initial selection is made.
            Mensajes.ShowErrorMessage(ex, Nothing, UiResources.STR_ERROR_LEER_LAS_EMPRESAS_EN_CURSO(), True, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, UiResources.STR_ERROR_TITULO(), True, Nothing, 0)
            Me.DialogResult = Windows.Forms.DialogResult.No
            Exit Sub

        Finally

            If cn IsNot Nothing AndAlso cn.State <> ConnectionState.Closed Then
                cn.Close()
                cn = Nothing
            End If

        End Try

        ' A first node is selected only when at least one row loaded.
        If Me.ctrListado.Nodes.Count > 0 Then
            Me.ctrListado.SelectedNode = Me.ctrListado.Nodes(0)
        End If


    End Sub

    ''' <summary>Controla el evento click del ToolBar.</summary>
    ''' <param name="sender">Componente que provoca el evento.</param>
    ''' <param name="e">Parámetros del evento.</param>
    Private Overloads Sub ctrToolBar_ItemClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrToolBar.ItemClick

        ' Select Case True runs the first branch whose condition is True, which picks the action
        ' by comparing sender against each tool item.
        Select Case True

            'El usuario hizo click en nuevo.
            Case sender Is ctrToolItemNew
                'Mandar a llamar un formulario de configuración de base de datos
                'INICIO
                Dim oNombre As String = UiResources.STR_VACIO()
                ' Both values stay empty if the dialog is not confirmed, so the guard below skips
                ' the insert.
                Dim oCadenaConexion As String = UiResources.STR_VACIO()
                Dim accesoDatos As Configurar = New Configurar()
                With accesoDatos
                    .DatabaseAcción = DatabaseAcciónEnum.Añadir
                    If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        oNombre = .Nombre
                        oCadenaConexion = .CadenaDeConexión
                    End If
                End With
                accesoDatos.Dispose()
                'FIN

                'Si el usuario presiona guardar
                If oNombre <> UiResources.STR_VACIO() AndAlso oCadenaConexion <> UiResources.STR_VACIO() Then

                    Dim intId As Integer = 0
                    ' The name and connection string are joined by the delimiter resource and
                    ' encrypted with the same key that GetEmpresas uses to decrypt.
                    Dim strValor As String = Core.Funciones.Seguridad.CifrarAscii(oNombre + UiResources.DELIMITADOR() + oCadenaConexion, AppState.SecuritySettings.KEY256)

                    Dim cn As New OleDb.OleDbConnection(UiResources.STR_TAG__1() + strFileName + UiResources.STR_TAG__2())
                    Dim cm As New OleDbCommand(UiResources.SQL_INSERT_ACCESO_DATOS(), cn)

                    Try
                        cm.Parameters.AddWithValue(UiResources.PARAM_NAME_ACCESO_DATOS_CADENACONEXION(), strValor)
                        cn.Open()

                        ' Only after at least one row is inserted does the same command, still on
                        ' the open connection, switch its text to fetch the new row's id.
                        If cm.ExecuteNonQuery() > 0 Then
                            'Actualizar el Listado
                            cm.CommandText = UiResources.SQL_SELECT_LAST_ID()
                            intId = CInt(cm.ExecuteScalar())

                            ' When no positive id comes back, the row is in the file but no node
                            ' is added until the list is next loaded.
                            If intId > 0 Then

                                Dim oNode As New Node()
                                oNode.Text = oNombre
                                ' The Tag is built in the same id, separator, connection string
                                ' shape as in GetEmpresas, so edit and delete can parse it.
                                oNode.Tag = CStr(intId) + UiResources.STR_TAG__3() + oCadenaConexion

                                oNode.Cells.Add(New Cell(UiResources.STR_VACIO()))
                                oNode.Cells(1).StyleNormal = New ElementStyle() With {.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Far}
                                Me.ctrListado.Nodes.Add(oNode)
                                Me.ctrListado.SelectedNode = oNode

                            End If

                        End If

                    Catch ex As Exception
                        Mensajes.ShowErrorMessage(ex, Nothing, UiResources.STR_ERROR_LEER_LAS_EMPRESAS_EN_CURSO(), True, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, UiResources.STR_ERROR_TITULO(), True, Nothing, 0)
                        Exit Sub

                    Finally

                        If cn IsNot Nothing AndAlso cn.State <> ConnectionState.Closed Then
                            cn.Close()
                            cn = Nothing
                        End If

                    End Try

                End If

            ' Edit reads the selected node, which the enabled state guarantees exists.
            Case sender Is ctrToolItemEdit

                Dim oNode As Node = Me.ctrListado.SelectedNode
                Dim Nombre As String = oNode.Text
                Dim Cadena As String = CStr(oNode.Tag)

                Dim Id As Integer = CInt(Cadena.Split("="c)(0))
                ' The connection string itself contains '=', so only the id is taken from Split
                ' and the rest is taken with Substring. For example, for "12=Server=a;Db=b" the id
                ' is 12 and Substring(2 + 1) gives "Server=a;Db=b". This expects a one-character
                ' separator after the id.
                Dim CadenaConexios As String = Cadena.Substring(Id.ToString().Length + 1)

                'Mandar a llamar un formulario de configuración de base de datos
                'INICIO
                Dim accesoDatos As Configurar = New Configurar()
                With accesoDatos
                    .DatabaseAcción = DatabaseAcciónEnum.Modificar
                    .Nombre = Nombre
                    .CadenaDeConexión = CadenaConexios
                    ' If the dialog is cancelled, Nombre and CadenaConexios keep their original
                    ' non-empty values, so the update below still runs and rewrites the same data.
                    If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
                        Nombre = .Nombre
                        CadenaConexios = .CadenaDeConexión
                    End If
                End With
                accesoDatos.Dispose()
                'FIN

                If Nombre <> UiResources.STR_VACIO() AndAlso CadenaConexios <> UiResources.STR_VACIO() Then

                    Dim strValor As String = Core.Funciones.Seguridad.CifrarAscii(Nombre + UiResources.DELIMITADOR() + CadenaConexios, AppState.SecuritySettings.KEY256)

                    Dim cn As New OleDb.OleDbConnection(UiResources.STR_TAG__1() + strFileName + UiResources.STR_TAG__2())
                    Dim cm As New OleDbCommand(UiResources.SQL_UPDATE_ACCESO_DATOS(), cn)

                    Try

                        cm.Parameters.AddWithValue(UiResources.PARAM_NAME_ACCESO_DATOS_CADENACONEXION(), strValor)
                        ' OLE DB parameters are positional, so the encrypted value must be added
                        ' before the id to match the order of placeholders in the update
                        ' statement.
                        cm.Parameters.AddWithValue(UiResources.PARAM_NAME_ACCESO_DATOS_ID(), Id)
                        cn.Open()

                        If cm.ExecuteNonQuery() > 0 Then

                            'Actualizar el Listado
                            oNode.Text = Nombre
                            ' The node is changed only when the update affected a row, which keeps
                            ' the tree in step with the file.
                            oNode.Tag = CStr(Id) + UiResources.STR_TAG__3() + CadenaConexios

                        End If

                    Catch ex As Exception
                        Mensajes.ShowErrorMessage(ex, Nothing, UiResources.STR_ERROR_LEER_LAS_EMPRESAS_EN_CURSO(), True, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, UiResources.STR_ERROR_TITULO(), True, Nothing, 0)
                        Exit Sub

                    Finally

                        If cn IsNot Nothing AndAlso cn.State <> ConnectionState.Closed Then
                            cn.Close()
                            cn = Nothing
                        End If

                    End Try

                End If

            Case sender Is ctrToolItemDelete

                Dim oNode As Node = Me.ctrListado.SelectedNode
                ' Delete needs only the id part of the Tag.
                Dim Id As Integer = CInt(CStr(oNode.Tag).Split("="c)(0))

                ' Nothing is deleted unless the user confirms with Yes.
                If Mensajes.ShowEliminarRegistro(oNode.Text, Me, 0).Resultado = System.Windows.Forms.DialogResult.Yes Then

                    Dim cn As New OleDb.OleDbConnection(UiResources.STR_TAG__1() + strFileName + UiResources.STR_TAG__2())
                    Dim cm As New OleDbCommand(UiResources.SQL_DELETE_ACCESO_DATOS(), cn)

                    Try

                        cm.Parameters.AddWithValue(UiResources.PARAM_NAME_ACCESO_DATOS_ID(), Id)
                        cn.Open()

                        If cm.ExecuteNonQuery() > 0 Then

                            ' After the node is removed, the first remaining node is selected;
                            ' when the list becomes empty there is no selection.
                            Me.ctrListado.Nodes.Remove(oNode)
                            If Me.ctrListado.Nodes.Count > 0 Then
                                Me.ctrListado.SelectedNode = Me.ctrListado.Nodes(0)
                            End If

                        End If

                    Catch ex As Exception
                        Mensajes.ShowErrorMessage(ex, Nothing, UiResources.STR_ERROR_LEER_LAS_EMPRESAS_EN_CURSO(), True, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, UiResources.STR_ERROR_TITULO(), True, Nothing, 0)
                        Exit Sub

                    Finally

                        If cn IsNot Nothing AndAlso cn.State <> ConnectionState.Closed Then
                            cn.Close()
                            cn = Nothing
                        End If

                    End Try

                End If


        End Select

    End Sub

    ''' <summary>
    ''' One handler serves both the Cancel and Version buttons. The Enabled check uses late binding
    ''' on sender, and it ignores clicks while the Version button is disabled.
    ''' </summary>
    Private Overloads Sub Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrCancelar.Click, ctrVersión.Click

        'Si el ctrl no esta habilitado salir.
        If Not sender.Enabled Then Exit Sub

        Select Case True

            Case sender Is Me.ctrVersión

                ' Extrer la versión de la base de datos.
                Dim cadena As String = CStr(Me.ctrListado.SelectedNode.Tag)
                Dim Id As Integer = CInt(cadena.Split("="c)(0))
                ' The Tag is parsed the same way as in the Edit branch: the id comes first, then
                ' one separator character, then the connection string.
                Dim cadconn As String = cadena.Substring(Id.ToString().Length + 1)

                Me.Cursor = Cursors.WaitCursor

                Try

                    ' The stored connection strings are MariaDB ones (Configurar), so the query runs as MySql.
                    Dim dt As DataTable = ZenriTor.Core.Database.Funciones.EjecutarConsulta(cadconn, UiResources.SQL_SELECT_BD_VERSION(), ZenriTor.Core.Database.Enumeraciones.ServidoresEnum.MySql)

                    ' Exactly one row counts as success. Its version and date columns are joined
                    ' with resource text into the node's second cell.
                    If dt IsNot Nothing AndAlso dt.Rows.Count = 1 Then
                        'Server connection established
                        'Se conectó la servidor en version 01.00.0001 con fecha 01/01/2009.
                        Me.ctrListado.SelectedNode.Cells.Item(1).Text = UiResources.STR_VERSION_INFO() & dt.Rows(0)(UiResources.COL_NAME_BD_VERSION_VERSION()) & UiResources.STR_DE_FECHA() & dt.Rows(0)(UiResources.COL_NAME_BD_VERSION_FECHA())
                    Else
                        'Server connection Failed
                        Me.ctrListado.SelectedNode.Cells.Item(1).Text = UiResources.STR_VACIO()
                    End If

                Catch ex As Exception
                    ' Any failure while connecting or querying just clears the version cell, with
                    ' no message shown.
                    Me.ctrListado.SelectedNode.Cells.Item(1).Text = UiResources.STR_VACIO()
                End Try

                ' Focus returns to the list and the cursor is restored on both the success and the
                ' failure path, because the exception is caught above.
                Me.ctrListado.Focus()
                Me.Cursor = Cursors.Default

            Case sender Is Me.ctrCancelar

                ' Setting DialogResult closes the form when it was opened with ShowDialog and
                ' returns Cancel to the caller.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel

        End Select


    End Sub

End Class
End Namespace
