Imports System.Net.Mail

Namespace Funciones

    ''' <summary>
    ''' Web and EMail are nested classes with only Shared members, so callers reach them as
    ''' Internet.Web.GoToURL or Internet.EMail.Enviar without creating an Internet instance.
    ''' </summary>
    Public Class Internet

        Public Class Web
            ''' <summary>Abre la dirección con el programa predeterminado del sistema.</summary>
            Public Shared Sub GoToURL(URL As String)
                ' UseShellExecute = True makes the shell pick the handler from the URL scheme or
                ' file type instead of starting URL as an executable; if no handler is registered,
                ' Process.Start throws a Win32Exception, which this method does not catch.
                Process.Start(New ProcessStartInfo(URL) With {.UseShellExecute = True})
            End Sub
        End Class

        Public Class EMail

            ''' <summary>
            ''' A new instance starts with EnvíoCorrecto = False and MensajeError = Nothing, and
            ''' only the SMTP Enviar overload fills it.
            ''' </summary>
            Public Structure EnvíoResultado
                Public EnvíoCorrecto As Boolean
                Public MensajeError As String
            End Structure

            ''' <summary>Abre un correo nuevo dirigido a Dirección en el cliente de correo del sistema.</summary>
            Public Shared Sub Enviar(Dirección As String)
                ' The address is appended as given, with nothing escaped, so any query text in it
                ' (such as "?subject=...") reaches the mail client unchanged.
                Web.GoToURL("mailto:" & Dirección)
            End Sub

            ''' <summary>
            ''' Envía un correo por SMTP. Los errores no se lanzan: EnvíoCorrecto queda en False y
            ''' MensajeError lleva el motivo.
            ''' </summary>
            Public Shared Function Enviar(De As String, Para As String(), CC As String(), CCO As String(), Asunto As String,
                                          Adjuntos As String(), Cuerpo As String, Host As String, Puerto As Integer, SSL As Boolean,
                                          Usuario As String, Contraseña As String, Optional EsHTML As Boolean = True) As EnvíoResultado
                ' Only a Send that returns normally sets EnvíoCorrecto to True; every exception
                ' path leaves it False.
                Dim Resultado As New EnvíoResultado
                Try
                    ' Disposing the message also releases the attachment files opened further
                    ' down, even when Send throws.
                    Using Mensaje As New MailMessage()
                        Mensaje.From = New MailAddress(De)
                        ' If(..., New String() {}) treats a Nothing array as empty; with no
                        ' recipient in any of To, CC or Bcc, Send throws and the caller gets that
                        ' text in MensajeError.
                        For Each Dirección In If(Para, New String() {}) : Mensaje.To.Add(Dirección) : Next
                        For Each Dirección In If(CC, New String() {}) : Mensaje.CC.Add(Dirección) : Next
                        For Each Dirección In If(CCO, New String() {}) : Mensaje.Bcc.Add(Dirección) : Next
                        Mensaje.Subject = Asunto
                        Mensaje.Body = Cuerpo
                        Mensaje.IsBodyHtml = EsHTML
                        ' Each Attachment opens its file right away, so a missing path fails here,
                        ' before any connection to Host is made.
                        For Each Archivo In If(Adjuntos, New String() {}) : Mensaje.Attachments.Add(New Attachment(Archivo)) : Next
                        Using Cliente As New SmtpClient(Host, Puerto)
                            Cliente.EnableSsl = SSL
                            ' With Usuario empty or Nothing, no credentials are set and Contraseña
                            ' is ignored.
                            If Not String.IsNullOrEmpty(Usuario) Then Cliente.Credentials = New Net.NetworkCredential(Usuario, Contraseña)
                            Cliente.Send(Mensaje)
                        End Using
                    End Using
                    Resultado.EnvíoCorrecto = True
                Catch ex As Exception
                    Resultado.EnvíoCorrecto = False
                    ' Only the exception text is kept; its type and stack trace are dropped.
                    Resultado.MensajeError = ex.Message
                End Try
                Return Resultado
            End Function

            ''' <summary>True si Cuenta tiene la forma de una dirección de correo (usuario@dominio.ext).</summary>
            Public Shared Function ValidarCuenta(Cuenta As String) As Boolean
                If String.IsNullOrWhiteSpace(Cuenta) Then Return False
                Return Text.RegularExpressions.Regex.IsMatch(Cuenta.Trim, "^[^@\s]+@[^@\s]+\.[^@\s]+$")
            End Function
        End Class

    End Class

End Namespace
