Imports System.IO
Imports System.Windows.Forms
Imports ZenriTor.Core
Imports ZenriTor.Core.Funciones

Namespace Módulos
Public Module Licencia

    ''' <summary>
    ''' Builds the license the application runs under, and the order of steps matters. First, a
    ''' license already on disk seeds EstructuraGlobal.Licencia. Next, GetLicenciaFromManager uses
    ''' that serial and RFC to request a fresh copy, which may overwrite the file. Finally, the file
    ''' is read again so validation sees the newest text.
    ''' </summary>
    Public Function GetLicencia(Optional ByVal ParentForm As IWin32Window = Nothing, Optional ByVal HideParentFormOnError As Boolean = True) As LicenciaStruct
        Dim LocalLicencia As New LicenciaStruct
        Dim tmp As LicenciaStruct = LeerLicencia()
        ' A file is adopted as the global license only when it names both a serial number and an
        ' RFC. Otherwise the global keeps its previous value, and if that value is Nothing the
        ' service is asked with the demo defaults.
        If tmp IsNot Nothing AndAlso tmp.NúmeroDeSerie <> "" AndAlso tmp.RFC <> "" Then
            EstructuraGlobal.Licencia = tmp
        End If

        GetLicenciaFromManager()
        tmp = LeerLicencia()

        Dim LicenciaError As Boolean = False
        ' Validation fails on any blank key field, a system type other than AF2, or a licensed
        ' version older than the running one. For example, with app version 2.3, VersiónMayor 2
        ' plus VersiónMenor 1 fails the minor check, while 2.3 or 3.0 passes. With no .lic file,
        ' the constructor defaults leave Empresa and TipoSistema empty, so that case fails as
        ' well.
        If tmp.NúmeroDeSerie.Trim = "" _
                    OrElse tmp.Empresa = "" _
                    OrElse tmp.RFC = "" _
                    OrElse tmp.TipoSistema <> "AF2" _
                    OrElse tmp.VersiónMayor < My.Application.Info.Version.Major _
                    OrElse (tmp.VersiónMayor = My.Application.Info.Version.Major AndAlso tmp.VersiónMenor < My.Application.Info.Version.Minor) Then
            LicenciaError = True
        End If

        If LicenciaError Then
            'Si hubo algún error
            LocalLicencia.NúmeroDeSerie = ""
            LocalLicencia.Empresa = ""
            LocalLicencia.RFC = ""
            LocalLicencia.Vigencia = Nothing
            LocalLicencia.VersiónMayor = 0
            LocalLicencia.VersiónMenor = 0
            LocalLicencia.EsDemostrativo = True

            ' Hiding needs a real control behind the handle. When ParentForm is Nothing, this step
            ' is skipped and the message is shown without an owner.
            If ParentForm IsNot Nothing Then
                If HideParentFormOnError Then
                    Control.FromHandle(ParentForm.Handle).Hide()
                End If
            End If

            Mensajes.Show("Existe un error en su archivo de licencia y el sistema no puede validarse.", ParentForm, "¡Error en archivo de licencia!", True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "NO VOLVER A PREGUNTAR")

            Inicio.ExitApplication()
        Else
            LocalLicencia = tmp
            ' A single demo marker is enough to mark the license as demonstration: the demo
            ' serial, the demo company name or the demo RFC. This holds even if the other fields
            ' are real.
            LocalLicencia.EsDemostrativo = LocalLicencia.NúmeroDeSerie = "AF2ABCACAB" OrElse LocalLicencia.Empresa = "EMPRESA DEMOSTRATIVA" OrElse LocalLicencia.RFC = "XAXX010101000"
            Return LocalLicencia
        End If
    End Function

    ''' <summary>
    ''' Decrypts &lt;NombreAplicación&gt;.lic with CadenaDeSeguridad and parses its KEY=value lines.
    ''' When the file is missing, the text stays empty and the constructor defaults are returned.
    ''' </summary>
    Private Function LeerLicencia() As LicenciaStruct
        Dim LocalLicencia As New LicenciaStruct
        Dim Texto As String = ""
        If File.Exists($"{EstructuraGlobal.NombreAplicación}.lic") Then
            Texto = Seguridad.DescifrarAscii(File.ReadAllText($"{EstructuraGlobal.NombreAplicación}.lic"), EstructuraGlobal.CadenaDeSeguridad)
        End If

        Dim RawLines = Texto.Split(vbCrLf)
        For i = 0 To RawLines.Count - 1
            Try
                ' Removing leftover line feeds keeps the key comparison exact, whatever mix of CR
                ' and LF separated the lines.
                Dim Line = RawLines(i).Replace(vbLf, "")
                If Line.StartsWith("#") Then Continue For
                ' Only the text between the first and second '=' becomes the value. Keys are
                ' matched in upper case, so "Empresa = ACME" sets Empresa to "ACME".
                Dim Entry = Line.Split("=")
                Dim Parameter = Entry(0).Trim
                Dim Value = Entry(1).Trim
                Select Case Parameter.ToUpper
                    Case "NÚMERO DE SERIE"
                        LocalLicencia.NúmeroDeSerie = Value
                    Case "TIPO DE SISTEMA"
                        LocalLicencia.TipoSistema = Value
                    ' This key is recognized and deliberately ignored.
                    Case "NOMBRE TIPO DE SISTEMA"
                    Case "EMPRESA"
                        LocalLicencia.Empresa = Value
                    Case "RFC"
                        LocalLicencia.RFC = Value
                    Case "VIGENCIA"
                        ' Vigencia and the two version fields are converted from text. A value
                        ' that does not convert throws, which ends parsing.
                        LocalLicencia.Vigencia = Value
                    Case "VERSIÓNMAYOR"
                        LocalLicencia.VersiónMayor = Value
                    Case "VERSIÓNMENOR"
                        LocalLicencia.VersiónMenor = Value
                End Select
            Catch ex As Exception
                Exit For
            End Try
        Next
        Return LocalLicencia
    End Function

    ''' <summary>
    ''' Sends the credentials, passed through Seguridad.CifrarAscii keyed by the serial number,
    ''' together with the serial, system type AF2 and the RFC. When there is no global license, a
    ''' fresh LicenciaStruct supplies the demo serial and RFC.
    ''' </summary>
    Public Function GetLicenciaFromManager() As LicenciasManager.LicenciaReturn
        Dim webService As New LicenciasManager.LicenciasManagerSoapClient
        Dim Tmp As LicenciasManager.LicenciaReturn
        If EstructuraGlobal.Licencia Is Nothing Then
            Dim LocalLicencia As New LicenciaStruct
            Tmp = webService.GetLicencia(Seguridad.CifrarAscii("<USUARIO_SERVICIO>", "AF2ABCACAB"), Seguridad.CifrarAscii("<CONTRASEÑA_SERVICIO>", "AF2ABCACAB"), LocalLicencia.NúmeroDeSerie, "AF2", LocalLicencia.RFC)
        Else
            Tmp = webService.GetLicencia(Seguridad.CifrarAscii("<USUARIO_SERVICIO>", EstructuraGlobal.Licencia.NúmeroDeSerie), Seguridad.CifrarAscii("<CONTRASEÑA_SERVICIO>", EstructuraGlobal.Licencia.NúmeroDeSerie), EstructuraGlobal.Licencia.NúmeroDeSerie, "AF2", EstructuraGlobal.Licencia.RFC)
        End If
        ' The local file is replaced only when the service returns non-blank license text. A
        ' missing or empty reply leaves the old file in place.
        If Tmp IsNot Nothing AndAlso Tmp.Licencia IsNot Nothing AndAlso Tmp.Licencia.Trim <> "" Then
            System.IO.File.WriteAllText($"{EstructuraGlobal.NombreAplicación}.lic", Tmp.Licencia)
        End If
        Return Tmp
    End Function

    ''' <summary>
    ''' Sends the same request as GetLicenciaFromManager, but with a serial and RFC supplied by the
    ''' caller. It writes the file and returns the reply without rereading or validating it.
    ''' </summary>
    Public Function ActivarLicencia(ByVal Serial As String, ByVal RFC As String) As LicenciasManager.LicenciaReturn
        Dim webService As New LicenciasManager.LicenciasManagerSoapClient
        Dim Tmp = webService.GetLicencia(Seguridad.CifrarAscii("<USUARIO_SERVICIO>", Serial), Seguridad.CifrarAscii("<CONTRASEÑA_SERVICIO>", Serial), Serial, "AF2", RFC)
        If Tmp IsNot Nothing AndAlso Tmp.Licencia IsNot Nothing AndAlso Tmp.Licencia.Trim <> "" Then
            System.IO.File.WriteAllText($"{EstructuraGlobal.NombreAplicación}.lic", Tmp.Licencia)
        End If
        Return Tmp
    End Function

    ''' <summary>
    ''' This is a class, not a structure, so instances are passed by reference. Assigning
    ''' LocalLicencia = tmp therefore shares one object.
    ''' </summary>
    Public Class LicenciaStruct
        Public NúmeroDeSerie As String = ""
        Public Empresa As String = ""
        Public TipoSistema As String = ""
        ''' <summary>
        ''' Vigencia defaults to the moment the instance is created.
        ''' </summary>
        Public Vigencia As Date = Now
        Public RFC As String = ""
        Public VersiónMayor As Integer = 0
        Public VersiónMenor As Integer = 0
        Public EsDemostrativo As Boolean = True

        ''' <summary>
        ''' The constructor overrides the empty field defaults with the demo serial and RFC. A new
        ''' instance therefore starts as the demo license.
        ''' </summary>
        Public Sub New()
            NúmeroDeSerie = "AF2ABCACAB"
            RFC = "XAXX010101000"
        End Sub
    End Class

End Module
End Namespace
