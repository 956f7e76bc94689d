''' <summary>
''' Runs one cancellation request through a DLLZaltafen.zaltafen object and shows what comes back.
''' Main queues a UUID with AgregarUUID on the same instance before calling Cancel. It then shows
''' ten properties of the returned param, each in its own MsgBox, one after another.
''' </summary>
Friend Module Module1

    Sub Main()

        Dim fk As New DLLZaltafen.zaltafen
        Dim user As String = "usuario.demo@example.com"
        Dim pass As String = "YOUR_PASSWORD"
        Dim taxpayer_idv As String = "EKU9003173C9"
        Dim certificado As String = "C:\Users\demo\Downloads\CSD_EKU9003173C9\CSD_Escuela_Kemper_Urgate_EKU9003173C9_20190617_131753s.cer"
        Dim key As String = "C:\Users\demo\Downloads\CSD_EKU9003173C9\CSD_Escuela_Kemper_Urgate_EKU9003173C9_20190617_131753.key"
        ' Command() returns the whole argument tail as one string, so everything typed after the
        ' program name becomes the UUID exactly as written. With no arguments it returns an empty
        ' string and the built-in UUID is used.
        Dim uuids As String = If(Command() <> "", Command(), "9CA41289-8889-48BB-A22F-22628102ED02")
        ' This is called on fk before Cancel, so the UUID is already registered on the instance
        ' that performs the cancellation.
        fk.AgregarUUID(uuids, "02", Nothing)

        '######################################## begin Cancelar
        Dim pr_cancel As param = fk.Cancel(user, pass, taxpayer_idv, certificado, key, "YOUR_KEY_PASSWORD", False)
        ' Each MsgBox blocks until it is dismissed, so the fields appear strictly in this order.
        MsgBox(pr_cancel.UUID)
        MsgBox(pr_cancel.EstatusUUID)
        MsgBox(pr_cancel.Acuse)
        MsgBox(pr_cancel.EstatusCancelacion)
        MsgBox(pr_cancel.MensajeIncidencia)
        MsgBox(pr_cancel.errorV)
        MsgBox(pr_cancel.CodEstatus)
        MsgBox(pr_cancel.CodigoError)

        '-------------------
        MsgBox(pr_cancel.CodigoEstatus)

        MsgBox(pr_cancel.incidence)

    End Sub

End Module
