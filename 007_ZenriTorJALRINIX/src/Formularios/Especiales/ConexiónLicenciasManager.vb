' Obtains an access token from the Licencias Manager SOAP service and stores the returned user,
' password and phrase in the shared EstructuraGlobal.PAC fields. When the form is shown, it clears
' those fields and starts the background worker. DoWork calls the service off the UI thread and
' packs the outcome into a BackgroundWorker.Argumentos object. RunWorkerCompleted then either
' decrypts the result on the UI thread or restores the interface on failure. Once the request
' finishes the form closes itself, leaving EstructuraGlobal.PAC holding either the decrypted token
' or the cleared values.
Imports ZenriTor.Core
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Formularios.Especiales
Public Class ConexiónLicenciasManager

    Public Enum TipoSolicitudEnum
        Token
    End Enum

    ''' <summary>
    ''' Chooses the request FormShown runs, so it must be set before the form is shown; Token is the
    ''' only member.
    ''' </summary>
    Public TipoSolicitud As TipoSolicitudEnum = TipoSolicitudEnum.Token

    Public Sub New()

        InitializeComponent()

    End Sub

#Region "Form"

    Private Sub FormLoad(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Showing and refreshing here paints the window with a wait cursor before the Shown event
        ' starts the slow request.
        Cursor = Cursors.WaitCursor
        Show()
        Refresh()

    End Sub


    Private Sub FormShown(sender As Object, e As EventArgs) Handles MyBase.Shown

        ChangeNotificación("Lista para conectar con el servicio de Licencias Manager.")
        Cursor = Cursors.WaitCursor
        ctrProgresoCircular.IsRunning = True

        Select Case TipoSolicitud
            Case TipoSolicitudEnum.Token

                ' Clearing the fields first means a failed request cannot leave a token from an
                ' earlier run in the shared structure.
                EstructuraGlobal.PAC.Usuario = Constantes.Nada
                EstructuraGlobal.PAC.Contraseña = Constantes.Nada
                EstructuraGlobal.PAC.Frase = Constantes.Nada

                Dim Argumentos As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GetLicenciasManagerToken}
                ' The IsBusy guard avoids calling RunWorkerAsync while the worker is running,
                ' which would throw InvalidOperationException.
                If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(Argumentos)

        End Select

    End Sub

#End Region

#Region "BackgroundWorker"

    ''' <summary>
    ''' Runs on a worker thread and catches every exception into Argumentos, so RunWorkerCompleted
    ''' receives the outcome through e.Result.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        Dim Argumentos As BackgroundWorker.Argumentos = e.Argument

        Try

            Select Case Argumentos.Operación
                Case BackgroundWorker.OperacionesEnum.GetLicenciasManagerToken

                    Dim PACWebService As New LicenciasManager.LicenciasManagerSoapClient
                    ' Demo licences call GetTokenDemo and others call GetToken with identical
                    ' arguments: the fixed user and password, each encrypted with the licence
                    ' serial number as key, then the serial in plain form, the system type and the
                    ' RFC.
                    If EstructuraGlobal.Licencia.EsDemostrativo Then
                        Argumentos.Resultado = PACWebService.GetTokenDemo(
                            Funciones.Seguridad.CifrarAscii(Constantes.LicenciasManagerUsuario, EstructuraGlobal.Licencia.NúmeroDeSerie),
                            Funciones.Seguridad.CifrarAscii(Constantes.LicenciasManagerContraseña, EstructuraGlobal.Licencia.NúmeroDeSerie),
                            EstructuraGlobal.Licencia.NúmeroDeSerie,
                            Constantes.LicenciasManagerTipoSistema,
                            EstructuraGlobal.Licencia.RFC)
                    Else
                        Argumentos.Resultado = PACWebService.GetToken(
                            Funciones.Seguridad.CifrarAscii(Constantes.LicenciasManagerUsuario, EstructuraGlobal.Licencia.NúmeroDeSerie),
                            Funciones.Seguridad.CifrarAscii(Constantes.LicenciasManagerContraseña, EstructuraGlobal.Licencia.NúmeroDeSerie),
                            EstructuraGlobal.Licencia.NúmeroDeSerie,
                            Constantes.LicenciasManagerTipoSistema,
                            EstructuraGlobal.Licencia.RFC)
                    End If

            End Select

            Argumentos.OperaciónCorrecta = True
            e.Result = Argumentos

        Catch ex As Exception

            Argumentos.Excepción = ex
            Argumentos.HasExcepción = True
            Argumentos.OperaciónCorrecta = False
            e.Result = Argumentos

        End Try

    End Sub

    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        Dim Argumentos As BackgroundWorker.Argumentos = e.Result

        If Argumentos.OperaciónCorrecta Then

            Modificado = False
            DesbloquearControles()

            Select Case Argumentos.Operación
                Case BackgroundWorker.OperacionesEnum.GetLicenciasManagerToken

                    'Leemos el token desencriptado recibido desde el Web Service de Licencias Manager
                    EstructuraGlobal.PAC.Usuario = Funciones.Seguridad.DescifrarAscii(Argumentos.Resultado.Usuario, EstructuraGlobal.Licencia.RFC)
                    ' The token fields are decrypted with the licence RFC as key, while the
                    ' outgoing credentials were encrypted with the serial number.
                    EstructuraGlobal.PAC.Contraseña = Funciones.Seguridad.DescifrarAscii(Argumentos.Resultado.Contraseña, EstructuraGlobal.Licencia.RFC)
                    EstructuraGlobal.PAC.Frase = Funciones.Seguridad.DescifrarAscii(Argumentos.Resultado.Frase, EstructuraGlobal.Licencia.RFC)

            End Select

        Else

            If Argumentos.HasExcepción Then

                ' Only a MySqlException produces an error dialog; any other exception just removes
                ' the notification, unlocks controls and resets the cursor.
                If TypeOf Argumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then

                    'Desbloqueamos los controles y quitamos la notificación persistente
                    ChangeNotificación()
                    DesbloquearControles()
                    Cursor = Cursors.Default

                    'MySQL error
                    Mensajes.ShowErrorMessage(CType(Argumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "Error al conectar al servidor, revise las opciones de conexión al servidor.", True, Nothing, 0)

                Else

                    'Desbloqueamos los controles y quitamos la notificación persistente
                    ChangeNotificación()
                    DesbloquearControles()
                    Cursor = Cursors.Default

                End If

            End If

        End If

        ' Close runs on both the success and failure paths of this handler, so the form ends as
        ' soon as the worker completes.
        Close()

    End Sub

#End Region

End Class
End Namespace
