' A dialog lists the companies stored in a local Access database, lets the user pick one, opens a
' MySQL connection for it and loads the working company, configuration and price recalculation
' setting into EstructuraGlobal before closing with OK. The list is read in Shown, after Load has
' already shown and repainted the form, so the wait cursor and notification appear first. The
' accept button, a double click on a node and the Enter key all go through the accept button's
' click. The connection is opened on the UI thread, a BackgroundWorker then loads the records, and
' RunWorkerCompleted sets the dialog result or unlocks the form for another try.
Imports System.ComponentModel
Imports System.Data.Common
Imports System.Data.OleDb
Imports DevComponents
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core.Funciones.Seguridad
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Constantes
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Enumeraciones = ZenriTor.JALRINIX.Módulos.Enumeraciones
Imports Textos = ZenriTor.JALRINIX.Database.Textos

Namespace Formularios.Especiales
Public Class SeleccionarEmpresa

#Region "Declarar variables globales"

    Private mArchivoMdb As String
    ''' <summary>
    ''' Access file name used in CargarRegistros to build the OLE DB connection string: the
    ''' application name followed by the extension constant.
    ''' </summary>
    Private mNombreAplicación As String

#End Region

#Region "Contructor de la clase"

    Public Sub New()

        Me.mArchivoMdb = Constantes.NombreArchivoMdb
        Me.mNombreAplicación = EstructuraGlobal.NombreAplicación & Constantes.Extensión

        'Llamada necesaria para el diseñador.
        Me.InitializeComponent()

    End Sub

#End Region

#Region "Eventos del formulario"

    Private Sub SeleccionarEmpresa_Load(sender As Object, e As EventArgs) Handles Me.Load

        ' The wait cursor stays until Shown has finished reading the company list.
        Me.Cursor = Cursors.WaitCursor

        ' The work area and button bar are added here, before any BloquearControles or
        ' DesbloquearControles call made by this form.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ' Showing and repainting the form here makes it visible before the database read in Shown
        ' blocks the UI thread.
        Me.Show()
        Me.Refresh()

    End Sub

    Private Sub SeleccionarEmpresa_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        Me.ChangeNotificación(Módulos.Mensajes.CargandoRegistros)
        Me.CargarRegistros()
        Me.ChangeNotificación(Constantes.Vacía)

        Me.Cursor = Cursors.Default
        Me.ChangeNotificación(Constantes.MensajeEsperandoSelecciónEmpresa)
        Me.ctrListado.Focus()

    End Sub

    Private Sub SeleccionarEmpresa_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Handled stops further handling of Enter, and the click follows the same path as pressing
        ' the accept button.
        If e.KeyChar = Convert.ToChar(Keys.Return) Then
            e.Handled = True
            Me.ctrAceptar.PerformClick()
        End If
    End Sub

    Private Sub ctrListado_DoubleClick(sender As Object, e As AdvTree.TreeNodeMouseEventArgs) Handles ctrListado.NodeDoubleClick
        Me.ctrAceptar.PerformClick()
    End Sub

    Private Sub SelectedIndexChanged(sender As Object, e As EventArgs) Handles ctrListado.SelectedIndexChanged
        ' Accept is enabled only while a node is selected, because Aceptar reads SelectedNode.Tag
        ' with no null check.
        Me.ctrAceptar.Enabled = Me.ctrListado.SelectedNode IsNot Nothing
    End Sub

#End Region

#Region "Métodos privados del formulario"

    ''' <summary>
    ''' Each Descripcion value is decrypted with the global security string into "name|key". The
    ''' name becomes the node text and the key goes in Tag, later passed to
    ''' MySqlConexión.GetConexión. For example, "Alpha|k1" gives text Alpha and tag k1. A value
    ''' without '|' throws on index 1, which the catch turns into an error message.
    ''' </summary>
    Private Sub CargarRegistros()

        Me.ctrListado.Nodes.Clear()

        Dim mConexión As New OleDbConnection(Textos.CadenaOleDBaMicrosoftAccess & Me.mNombreAplicación & Textos.CadenaOleDBSeguridad)
        Dim mComando As New OleDbCommand(Database.Textos.SeleccionDeRegistros, mConexión)

        Try

            mConexión.Open()

            ' CloseConnection makes closing the reader close the connection. The Finally block
            ' still closes the connection if it is open.
            Dim mRegistro As DbDataReader = mComando.ExecuteReader(CommandBehavior.CloseConnection)
            While mRegistro.Read

                Dim mDescripciónCifrada As String = CStr(mRegistro.Item(Database.Empresas.Campos.Descripcion))
                Dim mDescripción As String = DescifrarAscii(mDescripciónCifrada, EstructuraGlobal.CadenaDeSeguridad)
                Dim mNodo As New AdvTree.Node
                mNodo.Text = mDescripción.Split("|"c)(0)
                mNodo.Tag = mDescripción.Split("|"c)(1)

                Me.ctrListado.Nodes.Add(mNodo)

            End While

        Catch mException As Exception

            Módulos.Mensajes.ShowErrorMessage(mException, Nothing)
            ' DialogResult No ends the dialog, and Exit Sub skips preselecting a node.
            Me.DialogResult = DialogResult.No
            Exit Sub

        Finally
            If mConexión IsNot Nothing AndAlso mConexión.State <> ConnectionState.Closed Then
                mConexión.Close()
                mConexión = Nothing
            End If
        End Try

        ' Preselecting the first company lets Enter accept at once. An empty list leaves nothing
        ' selected.
        If Me.ctrListado.Nodes.Count > 0 Then
            Me.ctrListado.SelectedNode = Me.ctrListado.Nodes(0)
        End If

    End Sub

    ''' <summary>
    ''' Handles both buttons. The late-bound IsMouseDown check ignores a click raised while the
    ''' mouse button is still held down.
    ''' </summary>
    Private Sub Aceptar(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrAceptar.Click

        If Not sender.IsMouseDown Then

            Select Case True

                Case sender Is Me.ctrAceptar

                    ' Ignores a second accept while loading is still running.
                    If Me.ctrBackgroundWorker.IsBusy Then Exit Sub

                    Try
                        Me.BloquearControles(True)
                        Me.ChangeProgresoControl(True, True)
                        Me.ChangeNotificación(Constantes.MensajeEstableciendoConexión)
                        Me.Refresh()

                        ' Opening the connection for the selected node's key can throw. Both catch
                        ' blocks clear the global connection and unlock the form so another
                        ' company can be chosen.
                        EstructuraGlobal.MySqlConexión = MySqlConexión.GetConexión(CStr(Me.ctrListado.SelectedNode.Tag))

                        Dim mArgumentos As New Clases.BackgroundWorker.Argumentos
                        mArgumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                        ' DoWork runs on a pool thread, and the controls stay locked until
                        ' RunWorkerCompleted.
                        If Not Me.ctrBackgroundWorker.IsBusy Then Me.ctrBackgroundWorker.RunWorkerAsync(mArgumentos)

                    Catch mMySqlException As MySql.Data.MySqlClient.MySqlException

                        EstructuraGlobal.MySqlConexión = Nothing

                        Me.ChangeNotificación(Constantes.Vacía)
                        Me.ChangeProgresoControl(False, True)
                        Me.DesbloquearControles(True)
                        Módulos.Mensajes.ShowErrorMessage(mMySqlException, Me)

                    Catch mException As Exception

                        EstructuraGlobal.MySqlConexión = Nothing

                        Me.ChangeNotificación(Constantes.Vacía)
                        Me.ChangeProgresoControl(False, True)
                        Me.DesbloquearControles(True)
                        Módulos.Mensajes.ShowErrorMessage(mException, Me)

                    End Try

                Case sender Is Me.ctrCancelar
                    Me.DialogResult = DialogResult.Cancel

            End Select

        End If

    End Sub

    ''' <summary>
    ''' Runs off the UI thread, so every form call goes through Invoke, which blocks until the UI
    ''' thread has finished it. A version mismatch shows a message and hides the owner's menu and
    ''' tools, which are shown again only when running in the IDE. Loading continues in both cases.
    ''' </summary>
    Private Sub BackgroundWorker_DoWork(sender As Object, e As DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        Dim mArgumentos As Clases.BackgroundWorker.Argumentos = DirectCast(e.Argument, Clases.BackgroundWorker.Argumentos)

        Try

            'Validar versión
            Dim mVersiónStruct As New Comunes.Versión.Registro
            mVersiónStruct.FillRecord(Nothing)

            If mVersiónStruct.ToString <> Core.Aplicación.Versión.GetVersión(Core.Enumeraciones.VersiónFormatEnum.SoloDosDígitos) Then

                Me.Invoke(New MethodInvoker(Sub()
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Módulos.Mensajes.Show(String.Concat(Textos.VersiónEjecutable, Core.Aplicación.Versión.GetVersión(Core.Enumeraciones.VersiónFormatEnum.SoloDosDígitos), Textos.VersiónEjecutableFaltaEjecutar, mVersiónStruct.ToString, Textos.VersiónEjecutablePreguntaContinuar), Me, Textos.TituloValidacionVersion, EstructuraGlobal.MensajesExpandidos, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False)

                    ' Requires the owner form to be Principal.
                    DirectCast(Me.Owner, Principal).ShowMenúAndTools = False

                    If IDE.EjecutadoEnIDE() Then
                        Módulos.Mensajes.Show(Textos.VersiónEjecutableEnIDE, Me, Textos.TituloValidacionVersion, EstructuraGlobal.MensajesExpandidos, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False)
                        DirectCast(Me.Owner, Principal).ShowMenúAndTools = True
                    End If
                End Sub))

            End If

            Me.Invoke(New MethodInvoker(Sub() Me.ChangeNotificación(Constantes.MensajeCargandoInformación)))

            'Cargar la estructura de la empresa
            EstructuraGlobal.EmpresaDeTrabajo = New Database.Módulos.Generales.Empresa.Registro
            ' The company, then the configuration, are loaded in this order. A failure in either
            ' goes to the outer catch and reports the load as failed.
            EstructuraGlobal.EmpresaDeTrabajo.FillRecord(Nothing)

            'Cargar la estructura de configuración
            EstructuraGlobal.Configuración = New Comunes.Configuración.Registro
            EstructuraGlobal.Configuración.FillRecord(Nothing)

            'Obtener si se recalculan los precios
            Dim mParámetros As New Database.Módulos.Inventarios.Configuración.Parámetros.Registro
            ' Only the price parameters may fail without aborting; the setting then falls back to
            ' No_Recalcular.
            Try
                mParámetros.FillRecord(Nothing)
                EstructuraGlobal.RecalcularPrecios = mParámetros.CalcularPrecios
            Catch mException As Exception
                EstructuraGlobal.RecalcularPrecios = Enumeraciones.RecalcularPreciosEnum.No_Recalcular
            End Try

            mArgumentos.OperaciónCorrecta = True
            e.Result = mArgumentos

        Catch mException As Exception
            ' Clears the global connection so none remains set for a company whose data did not
            ' load.
            EstructuraGlobal.MySqlConexión = Nothing

            mArgumentos.Excepción = mException
            mArgumentos.HasExcepción = True
            mArgumentos.OperaciónCorrecta = False
            e.Result = mArgumentos
        End Try

    End Sub

    ''' <summary>
    ''' Three outcomes: success closes the dialog with OK; an exception unlocks the form and reports
    ''' it; otherwise the form is only reset.
    ''' </summary>
    Private Sub BackgroundWorker_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        Dim mArgumentos As Clases.BackgroundWorker.Argumentos = DirectCast(e.Result, Clases.BackgroundWorker.Argumentos)

        If mArgumentos.OperaciónCorrecta Then

            Me.ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)
            ' Setting OK closes the dialog with EstructuraGlobal holding the company,
            ' configuration and recalculation setting.
            Me.DialogResult = DialogResult.OK

        ElseIf mArgumentos.HasExcepción Then

            ' Both branches reset the form the same way and differ only in passing the exception
            ' as a MySqlException.
            If TypeOf (mArgumentos.Excepción) Is MySql.Data.MySqlClient.MySqlException Then

                Me.ChangeNotificación(Constantes.Vacía)
                Me.ChangeProgresoControl(False, True)
                Me.DesbloquearControles(True)
                Me.Cursor = Cursors.Default
                Módulos.Mensajes.ShowErrorMessage(DirectCast(mArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado)
                Me.ctrListado.Focus()

            Else

                Me.ChangeNotificación(Constantes.Vacía)
                Me.ChangeProgresoControl(False, True)
                Me.DesbloquearControles(True)
                Me.Cursor = Cursors.Default
                Módulos.Mensajes.ShowErrorMessage(mArgumentos.Excepción, Me, Constantes.MensajeErrorInesperado)
                Me.ctrListado.Focus()

            End If

        Else

            ' Reached when the operation is not marked correct and carries no exception; the form
            ' is reset so the user can choose again.
            Me.ChangeNotificación(Constantes.Vacía)
            Me.ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)
            Me.Cursor = Cursors.Default
            Me.ctrListado.Focus()

        End If

    End Sub

#End Region

End Class
End Namespace
