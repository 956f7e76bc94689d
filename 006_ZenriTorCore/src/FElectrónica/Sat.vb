Imports System.Net

Namespace FElectrónica.Sat

    ''' <summary>
    ''' Consulta del estatus de un CFDI en el servicio del SAT (ConsultaCFDIService, operación
    ''' Consulta, SOAP). La dirección es el ajuste SatConsultaCFDIService (sección
    ''' ZenriTor.Core.My.MySettings del .config del programa).
    ''' </summary>
    Public NotInheritable Class CFDI

        ''' <summary>Visible y Yes son el mismo valor: los llamadores usan los dos nombres.</summary>
        Public Enum LocalizadoEnum
            Desconocido
            Visible
            Yes = Visible
            NoVisible
        End Enum

        Public Enum EstatusEnum
            Desconocido
            Vigente
            Cancelado
            NoEncontrado
        End Enum

        Public Structure CFDIStatusStruct
            Public CódigoEstatus As String
            Public Localizado As LocalizadoEnum
            Public Estatus As EstatusEnum
            Public EsCancelable As String
            Public EstatusCancelación As String
        End Structure

        ''' <summary>
        ''' Pregunta al SAT por el CFDI (emisor, receptor, total y UUID). CodigoEstatus "S - ..."
        ''' lo da visible, "N - ..." no visible. Una falla de la comunicación sale como excepción.
        ''' </summary>
        Public Shared Function GetStatus(ByVal RFCEmisor As String, ByVal RFCReceptor As String, ByVal Total As Double, ByVal UUID As String) As CFDIStatusStruct
            Dim Soap As XNamespace = "http://schemas.xmlsoap.org/soap/envelope/"
            Dim Tempuri As XNamespace = "http://tempuri.org/"
            Dim Expresión As String = "?re=" & RFCEmisor & "&rr=" & RFCReceptor & "&tt=" & Total.ToString("0.000000", Globalization.CultureInfo.InvariantCulture) & "&id=" & UUID
            Dim Sobre As New XDocument(New XElement(Soap + "Envelope", New XAttribute(XNamespace.Xmlns + "soap", Soap.NamespaceName),
                                                    New XElement(Soap + "Body", New XElement(Tempuri + "Consulta", New XElement(Tempuri + "expresionImpresa", Expresión)))))
            Dim Texto As String
            Using Cliente As New WebClient
                Cliente.Encoding = Text.Encoding.UTF8
                Cliente.Headers(HttpRequestHeader.ContentType) = "text/xml; charset=utf-8"
                Cliente.Headers("SOAPAction") = """http://tempuri.org/IConsultaCFDIService/Consulta"""
                Texto = Cliente.UploadString(My.Settings.SatConsultaCFDIService, Sobre.ToString(SaveOptions.DisableFormatting))
            End Using

            Dim Respuesta As XDocument = XDocument.Parse(Texto)
            Dim Valor = Function(Nombre As String) As String
                            Dim Nodo As XElement = Respuesta.Descendants().FirstOrDefault(Function(x) x.Name.LocalName = Nombre)
                            Return If(Nodo Is Nothing, "", Nodo.Value.Trim())
                        End Function
            Dim Resultado As New CFDIStatusStruct With {.CódigoEstatus = Valor("CodigoEstatus"), .EsCancelable = Valor("EsCancelable"), .EstatusCancelación = Valor("EstatusCancelacion")}
            If Resultado.CódigoEstatus.StartsWith("S") Then
                Resultado.Localizado = LocalizadoEnum.Visible
            ElseIf Resultado.CódigoEstatus.StartsWith("N") Then
                Resultado.Localizado = LocalizadoEnum.NoVisible
            End If
            Select Case Valor("Estado").ToUpper()
                Case "VIGENTE" : Resultado.Estatus = EstatusEnum.Vigente
                Case "CANCELADO" : Resultado.Estatus = EstatusEnum.Cancelado
                Case "NO ENCONTRADO" : Resultado.Estatus = EstatusEnum.NoEncontrado
            End Select
            Return Resultado
        End Function

    End Class

End Namespace
