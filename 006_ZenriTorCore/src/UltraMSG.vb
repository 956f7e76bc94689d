' Wraps a WhatsApp gateway's HTTP API with one shared method per endpoint of an instance. Each
' method builds the address from the WhatsAppService setting, the instance name and the endpoint
' path. GET requests carry the token in the query string, and POST requests carry it in a
' form-encoded UTF-8 body. Leer then returns the response body as text. Failures inside each Try
' come back as the "[Sin respuesta]" text rather than an exception, while GetQR returns an image
' when it succeeds.
Imports System.Drawing

Namespace Funciones
    Public Class WhatsApp
        Public Class UltraMSG
            ''' <summary>Inicio de la dirección de las instancias: el ajuste WhatsAppService.</summary>
            Private Shared ReadOnly Property Servicio As String
                Get
                    ' The value is concatenated directly before the instance name, so it must
                    ' already end with whatever separator the service path needs.
                    Return My.Settings.WhatsAppService
                End Get
            End Property
            ''' <summary>
            ''' Lee la respuesta completa y la cierra: abierta, ocupa una de las dos conexiones por
            ''' servidor y la tercera llamada espera hasta agotar su tiempo.
            ''' </summary>
            Private Shared Function Leer(Petición As Net.HttpWebRequest) As String
                Using Lector As New IO.StreamReader(Petición.GetResponse.GetResponseStream)
                    Return Lector.ReadToEnd
                End Using
            End Function
            Public Shared Function GetStatus(Instancia As String, Token As String) As String
                Dim HttpWebRequest = DirectCast(Net.WebRequest.Create(Servicio & Instancia & "/status?token=" & Token), Net.HttpWebRequest)
                HttpWebRequest.Method = "GET"
                HttpWebRequest.ContentType = "application/x-www-form-urlencoded"

                Try
                    Return Leer(HttpWebRequest)
                Catch ex As Exception
                    ' Any exception, including the WebException that GetResponse raises for an
                    ' HTTP error status, is reported as this placeholder text.
                    Return "[Sin respuesta]"
                End Try
            End Function
            ''' <summary>
            ''' Declared without a return type, so it returns Object: an Image on success, or the
            ''' placeholder string when decoding fails. Callers must check which one they received.
            ''' </summary>
            Public Shared Function GetQR(Instancia As String, Token As String)
                Dim HttpWebRequest = DirectCast(Net.WebRequest.Create(Servicio & Instancia & "/qr_code?token=" & Token), Net.HttpWebRequest)
                HttpWebRequest.Method = "GET"
                HttpWebRequest.ContentType = "application/x-www-form-urlencoded"
                ' GetResponse runs here, before the Try, so a failed request raises to the caller
                ' instead of returning the placeholder.
                Dim Lector As New IO.StreamReader(HttpWebRequest.GetResponse.GetResponseStream)

                Try
                    ' The stream stays open for the lifetime of the image.
                    Dim MS = New IO.MemoryStream
                    ' Copying into memory lets the network response be closed at once while the
                    ' image keeps a stream of its own.
                    Lector.BaseStream.CopyTo(MS)
                    Lector.Close()
                    ' Rewinds the copy so Image.FromStream starts reading at the first byte.
                    MS.Position = 0
                    Return Image.FromStream(MS)
                Catch ex As Exception
                    ' Reached when the downloaded bytes cannot be decoded as an image.
                    Return "[Sin respuesta]"
                End Try
            End Function
            Public Shared Function GetMe(Instancia As String, Token As String) As String
                Dim HttpWebRequest = DirectCast(Net.WebRequest.Create(Servicio & Instancia & "/me?token=" & Token), Net.HttpWebRequest)
                HttpWebRequest.Method = "GET"
                HttpWebRequest.ContentType = "application/x-www-form-urlencoded"

                Try
                    Return Leer(HttpWebRequest)
                Catch ex As Exception
                    Return "[Sin respuesta]"
                End Try
            End Function
            ''' <summary>
            ''' Página, Límite and Orden default to 1, 10 and "desc". With Estatus Enviados the
            ''' query becomes page=1&amp;limit=10&amp;filter=sent&amp;sort=desc.
            ''' </summary>
            Public Shared Function GetMensajes(Instancia As String, Token As String, Estatus As Core.Enumeraciones.EstatusWhatsAppEnum, Optional Página As Integer = 1, Optional Límite As Integer = 10, Optional Orden As String = "desc") As String
                Dim EstatusValor As String = String.Empty
                ' Enum values without a Case leave EstatusValor empty, so the request is sent with
                ' "filter=" and no value.
                Select Case Estatus
                    Case Core.Enumeraciones.EstatusWhatsAppEnum.Enviados : EstatusValor = "sent"
                    Case Core.Enumeraciones.EstatusWhatsAppEnum.NoEnviados : EstatusValor = "unsent"
                    Case Core.Enumeraciones.EstatusWhatsAppEnum.EnCola : EstatusValor = "queue"
                    Case Core.Enumeraciones.EstatusWhatsAppEnum.Inválidos : EstatusValor = "invalid"
                    Case Core.Enumeraciones.EstatusWhatsAppEnum.Expirados : EstatusValor = "expired"
                End Select
                Dim HttpWebRequest = DirectCast(Net.WebRequest.Create(Servicio & Instancia & "/messages?token=" & Token & "&page=" & Página & "&limit=" & Límite & "&filter=" & EstatusValor & "&sort=" & Orden), Net.HttpWebRequest)
                HttpWebRequest.Method = "GET"
                HttpWebRequest.ContentType = "application/x-www-form-urlencoded"

                Try
                    Return Leer(HttpWebRequest)
                Catch ex As Exception
                    Return "[Sin respuesta]"
                End Try
            End Function
            ''' <summary>
            ''' POST endpoints put the token in a form body instead of the query string.
            ''' </summary>
            Public Shared Function LogOut(Instancia As String, Token As String) As String
                Dim HttpWebRequest = DirectCast(Net.WebRequest.Create(Servicio & Instancia & "/logout"), Net.HttpWebRequest)
                Dim postData = "token=" & Token
                Dim byteArray() As Byte = New System.Text.UTF8Encoding().GetBytes(postData)

                HttpWebRequest.Method = "POST"
                HttpWebRequest.ContentType = "application/x-www-form-urlencoded"
                ' The body is written before the Try, so a failure while connecting or writing
                ' raises to the caller. Only the response stage falls back to the placeholder.
                HttpWebRequest.GetRequestStream.Write(byteArray, 0, byteArray.Length)

                Try
                    Return Leer(HttpWebRequest)
                Catch ex As Exception
                    Return "[Sin respuesta]"
                End Try
            End Function
            Public Shared Function Restart(Instancia As String, Token As String) As String
                Dim HttpWebRequest = DirectCast(Net.WebRequest.Create(Servicio & Instancia & "/restart"), Net.HttpWebRequest)
                Dim postData = "token=" & Token
                Dim byteArray() As Byte = New System.Text.UTF8Encoding().GetBytes(postData)

                HttpWebRequest.Method = "POST"
                HttpWebRequest.ContentType = "application/x-www-form-urlencoded"
                HttpWebRequest.GetRequestStream.Write(byteArray, 0, byteArray.Length)

                Try
                    Return Leer(HttpWebRequest)
                Catch ex As Exception
                    Return "[Sin respuesta]"
                End Try
            End Function
            Public Shared Function EnviarMensaje(Instancia As String, Token As String, Teléfono As String, Mensaje As String) As String
                Dim HttpWebRequest = DirectCast(Net.WebRequest.Create(Servicio & Instancia & "/message"), Net.HttpWebRequest)
                ' The phone number and the message are joined into the form body exactly as
                ' passed.
                Dim postData = "token=" & Token & "&phone=" & Teléfono & "&body=" & Mensaje
                Dim byteArray() As Byte = New System.Text.UTF8Encoding().GetBytes(postData)

                HttpWebRequest.Method = "POST"
                HttpWebRequest.ContentType = "application/x-www-form-urlencoded"
                HttpWebRequest.GetRequestStream.Write(byteArray, 0, byteArray.Length)

                Try
                    Return Leer(HttpWebRequest)
                Catch ex As Exception
                    Return "[Sin respuesta]"
                End Try
            End Function
            Public Shared Function ReenviarMensaje(Instancia As String, Token As String, TipoReenvío As Core.Enumeraciones.TipoReenvíoWhatsAppEnum) As String
                Dim TipoÓptimo As String = String.Empty
                ' Only the unsent and expired filters are mapped for resending. Any other value
                ' posts an empty filter.
                Select Case TipoReenvío
                    Case Core.Enumeraciones.TipoReenvíoWhatsAppEnum.NoEnviados : TipoÓptimo = "unsent"
                    Case Core.Enumeraciones.TipoReenvíoWhatsAppEnum.Expirados : TipoÓptimo = "expired"
                End Select
                Dim HttpWebRequest = DirectCast(Net.WebRequest.Create(Servicio & Instancia & "/resend"), Net.HttpWebRequest)
                Dim postData = "token=" & Token & "&filter=" & TipoÓptimo
                Dim byteArray() As Byte = New System.Text.UTF8Encoding().GetBytes(postData)

                HttpWebRequest.Method = "POST"
                HttpWebRequest.ContentType = "application/x-www-form-urlencoded"
                HttpWebRequest.GetRequestStream.Write(byteArray, 0, byteArray.Length)

                Try
                    Return Leer(HttpWebRequest)
                Catch ex As Exception
                    Return "[Sin respuesta]"
                End Try
            End Function
            ''' <summary>
            ''' Uses the same status-to-filter mapping as GetMensajes but posts it to the
            ''' queue-clearing endpoint.
            ''' </summary>
            Public Shared Function EliminarMensajes(Instancia As String, Token As String, Estatus As Core.Enumeraciones.EstatusWhatsAppEnum) As String
                Dim EstatusValor = String.Empty
                Select Case Estatus
                    Case Core.Enumeraciones.EstatusWhatsAppEnum.Enviados : EstatusValor = "sent"
                    Case Core.Enumeraciones.EstatusWhatsAppEnum.NoEnviados : EstatusValor = "unsent"
                    Case Core.Enumeraciones.EstatusWhatsAppEnum.EnCola : EstatusValor = "queue"
                    Case Core.Enumeraciones.EstatusWhatsAppEnum.Inválidos : EstatusValor = "invalid"
                    Case Core.Enumeraciones.EstatusWhatsAppEnum.Expirados : EstatusValor = "expired"
                End Select
                Dim HttpWebRequest = DirectCast(Net.WebRequest.Create(Servicio & Instancia & "/clearMessagesQueue"), Net.HttpWebRequest)
                Dim postData = "token=" & Token & "&filter=" & EstatusValor
                Dim byteArray() As Byte = New System.Text.UTF8Encoding().GetBytes(postData)

                HttpWebRequest.Method = "POST"
                HttpWebRequest.ContentType = "application/x-www-form-urlencoded"
                HttpWebRequest.GetRequestStream.Write(byteArray, 0, byteArray.Length)

                Try
                    Return Leer(HttpWebRequest)
                Catch ex As Exception
                    Return "[Sin respuesta]"
                End Try
            End Function
            ''' <summary>
            ''' Returns the instance statistics as the raw response text.
            ''' </summary>
            Public Shared Function GetEstadística(Instancia As String, Token As String) As String
                Dim HttpWebRequest = DirectCast(Net.WebRequest.Create(Servicio & Instancia & "/statistic?token=" & Token), Net.HttpWebRequest)
                HttpWebRequest.Method = "GET"
                HttpWebRequest.ContentType = "application/x-www-form-urlencoded"

                Try
                    Return Leer(HttpWebRequest)
                Catch ex As Exception
                    Return "[Sin respuesta]"
                End Try
            End Function
        End Class
    End Class
End Namespace
