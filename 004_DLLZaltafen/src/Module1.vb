''' <summary>
''' Runs one status query through zaltafen.getSatStatus and shows fields of the returned param in
''' message boxes, picking which ones by what came back filled.
''' </summary>
Module Module1

    Sub Main()
        Dim zaltafen As New zaltafen
        Dim username As String = "usuario.prueba@correo.example"
        Dim password As String = "<PASSWORD>"
        Dim rfc As String = "AAA010101AAA"
        Dim respuesta As param = New param
        ' The UUID argument is the command-line text if any was given, else the built-in default.
        respuesta = zaltafen.getSatStatus(username, password, rfc, "XEXX010101000", If(Command() <> "", Command(), "D0DEE800-6706-469F-A154-7F9BF02F350F"), "0")
        ' In Visual Basic a String compared with Nothing also equals "", so each test here rejects
        ' both Nothing and empty text.
        If respuesta.EstatusCancelacion <> Nothing And respuesta.EsCancelable <> Nothing Then
            MsgBox(respuesta.EsCancelable)
            MsgBox(respuesta.CodigoEstatus)
            MsgBox(respuesta.Estado)
            MsgBox(respuesta.EstatusCancelacion)
        ElseIf respuesta.EstatusCancelacion <> Nothing Then
            MsgBox(respuesta.EstatusCancelacion)
            MsgBox(respuesta.CodigoEstatus)
            MsgBox(respuesta.Estado)
        Else
            MsgBox(respuesta.CodigoEstatus)
            MsgBox(respuesta.Estado)
        End If
    End Sub

End Module
