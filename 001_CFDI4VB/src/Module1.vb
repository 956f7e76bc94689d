''' <summary>
''' Console entry point that fills one CFDx object with sample invoice data and then calls
''' CrearFacturaXML. The With block calls run in order: Comprobante, then related-document data,
''' AgregarEmisor, AgregarReceptor and one AgregarConcepto. The credential, certificate, key and
''' stylesheet values are then passed in, and the Boolean result picks one of two message boxes.
''' </summary>
Module Module1

    Sub Main()
        Dim factura As New CFDx
        Dim xFac As New CFDx

        With xFac
            ' Arguments are positional literals, so their order must follow Comprobante's
            ' parameter list. FormatDateTime with vbGeneralDate renders Now using the current
            ' culture, so the passed text differs between machines.
            .Comprobante(FormatDateTime(Now, vbGeneralDate),
                         "22500.00",
                         "MXN",
                         "0.00",
                         "I", "01",
                         "67800", "A", "649",
                         "01", "3 MESES", "22500.00",
                         "1",
                         "PUE",
                         Nothing
              )
            .AgregarCFDIRelacionado("A39DA66B-52CA-49E3-879B-5C05185B0EF7")
            .AgregarCFDIRelacionados("01")

            .AgregarEmisor("EKU9003173C9", "601", "EMISOR DE PRUEBA", Nothing)

            .AgregarReceptor("TUCA2107035N9", "G01", "RECEPTOR DE PRUEBA", "58160", "616", Nothing, Nothing)

            ' The figures agree among themselves: 1.5 × 15000.00 = 22500.00, the amount also
            ' passed twice to Comprobante. Changing one literal means changing the others by hand.
            .AgregarConcepto("10101500", 1.5, "F52", "ACERO",
                             "15000.00", "22500.00", "01", "22500.00",
                             "TONELADA", "00001", Nothing, Nothing, Nothing, Nothing, False, False)

        End With

        Dim xemail, xClav, xDir, xcer, xkey, xclaveprivada, xarchivo As String
        xemail = "usuario@correo.example"
        xClav = "<CONTRASENA>"
        xDir = "C:\Users\jalnofen\Downloads\CSD\EKU9003173C9"
        xcer = IO.Path.Combine(xDir, "certificado.cer")
        xkey = IO.Path.Combine(xDir, "llave.key")
        xclaveprivada = "<CLAVE_PRIVADA>"

        Dim RutaC As String = "C:\Users\jalnofen\Downloads\CSD\EKU9003173C9"
        Dim XSLTNom As String = "CFDI40_SI"
        Dim XSLTPath As String = "C:\Users\jalnofen\Documents\BELDALOR40\XSLT"

        Dim oEx As Exception = Nothing
        ' A True result shows the success message and leaves through Exit Sub. Any other result
        ' falls through to the error box, built from whatever xarchivo holds after the call.
        If xFac.CrearFacturaXML(xemail, xClav, xkey, xclaveprivada, xcer, xarchivo, RutaC, XSLTNom, XSLTPath, oEx) Then
            MsgBox("Generación correcta")
            Exit Sub
        End If

        MsgBox("Error: " & xarchivo)
    End Sub

End Module
