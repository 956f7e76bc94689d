Imports DLLZaltafen

Namespace FElectrónica.Zaltafen

    ' Timbrado, cancelación, estatus ante el SAT y utilerías del PAC, por medio de la clase
    ' zaltafen de DLLZaltafen. Las direcciones de los servicios son las de esa biblioteca
    ' (sección DLLZaltafen.My.MySettings del .config del programa). EsDemostrativo se recibe como
    ' lo mandan los llamadores: las cuentas y las direcciones del PAC son las mismas en los dos casos.

    Public NotInheritable Class Timbrado

        Public Class TimbrarResult
            Public Property OperaciónCorrecta As Boolean = False
            Public Property CódigoError As String = ""
            Public Property MensajeError As String = ""
            Public Property XML As String = ""
            Public Property UUID As String = ""
            Public Property FechaTimbrado As String = ""
            Public Property CertificadoSat As String = ""
            Public Property SelloSAT As String = ""
        End Class

        ''' <summary>
        ''' Timbra el CFDI sellado del archivo. Es correcto cuando el PAC devuelve UUID y XML
        ''' timbrado, también con la incidencia 307 (comprobante ya timbrado: el PAC devuelve el
        ''' timbre anterior). Si no, el código y el mensaje de la incidencia (o del error de la
        ''' petición) quedan en CódigoError y MensajeError.
        ''' </summary>
        Public Shared Function Timbrar(ByVal Usuario As String, ByVal Contraseña As String, ByVal Archivo As String, ByVal EsDemostrativo As Boolean) As TimbrarResult
            Dim Resultado As New TimbrarResult
            Dim Respuesta As param = PAC().Stamp(Archivo, Usuario, Contraseña)
            If Not String.IsNullOrEmpty(Respuesta.UUID) AndAlso Not String.IsNullOrEmpty(Respuesta.xml) Then
                With Resultado
                    .OperaciónCorrecta = True
                    .XML = Respuesta.xml
                    .UUID = Respuesta.UUID
                    .FechaTimbrado = Respuesta.Fecha
                    .CertificadoSat = Respuesta.NoCertificadoSAT
                    .SelloSAT = Respuesta.SatSeal
                End With
            Else
                Resultado.CódigoError = If(Respuesta.CodigoError, "")
                Resultado.MensajeError = PrimerTexto(Respuesta.MensajeIncidencia, Respuesta.incidence, Respuesta.CodEstatus, "El PAC no devolvió el comprobante timbrado")
            End If
            Return Resultado
        End Function

    End Class

    Public NotInheritable Class Cancelaciones

        Public Class CancelUUID
            Public Property UUID As String = ""
            Public Property MotivoDeCancelación As String = ""
            Public Property UUIDSustitución As String = ""
        End Class

        Public Class CancelResult
            Public Property OperaciónCorrecta As Boolean = False
            Public Property CódigoError As String = ""
            Public Property MensajeError As String = ""
            Public Property Acuse As String = ""
        End Class

        ''' <summary>
        ''' Pide al PAC la cancelación de los UUID con el certificado y la llave del emisor. Con
        ''' frase la llave va cifrada con ella (cancelación con token); sin frase, con la contraseña
        ''' de la cuenta. Es correcta con EstatusUUID 201 (cancelado) o 202 (ya estaba cancelado);
        ''' el acuse queda en Acuse.
        ''' </summary>
        Public Shared Function Cancelar(ByVal Usuario As String, ByVal Contraseña As String, ByVal UUIDs As List(Of CancelUUID), ByVal RFC As String,
                                        ByVal ArchivoCer As String, ByVal ArchivoKey As String, ByVal ContraseñaCSD As String, ByVal Frase As String,
                                        ByVal EsDemostrativo As Boolean, ByVal GuardarPendiente As Boolean) As CancelResult
            Dim Resultado As New CancelResult
            Dim PAC As Global.DLLZaltafen.zaltafen = Auxiliares.PAC()
            For Each Folio As CancelUUID In UUIDs
                PAC.AgregarUUID(Folio.UUID, Folio.MotivoDeCancelación, If(String.IsNullOrEmpty(Folio.UUIDSustitución), Nothing, Folio.UUIDSustitución))
            Next
            Dim Respuesta As param
            If String.IsNullOrEmpty(Frase) Then
                Respuesta = PAC.Cancel(Usuario, Contraseña, RFC, ArchivoCer, ArchivoKey, ContraseñaCSD, GuardarPendiente)
            Else
                Respuesta = PAC.Cancel_token(Usuario, Contraseña, RFC, ArchivoCer, ArchivoKey, ContraseñaCSD, Frase, GuardarPendiente)
            End If

            Dim Estatus As String = If(Respuesta.EstatusUUID, "")
            If Not String.IsNullOrEmpty(Respuesta.incidence) OrElse Not String.IsNullOrEmpty(Respuesta.MensajeIncidencia) Then
                Resultado.MensajeError = PrimerTexto(Respuesta.MensajeIncidencia, Respuesta.incidence)
            ElseIf Estatus = "201" OrElse Estatus = "202" Then
                Resultado.OperaciónCorrecta = True
                Resultado.Acuse = If(Respuesta.Acuse, "")
            Else
                Resultado.CódigoError = Estatus
                Select Case Estatus
                    Case "203" : Resultado.MensajeError = "203 - El UUID no corresponde al emisor"
                    Case "205" : Resultado.MensajeError = "205 - El UUID no existe"
                    Case "" : Resultado.MensajeError = "El PAC no devolvió el estatus de la cancelación"
                    Case Else : Resultado.MensajeError = Estatus
                End Select
            End If
            Return Resultado
        End Function

    End Class

    Public NotInheritable Class SAT

        Public Enum LocalizadoEnum
            Desconocido
            Localizado
            NoLocalizado
        End Enum

        Public Enum EstatusEnum
            Desconocido
            Vigente
            Cancelado
        End Enum

        Public Enum EstatusCancelaciónEnum
            Desconocido
            Cancelable
            NoCancelable
            EnProceso
        End Enum

        Public Class GetSATStatusResult
            Public Property OperaciónCorrecta As Boolean = False
            Public Property CódigoError As String = ""
            Public Property MensajeError As String = ""
            Public Property Localizado As LocalizadoEnum = LocalizadoEnum.Desconocido
            Public Property Estatus As EstatusEnum = EstatusEnum.Desconocido
            Public Property EstatusCancelación As EstatusCancelaciónEnum = EstatusCancelaciónEnum.Desconocido
        End Class

        ''' <summary>
        ''' Estatus del CFDI ante el SAT consultado por medio del PAC. CodigoEstatus "S - ..." es
        ''' localizado y "N - ..." no localizado; Estado da Vigente o Cancelado; "En proceso" o
        ''' EsCancelable dan el estatus de la cancelación.
        ''' </summary>
        Public Shared Function GetSATStatus(ByVal Usuario As String, ByVal Contraseña As String, ByVal RFCEmisor As String, ByVal RFCReceptor As String,
                                            ByVal UUID As String, ByVal Total As Double, ByVal EsDemostrativo As Boolean) As GetSATStatusResult
            Dim Resultado As New GetSATStatusResult
            Dim Respuesta As param = PAC().getSatStatus(Usuario, Contraseña, RFCEmisor, RFCReceptor, UUID, Total.ToString("0.00", Globalization.CultureInfo.InvariantCulture))
            If Not String.IsNullOrEmpty(Respuesta.incidence) Then
                Resultado.MensajeError = Respuesta.incidence
                Return Resultado
            End If
            Resultado.OperaciónCorrecta = True
            Dim Código As String = If(Respuesta.CodigoEstatus, "").Trim()
            If Código.StartsWith("S") Then
                Resultado.Localizado = LocalizadoEnum.Localizado
            ElseIf Código.StartsWith("N") Then
                Resultado.Localizado = LocalizadoEnum.NoLocalizado
            End If
            Select Case If(Respuesta.Estado, "").Trim().ToUpper()
                Case "VIGENTE" : Resultado.Estatus = EstatusEnum.Vigente
                Case "CANCELADO" : Resultado.Estatus = EstatusEnum.Cancelado
            End Select
            Dim EsCancelable As String = If(Respuesta.EsCancelable, "").Trim().ToUpper()
            If If(Respuesta.EstatusCancelacion, "").Trim().ToUpper() = "EN PROCESO" Then
                Resultado.EstatusCancelación = EstatusCancelaciónEnum.EnProceso
            ElseIf EsCancelable.StartsWith("NO CANCELABLE") Then
                Resultado.EstatusCancelación = EstatusCancelaciónEnum.NoCancelable
            ElseIf EsCancelable.StartsWith("CANCELABLE") Then
                Resultado.EstatusCancelación = EstatusCancelaciónEnum.Cancelable
            End If
            Return Resultado
        End Function

    End Class

    Public NotInheritable Class Clientes

        Public Class ObtenerResult
            Public Property OperaciónCorrecta As Boolean = False
            Public Property MensajeError As String = ""
            Public Property Estatus As String = ""
            Public Property TimbresAsignados As Integer = -1
        End Class

        ''' <summary>
        ''' Datos del emisor registrado en el PAC: estatus "A" (activo) se da como "Pagado", "S"
        ''' como "Suspendido"; TimbresAsignados es el crédito (-1: sin límite o no numérico).
        ''' </summary>
        Public Shared Function Obtener(ByVal Usuario As String, ByVal Contraseña As String, ByVal RFC As String, ByVal EsDemostrativo As Boolean) As ObtenerResult
            Dim Resultado As New ObtenerResult
            Dim Respuesta As param = PAC().Gett(Usuario, Contraseña, RFC)
            If Not String.IsNullOrEmpty(Respuesta.incidence) OrElse Not String.IsNullOrEmpty(Respuesta.message) Then
                Resultado.MensajeError = PrimerTexto(Respuesta.incidence, Respuesta.message)
                Return Resultado
            End If
            Resultado.OperaciónCorrecta = True
            Select Case If(Respuesta.status, "").Trim().ToUpper()
                Case "A" : Resultado.Estatus = "Pagado"
                Case "S" : Resultado.Estatus = "Suspendido"
                Case Else : Resultado.Estatus = If(Respuesta.status, "")
            End Select
            Dim Timbres As Integer
            If Integer.TryParse(Respuesta.credit, Timbres) Then
                Resultado.TimbresAsignados = Timbres
            End If
            Return Resultado
        End Function

    End Class

    Public NotInheritable Class Utilerías

        Public Class GetReporteUUIDsResult
            Public Property OperaciónCorrecta As Boolean = False
            Public Property MensajeError As String = ""
            Public Property Contenido As String = ""
        End Class

        ''' <summary>
        ''' Reporte de los UUID timbrados por el emisor entre dos fechas (dd/MM/yyyy). El PAC lo
        ''' escribe en un archivo de una carpeta temporal y su texto queda en Contenido. Tipo
        ''' "Retenciones" (o "R") pide retenciones; cualquier otro, CFDI.
        ''' </summary>
        Public Shared Function GetReporteUUIDs(ByVal Usuario As String, ByVal Contraseña As String, ByVal RFC As String, ByVal FechaInicial As String, ByVal FechaFinal As String,
                                               ByVal Tipo As String, ByVal EsDemostrativo As Boolean) As GetReporteUUIDsResult
            Dim Resultado As New GetReporteUUIDsResult
            Dim Desde, Hasta As Date
            If Not Date.TryParseExact(FechaInicial, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, Desde) OrElse
               Not Date.TryParseExact(FechaFinal, "dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, Hasta) Then
                Resultado.MensajeError = "Las fechas del reporte no tienen el formato dd/MM/yyyy"
                Return Resultado
            End If
            Dim Carpeta As String = IO.Path.Combine(IO.Path.GetTempPath(), "ReporteUUIDs" & Guid.NewGuid().ToString("N"))
            IO.Directory.CreateDirectory(Carpeta)
            Try
                Dim Respuesta As param = PAC().Report_uuid(Usuario, Contraseña, RFC, Desde.ToString("yyyy-MM-dd"), Hasta.ToString("yyyy-MM-dd"),
                                                                    If(If(Tipo, "").Trim().ToUpper().StartsWith("R"), "R", "I"), Carpeta & IO.Path.DirectorySeparatorChar)
                Dim Archivos() As String = IO.Directory.GetFiles(Carpeta)
                If Not String.IsNullOrEmpty(Respuesta.incidence) OrElse Not String.IsNullOrEmpty(Respuesta.errorV) Then
                    Resultado.MensajeError = PrimerTexto(Respuesta.incidence, Respuesta.errorV)
                ElseIf Archivos.Length = 0 Then
                    Resultado.MensajeError = "El PAC no generó el reporte"
                Else
                    Resultado.Contenido = IO.File.ReadAllText(Archivos(0))
                    Resultado.OperaciónCorrecta = True
                End If
            Finally
                Try
                    IO.Directory.Delete(Carpeta, True)
                Catch ex As Exception
                End Try
            End Try
            Return Resultado
        End Function

    End Class

    Friend Module Auxiliares
        Friend Function PAC() As Global.DLLZaltafen.zaltafen
            Return New Global.DLLZaltafen.zaltafen
        End Function

        ''' <summary>El primer texto no vacío.</summary>
        Friend Function PrimerTexto(ParamArray Textos() As String) As String
            For Each Texto As String In Textos
                If Not String.IsNullOrEmpty(Texto) Then Return Texto
            Next
            Return ""
        End Function
    End Module

End Namespace
