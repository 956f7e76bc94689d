Imports System.Net

Namespace Funciones

    ''' <summary>
    ''' Colonias de un código postal, del servicio postalCodeSearch (XML) cuya dirección es el
    ''' ajuste CodigosPostalesService (sección ZenriTor.Core.My.MySettings del .config del programa).
    ''' </summary>
    Public NotInheritable Class CódigosPostales

        ''' <summary>
        ''' Un renglón por colonia con las columnas del servicio (postalcode, name, countryCode, lat,
        ''' lng, adminCode1, adminName1 el estado, adminCode2, adminName2 el municipio, adminName3 la
        ''' ciudad). Un código sin colonias da una tabla vacía; el error que avisa el servicio (usuario
        ''' o código faltante) y una falla de la comunicación salen como excepción.
        ''' </summary>
        Public Shared Function GetColonias(ByVal CódigoPostal As String, ByVal Usuario As String, ByVal País As String) As DataTable
            Dim Texto As String
            Using Cliente As New WebClient
                Cliente.Encoding = Text.Encoding.UTF8
                Texto = Cliente.DownloadString(My.Settings.CodigosPostalesService & "postalCodeSearch?postalcode=" & Uri.EscapeDataString(CódigoPostal) &
                                               "&country=" & Uri.EscapeDataString(If(País, "")) & "&username=" & Uri.EscapeDataString(If(Usuario, "")) & "&maxRows=1000")
            End Using

            Dim Respuesta As New DataSet
            Respuesta.ReadXml(New IO.StringReader(Texto))
            If Respuesta.Tables.Contains("status") Then Throw New Exception(Respuesta.Tables("status").Rows(0)("message").ToString)
            If Not Respuesta.Tables.Contains("code") Then Return New DataTable("code")
            Return Respuesta.Tables("code")
        End Function

    End Class

End Namespace
