Imports ZenriTor.Core
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Database.Módulos

Namespace Módulos
Public Module Licencia

#Region "Clases"

    ''' <summary>
    ''' Representa la información de la licencia
    ''' </summary>
    Public Class DatosLicencia

        ''' <summary>
        ''' Obtine o establece el número de serie de la licencia de operación
        ''' </summary>
        Public NúmeroDeSerie As String = a.ag.hen()

        ''' <summary>
        ''' Obtine o establece el nombre de la empresa en la licencia de operación
        ''' </summary>
        Public Empresa As String = a.ag.hen()

        ''' <summary>
        ''' Obtine o establece el tipo de sistema en la licencia de operación
        ''' </summary>
        Public TipoSistema As String = a.ag.hen()

        ''' <summary>
        ''' Obtine o establece la fecha de vigencia de la licencia
        ''' </summary>
        Public Vigencia As Date = Now

        ''' <summary>
        ''' Obtine o establece el RFC de la empresa
        ''' </summary>
        Public RFC As String = a.ag.hen()

        ''' <summary>
        ''' Obtine o establece el número de versión mayor para el que se emitió la licencia
        ''' </summary>
        Public VersiónMayor As Integer = 0

        ''' <summary>
        ''' Obtine o establece el número de versión menor para el que se emitió la licencia
        ''' </summary>
        Public VersiónMenor As Integer = 0

        ''' <summary>
        ''' Obtine o establece un valor que determina si la licencia es demostrativa
        ''' </summary>
        Public EsDemostrativo As Boolean = True

        ''' <summary>
        ''' Obtine o establece el registro con la información de la empresa
        ''' </summary>
        Public Sucursal As New Database.Módulos.Generales.Sucursales.Registro()

        ''' <summary>
        ''' Obtine o establece los permisos especial
        ''' </summary>
        Public Especiales As String = a.ag.hen()

        ''' <summary>
        ''' Obtine o establece la instancia de WhatsApp Business
        ''' </summary>
        Public WhatsAppInstancia As String = a.ag.hen()

        ''' <summary>
        ''' Obtine o establece el token de acceso a WhatsApp Business
        ''' </summary>
        Public WhatsAppToken As String = a.ag.hen()

        ''' <summary>
        ''' Obtine o establece el token para acceder a NuovoPay
        ''' </summary>
        Public NuovoPayToken As String = a.ag.hen()

        Public Sub New()
            NúmeroDeSerie = Constantes.NúmeroDeSerieDemostrativo
            RFC = Constantes.RFCDemostrativo
        End Sub

    End Class

#End Region

#Region "Funciones"

    ''' <summary>
    ''' Obtiene la información de la licencia de operación
    ''' </summary>
    ''' <returns>Estructura con los datos de la licencia</returns>
    Public Function GetLicencia(Optional ParentForm As IWin32Window = Nothing, Optional HideParentFormOnError As Boolean = True) As DatosLicencia

        'Obtiene la información de la licencia de operación
        Dim Licencia As New DatosLicencia
        Dim LicenciaLeída As DatosLicencia = Nothing

        LicenciaLeída = GetLicenciaFromLocalFile()
        If LicenciaLeída IsNot Nothing AndAlso LicenciaLeída.NúmeroDeSerie <> a.ag.hen() AndAlso LicenciaLeída.RFC <> a.ag.hen() Then
            VariablesGlobales.EstructuraGlobal.Licencia = LicenciaLeída
        End If

        'Intenta obtener la licencia del servidor de licencias
        Try
            Dim LicenciasManagerClient As New JALRINIX.LicenciasManager.LicenciasManagerSoapClient
            If Not LicenciasManagerClient.GetServerStatus.StartsWith(a.ag.hjr()) Then
                GetLicenciaFromManager()
            End If
        Catch ex As Exception
            'No hace nada, sigue con la ejecución normal
        End Try

        LicenciaLeída = GetLicenciaFromLocalFile()

        Dim [Error] As Boolean = False
        If LicenciaLeída.NúmeroDeSerie.Trim = a.ag.hen() OrElse LicenciaLeída.Empresa = a.ag.hen() OrElse LicenciaLeída.RFC = a.ag.hen() OrElse LicenciaLeída.TipoSistema <> Constantes.LicenciasManagerTipoSistema OrElse LicenciaLeída.VersiónMayor < My.Application.Info.Version.Major OrElse (LicenciaLeída.VersiónMayor = My.Application.Info.Version.Major AndAlso LicenciaLeída.VersiónMenor < My.Application.Info.Version.Minor) _
        Then [Error] = True

        'Si la licencia no es válida, limpia los valores
        If [Error] Then
            Licencia.NúmeroDeSerie = a.ag.hen()
            Licencia.Empresa = a.ag.hen()
            Licencia.RFC = a.ag.hen()
            Licencia.Vigencia = Nothing
            Licencia.EsDemostrativo = True
            Licencia.Sucursal = New Database.Módulos.Generales.Sucursales.Registro

            If Not ParentForm Is Nothing Then
                If HideParentFormOnError Then
                    Control.FromHandle(ParentForm.Handle).Hide()
                End If
            End If

            Mensajes.Show(a.ag.oau(), ParentForm, a.ag.oav(), True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, a.ag.het(), True, Nothing, 0)

        Else
            'Si la licencia es válida
            Licencia = LicenciaLeída
            Licencia.EsDemostrativo = Licencia.NúmeroDeSerie = Constantes.NúmeroDeSerieDemostrativo OrElse Licencia.Empresa = Constantes.EmpresaDemostrativa OrElse Licencia.RFC = Constantes.RFCDemostrativo
        End If

        Return Licencia

    End Function

    ''' <summary>
    ''' Lee el archivo de licencia de operación local
    ''' </summary>
    ''' <returns>Estructura con la Licencia leída</returns>
    Private Function GetLicenciaFromLocalFile() As DatosLicencia

        Return LeerLicencia(
                    EstructuraGlobal.NombreAplicación & a.ag.oaw(),
                    EstructuraGlobal.CadenaDeSeguridad
                )

    End Function

    Public Function LeerLicencia(Archivo As String, CadenaDeSeguridad As String) As DatosLicencia
        Dim Licencia As New DatosLicencia

        'Lee todo el archivo
        Dim SerieLicencia As String = a.ag.hen()
        If System.IO.File.Exists(Archivo) Then

            SerieLicencia = DescifrarAscii(System.IO.File.ReadAllText(Archivo), CadenaDeSeguridad)

        End If

        Dim Líneas As String() = SerieLicencia.Split(ControlChars.Cr)
        For i As Integer = 0 To Líneas.Count - 1
            Try

                'Obtiene la linea
                Dim LineaDelLicencia As String = Líneas(i).Replace(a.ag.nvz(), a.ag.hen())

                'Trata de obtener el par de datos
                If LineaDelLicencia.StartsWith(a.ag.oax()) Then GoTo SiguienteLinea
                Dim ParDeDatos As String() = LineaDelLicencia.Split("="c)
                Dim Nombre As String = ParDeDatos(0).Trim
                Dim Valor As String = ParDeDatos(1).Trim

                'Identifica el nombre de la preferencia y asigna el dato a la variable
                Select Case Nombre.ToUpper
                    Case a.ag.oay()
                        Licencia.NúmeroDeSerie = Valor
                    Case a.ag.oaz()
                        Licencia.TipoSistema = Valor
                    Case a.ag.oba()

                    Case a.ag.obb()
                        Licencia.Empresa = Valor
                    Case a.ag.isn()
                        Licencia.RFC = Valor
                    Case a.ag.obc()
                        Licencia.Vigencia = CDate(Valor)
                    Case a.ag.obd()
                        Licencia.VersiónMayor = CInt(Valor)
                    Case a.ag.obe()
                        Licencia.VersiónMenor = CInt(Valor)
                    Case a.ag.obf()
                        Licencia.Sucursal.Domicilio.Calle = Valor
                    Case a.ag.obg()
                        Licencia.Sucursal.Domicilio.NúmeroExterior = Valor
                    Case a.ag.obh()
                        Licencia.Sucursal.Domicilio.NúmeroInterior = Valor
                    Case a.ag.obi()
                        Licencia.Sucursal.Domicilio.Colonia = Valor
                    Case a.ag.obk()
                        Licencia.Sucursal.Domicilio.CódigoPostal = Valor
                    Case a.ag.obl()
                        Licencia.Sucursal.Domicilio.Ciudad = Valor
                    Case a.ag.obm()
                        Licencia.Sucursal.Domicilio.Municipio = Valor
                    Case a.ag.obn()
                        Licencia.Sucursal.Domicilio.Estado = Valor
                    Case a.ag.obo()
                        Licencia.Sucursal.Domicilio.País = Valor
                    Case a.ag.obp()
                        Licencia.Especiales = Valor
                End Select

            Catch ex As Exception
                Exit For
            End Try
SiguienteLinea:
        Next

        Return Licencia

    End Function

    ''' <summary>
    ''' Obtiene la nueva licencia del Administrador de Licencias
    ''' </summary>
    ''' <returns>Licencia obtenida</returns>
    Public Function GetLicenciaFromManager() As LicenciasManager.LicenciaReturn

        Dim NuevaLicencia As LicenciasManager.LicenciaReturn = Nothing
        Dim LicenciasManagerClient As New JALRINIX.LicenciasManager.LicenciasManagerSoapClient

        If EstructuraGlobal.Licencia Is Nothing Then
            Dim Licencia As New DatosLicencia
            Try
                NuevaLicencia = LicenciasManagerClient.GetLicencia(
                Seguridad.CifrarAscii(Constantes.LicenciasManagerUsuario, Constantes.NúmeroDeSerieDemostrativo),
                Seguridad.CifrarAscii(Constantes.LicenciasManagerContraseña, Constantes.NúmeroDeSerieDemostrativo),
                Licencia.NúmeroDeSerie,
                Constantes.LicenciasManagerTipoSistema,
                Licencia.RFC)
            Catch ex As Exception

            End Try
        Else
            Try
                NuevaLicencia = LicenciasManagerClient.GetLicencia(
                Seguridad.CifrarAscii(Constantes.LicenciasManagerUsuario, EstructuraGlobal.Licencia.NúmeroDeSerie),
                Seguridad.CifrarAscii(Constantes.LicenciasManagerContraseña, EstructuraGlobal.Licencia.NúmeroDeSerie),
                EstructuraGlobal.Licencia.NúmeroDeSerie,
                Constantes.LicenciasManagerTipoSistema,
                EstructuraGlobal.Licencia.RFC)
            Catch ex As Exception

            End Try
        End If
        If NuevaLicencia IsNot Nothing AndAlso NuevaLicencia.Licencia IsNot Nothing AndAlso NuevaLicencia.Licencia.Trim <> a.ag.hen Then
            System.IO.File.WriteAllText(EstructuraGlobal.NombreAplicación & a.ag.oaw(), NuevaLicencia.Licencia)
        End If

        Return NuevaLicencia
    End Function

    ''' <summary>
    ''' Trata de activar una licencia de operación
    ''' </summary>
    ''' <param name="Serial">Serial de la licencia a activar</param>
    ''' <param name="RFC">RFC de la licencia a activar</param>
    ''' <returns>Licencia obtenida</returns>
    Public Function ActivarLicencia(Serial As String, RFC As String) As LicenciasManager.LicenciaReturn

        Dim LicenciasManagerClient As New JALRINIX.LicenciasManager.LicenciasManagerSoapClient
        Dim NuevaLicencia As LicenciasManager.LicenciaReturn = LicenciasManagerClient.GetLicencia(
            Seguridad.CifrarAscii(Constantes.LicenciasManagerUsuario, Serial),
            Seguridad.CifrarAscii(Constantes.LicenciasManagerContraseña, Serial),
            Serial,
            Constantes.LicenciasManagerTipoSistema,
            RFC)

        If NuevaLicencia IsNot Nothing AndAlso NuevaLicencia.Licencia IsNot Nothing AndAlso NuevaLicencia.Licencia.Trim <> a.ag.hen Then
            System.IO.File.WriteAllText(EstructuraGlobal.NombreAplicación & a.ag.oaw(), NuevaLicencia.Licencia)
        End If

        Return NuevaLicencia

    End Function


    ''' <summary>
    ''' Obtiene los avisos del Administrador de Licencias
    ''' </summary>
    ''' <returns>Avisos obtenidos</returns>
    Public Function GetAvisosFromManager() As LicenciasManager.MensajesReturn()

        Dim Avisos As LicenciasManager.MensajesReturn()
        Dim LicenciasManagerClient As New JALRINIX.LicenciasManager.LicenciasManagerSoapClient
        Try
            Dim EsModoDesarrollador As Boolean = False
            If EjecutadoEnIDE() Then EsModoDesarrollador = True
            Avisos = LicenciasManagerClient.GetMensajes(
            Seguridad.CifrarAscii(Constantes.LicenciasManagerUsuario, EstructuraGlobal.Licencia.NúmeroDeSerie),
            Seguridad.CifrarAscii(Constantes.LicenciasManagerContraseña, EstructuraGlobal.Licencia.NúmeroDeSerie),
            EstructuraGlobal.Licencia.NúmeroDeSerie,
            Constantes.LicenciasManagerTipoSistema,
            My.Application.Info.Version.Major,
            My.Application.Info.Version.Minor,
            My.Application.Info.Version.Build,
            My.Application.Info.Version.Revision,
            EsModoDesarrollador
        )
        Catch ex As Exception
            Avisos = Nothing
        End Try

        Return Avisos

    End Function

    ''' <summary>
    ''' Obtiene la ruta del DNS de este sistema
    ''' </summary>
    Public Sub ActualizaDNS()

        Dim DNS As LicenciasManager.DNSReturn = Nothing
        Dim LicenciasManagerClient As New JALRINIX.LicenciasManager.LicenciasManagerSoapClient
        Try
            DNS = LicenciasManagerClient.GetDNSRuta(
            Seguridad.CifrarAscii(Constantes.LicenciasManagerUsuario, EstructuraGlobal.Licencia.NúmeroDeSerie),
            Seguridad.CifrarAscii(Constantes.LicenciasManagerContraseña, EstructuraGlobal.Licencia.NúmeroDeSerie),
            EstructuraGlobal.Licencia.NúmeroDeSerie,
            Constantes.LicenciasManagerTipoSistema,
            EstructuraGlobal.Licencia.RFC
        )
        Catch ex As Exception
            'No hace nada, sigue con la ejecución normal
        End Try

        If DNS IsNot Nothing AndAlso DNS.Ruta IsNot Nothing AndAlso DNS.Ruta.Trim <> a.ag.hen Then

            Dim Rutas As String() = Seguridad.DescifrarAscii(DNS.Ruta, EstructuraGlobal.CadenaDeSeguridad).Split("|"c)
            For Each Ruta As String In Rutas
                If Ruta.Trim <> a.ag.hen Then
                    Dim Navegador As New WebBrowser
                    Navegador.Navigate(Ruta)
                    Esperar(3000)
                    Navegador.Dispose()
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Obtiene la información de conexiones de WhatsApp
    ''' </summary>
    ''' <param name="Licencia">Licencia con el que se va a obtener la información</param>
    Public Sub GetWhatsAppInformación(Licencia As DatosLicencia)

        Dim Información As LicenciasManager.WhatsAppReturn = Nothing
        Dim LicenciasManagerClient As New JALRINIX.LicenciasManager.LicenciasManagerSoapClient
        Try
            Información = LicenciasManagerClient.GetWhatsApp(
            Seguridad.CifrarAscii(Constantes.LicenciasManagerUsuario, Licencia.NúmeroDeSerie),
            Seguridad.CifrarAscii(Constantes.LicenciasManagerContraseña, Licencia.NúmeroDeSerie),
            Licencia.NúmeroDeSerie,
            Constantes.LicenciasManagerTipoSistema,
            Licencia.RFC
        )
        Catch ex As Exception
            'No hace nada, sigue con la ejecución normal
        End Try

        If Información IsNot Nothing Then
            Licencia.WhatsAppInstancia = DescifrarAscii(Información.Instancia, EstructuraGlobal.CadenaDeSeguridad)
            Licencia.WhatsAppToken = DescifrarAscii(Información.Token, EstructuraGlobal.CadenaDeSeguridad)
        End If

    End Sub

    ''' <summary>
    ''' Obtiene la información de conexiones de NuovoPay
    ''' </summary>
    ''' <param name="Licencia">Licencia con el que se va a obtener la información</param>
    Public Sub GetNuovoPayInformación(Licencia As DatosLicencia)

        Dim Token As String = a.ag.hen()
        Dim LicenciasManagerClient As New JALRINIX.LicenciasManager.LicenciasManagerSoapClient
        Try
            Token = LicenciasManagerClient.GetNuovoPay(
            Seguridad.CifrarAscii(Constantes.LicenciasManagerUsuario, Licencia.NúmeroDeSerie),
            Seguridad.CifrarAscii(Constantes.LicenciasManagerContraseña, Licencia.NúmeroDeSerie),
            Licencia.NúmeroDeSerie,
            Constantes.LicenciasManagerTipoSistema,
            Licencia.RFC
        )
        Catch ex As Exception
            'No hace nada, sigue con la ejecución normal
        End Try

        If Token <> a.ag.hen() Then
            Licencia.NuovoPayToken = DescifrarAscii(Token, EstructuraGlobal.CadenaDeSeguridad)
        End If

    End Sub

#Region "Permisos especiales"

    ''' <summary>
    ''' Determina si esta es una licencia con permisos de restaurante
    ''' </summary>
    ''' <returns>True si se activa la licencia, False en caso contrario</returns>
    Public Function EsRestaurante() As Boolean
        Return EstructuraGlobal.Licencia.Especiales.Contains(Constantes.LicenciaEspeciales_Restaurantes) Or EstructuraGlobal.Licencia.Especiales.Contains(Constantes.LicenciaEspeciales_Demo) Or EstructuraGlobal.Licencia.EsDemostrativo
    End Function

    ''' <summary>
    ''' Determina si esta es una licencia diseñada para consignaciones
    ''' </summary>
    ''' <returns>True si se activa la licencia, False en caso contrario</returns>
    Public Function EsConsignaciones() As Boolean
        Return EstructuraGlobal.Licencia.Especiales.Contains(Constantes.LicenciaEspeciales_Consignaciones) Or EstructuraGlobal.Licencia.Especiales.Contains(Constantes.LicenciaEspeciales_Demo) Or EstructuraGlobal.Licencia.EsDemostrativo
    End Function

    ''' <summary>
    ''' Determina si este licencia puede acceder a NuovoPay
    ''' </summary>
    Public Function EsNuovoPay() As Boolean
        Return EstructuraGlobal.Licencia.Especiales.Contains(Constantes.LicenciaEspeciales_NuovoPay) Or EstructuraGlobal.Licencia.Especiales.Contains(Constantes.LicenciaEspeciales_Demo) Or EstructuraGlobal.Licencia.EsDemostrativo
    End Function

#End Region

#End Region

#Region " Ticket window (Formularios/PuntoDeVenta/Documentos) "
    ''' <summary>Hidden accessor Documentos.Declaraciones.vb names (meaningless name): returns its own name.</summary>
    Public Function mbg() As String
        Return "mbg"
    End Function
#End Region

End Module
End Namespace
