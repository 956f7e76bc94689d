Imports System.Net
Imports System.Text
Imports Stimulsoft.Base.Json


Namespace Módulos
Public Module JSON

    Public ConteoPHPService As String = My.Settings.ConteoPHPServicio

    ''' <summary>
    ''' Sends Parámetros as a UTF-8 body. ContentLength counts bytes, not characters: "ñ=1" is 3
    ''' characters but 4 bytes. Returns Nothing when the reply equals the no-records marker.
    ''' </summary>
    Public Function SendPostRequest(ByVal uri As System.Uri, ByVal Parámetros As String) As Stimulsoft.Base.Json.Linq.JArray
        Dim Solicitud As WebRequest
        Dim Respuesta As WebResponse
        Solicitud = WebRequest.Create(uri)
        Solicitud.ContentType = My.Settings.ContentType01
        Solicitud.Method = My.Settings.POST
        Dim bytesParámetros As Byte() = Encoding.UTF8.GetBytes(Parámetros)
        Solicitud.ContentLength = bytesParámetros.Length


        Using rsm As IO.Stream = Solicitud.GetRequestStream()
            rsm.Write(bytesParámetros, 0, bytesParámetros.Length)
        End Using

        Dim sR As String
        Respuesta = Solicitud.GetResponse()
        Using Respuesta
            Using s As IO.Stream = Respuesta.GetResponseStream()
                Using lector As New IO.StreamReader(s)
                    sR = lector.ReadToEnd()
                End Using
            End Using
        End Using
        If Not sR = My.Settings.NoExistenRegistros Then
            Return ToJSon(sR)
        Else
            Return Nothing
        End If
    End Function


    ''' <summary>
    ''' The cast throws if the text parses to JSON other than an array.
    ''' </summary>
    Public Function ToJSon(ByVal Texto As Object) As Stimulsoft.Base.Json.Linq.JArray
        Return CType(Stimulsoft.Base.Json.JsonConvert.DeserializeObject(CStr(Texto)), Stimulsoft.Base.Json.Linq.JArray)
    End Function

    ' ---- Inventarios (007): lo que Formularios/Inventarios/Configuración/Parámetros nombra del servicio de conteo ----
    ''' <summary>Piezas de la petición al servicio de conteo (ConteoPHPService) y de su respuesta.</summary>
    Public Class PeticionPHP
        ''' <summary>Cuerpo de la petición; el formulario le agrega el UUID del usuario.</summary>
        Public Const PostData As String = "uuid="
        Public Const ResultData As String = "data"
        Public Const ResultMessage As String = "message"
        ''' <summary>Texto que precede al UUID en los datos de una verificación correcta.</summary>
        Public Const ResultContainer As String = "uuid:"
        Public Const ConnectionOK As String = "OK"
    End Class

End Module
End Namespace
