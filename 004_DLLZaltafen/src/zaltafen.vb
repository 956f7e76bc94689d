Imports DLLZaltafen.timbrado
Imports DLLZaltafen.cancelacion
Imports DLLZaltafen.registrar
Imports DLLZaltafen.utilities
Imports System.Net
Imports System.Security.Cryptography
Imports Org.BouncyCastle.OpenSsl
Imports Org.BouncyCastle.X509
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports Org.BouncyCastle.Crypto
Imports Org.BouncyCastle.Security

''' <summary>
''' Wraps the stamping, cancellation, registration and utilities SOAP services behind one class. The
''' work of each public function runs inside Try blocks, and failures come back as text in the
''' incidence field of the returned param instead of as exceptions. The UUID list built by
''' AgregarUUID lives in the instance and is a plain List(Of T), so an instance should not serve
''' separate cancellations at the same time.
''' </summary>
Public Class zaltafen
    ''' <summary>
    ''' Funcion que se encarga del timbrado del comprobante fiscal digital
    ''' </summary>
    ''' <param name="cfdi">Cadena que representa el comprobante a timbrar</param>
    ''' <param name="username">Nombre de usuario que se borrara del SOAP generado</param>
    ''' <param name="password">Contraseña que se borrara del SOAP generado</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Stamp(ByVal cfdi As String, ByVal username As String, ByVal password As String) As param
        'Objeto de la clase param
        Dim record As New param
        ' Sends the CFDI file at path cfdi to the stamp operation. The credentials go to the
        ' service unchanged and are removed only from the logged request copy. Apart from the two
        ' fixed messages below, an empty incidence with UUID and xml set means a stamp came back.
        Try
            'Se valida que el archivo exista
            If (File.Exists(cfdi)) Then
                ' The credentials can also turn up inside the base64 text of the CFDI itself when
                ' logged. Replace below cuts them there too, which changes the logged document.
                Try
                    'Creamos una instancia de la clase Stamp
                    Dim s As timbrado.stamp = New timbrado.stamp
                    ' La variable doc de tipo XmlDocument lee el archivo del Comprobante
                    Dim doc As New Xml.XmlDocument()
                    ' Load throws on an empty file or on text that is not well-formed XML, and
                    ' that lands in the structure message below. No CFDI schema check is made
                    ' here, so any well-formed XML is sent to the service.
                    doc.Load(cfdi)
                    ' OuterXml renders the loaded document again, so the bytes sent are
                    ' XmlDocument's rendering and not the file's original bytes. With
                    ' PreserveWhitespace left at False, whitespace-only nodes are dropped from the
                    ' text sent.
                    s.xml = stringToBase64ByteArray(doc.OuterXml)
                    'Asignamos el usuario con el que nos daremos de alta 
                    s.username = username
                    'Asignamos el password de nuestro usuario 
                    s.password = password
                    'Creamos una instancia de la clase stampResponse
                    Dim sr As timbrado.stampResponse = New timbrado.stampResponse()
                    'Creamos una instancia de la clase StampSOAP
                    Dim ws As timbrado.StampSOAP = New timbrado.StampSOAP()
                    ' Expect100Continue makes the client send the headers first and the body only
                    ' after the server answers 100 Continue. Like the next setting, it is
                    ' process-wide ServicePointManager state and affects every later HTTP
                    ' connection in the process, not only this client.
                    System.Net.ServicePointManager.Expect100Continue = True
                    ' Assigning SecurityProtocol replaces the whole set, so only TLS 1.2 is
                    ' offered from here on. .NET Framework 4.5 does not enable TLS 1.2 by default,
                    ' so this must run before the call opens its connection. Every other function
                    ' in this class sets the same two values before its call.
                    System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                    'Asingamos el valor de la respuesta del SOAP
                    sr = ws.stamp(s)
                    Try
                        ' usuario is Environment.UserName, read once when the class is first used
                        ' and shared by every instance. All log, PEM and default report paths are
                        ' built from it. For a Windows account "facturas" the logs land in
                        ' C:\Users\facturas\Documents\, and if that folder does not exist the
                        ' StreamWriter throws. Every call overwrites SOAP_Request.xml and
                        ' SOAP_Response.xml, so only the latest exchange is kept, and calls made
                        ' at the same time share the same two files.
                        Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                        'Crear un objeto serializer 
                        Dim file1 As System.IO.StreamWriter = New System.IO.StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                        Dim x1 As New Xml.Serialization.XmlSerializer(s.GetType)
                        'Serializar 
                        x1.Serialize(file1, s)
                        ' The writer must be closed before XDocument.Load below reopens the same
                        ' file. An open writer still holds write access, so the load would fail on
                        ' the sharing lock, and unflushed text would be missing.
                        file1.Close()

                        ' The response copy is written as serialized and is never passed through
                        ' the credential removal.
                        Dim file2 As System.IO.StreamWriter = New System.IO.StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                        Dim x2 As New Xml.Serialization.XmlSerializer(sr.GetType)
                        'Serializar 
                        x2.Serialize(file2, sr)
                        file2.Close()

                        record.incidence = ""
                        ' XDocument.ToString drops the XML declaration and re-indents the
                        ' elements, so the rewritten request file differs in layout from the
                        ' serializer output, while the response file keeps its declaration.
                        Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                        ' Strings.Replace removes every occurrence of the username text and then
                        ' of the password text, anywhere in the file and case-sensitively. That
                        ' includes matches inside other values and inside tag names. With a
                        ' username of "xml", every "<xml>" tag becomes "<>" and the rewritten file
                        ' is no longer well-formed XML. Only the request copy goes through this
                        ' step.
                        Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                        File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                        ' Reading Incidencias(0) throws when the service returns no incidences,
                        ' whether the array is Nothing or empty. The catch below then copies the
                        ' stamp result, so that exception is the normal path for an answer without
                        ' incidences. Moving the stamp fields out of the catch would change what a
                        ' caller receives.
                        record.IdIncidencia = sr.stampResult.Incidencias(0).IdIncidencia
                        record.CodigoError = sr.stampResult.Incidencias(0).CodigoError
                        record.WorkProcessId = sr.stampResult.Incidencias(0).WorkProcessId
                        record.MensajeIncidencia = sr.stampResult.Incidencias(0).MensajeIncidencia
                        record.RfcEmisor = sr.stampResult.Incidencias(0).RfcEmisor
                        record.FechaRegistro = sr.stampResult.Incidencias(0).FechaRegistro
                        ' Only error code "307" copies the stamp data alongside the incidence
                        ' fields. With any other code the record carries the incidence fields
                        ' only, and xml, UUID and the SAT seal stay unset.
                        If sr.stampResult.Incidencias(0).CodigoError = "307" Then
                            record.xml = sr.stampResult.xml
                            record.UUID = sr.stampResult.UUID
                            record.Fecha = sr.stampResult.Fecha
                            record.CodEstatus = sr.stampResult.CodEstatus
                            record.SatSeal = sr.stampResult.SatSeal
                            record.NoCertificadoSAT = sr.stampResult.NoCertificadoSAT
                        End If
                    Catch ex2 As Exception
                        ' Reached on any exception from the log writing or from the incidence
                        ' reads above, including the no-incidence case. The stamp fields are
                        ' copied whether or not the service filled them, and incidence is cleared.
                        ' A caller therefore has to look at UUID or xml, not incidence, to know
                        ' whether a stamp came back.
                        record.xml = sr.stampResult.xml
                        record.UUID = sr.stampResult.UUID
                        record.Fecha = sr.stampResult.Fecha
                        record.CodEstatus = sr.stampResult.CodEstatus
                        record.SatSeal = sr.stampResult.SatSeal
                        record.NoCertificadoSAT = sr.stampResult.NoCertificadoSAT
                        record.incidence = ""
                        ' The incidence fields of the answer are still copied when present.
                        Try
                            record.IdIncidencia = sr.stampResult.Incidencias(0).IdIncidencia
                            record.CodigoError = sr.stampResult.Incidencias(0).CodigoError
                            record.WorkProcessId = sr.stampResult.Incidencias(0).WorkProcessId
                            record.MensajeIncidencia = sr.stampResult.Incidencias(0).MensajeIncidencia
                            record.RfcEmisor = sr.stampResult.Incidencias(0).RfcEmisor
                            record.FechaRegistro = sr.stampResult.Incidencias(0).FechaRegistro
                        Catch ex3 As Exception
                        End Try
                    End Try
                Catch ex As Xml.XmlException
                    ' An empty or malformed file is reported with this structure message.
                    record.incidence = "El xml no cuenta con la estructura de un CFDI o se encuentra vacío"
                Catch ex As Exception
                    ' Network and service faults are reported with their own message.
                    record.incidence = ex.Message
                End Try
            Else
                ' File.Exists returns False for a Nothing or empty path, for a directory and for a
                ' file the process may not read, and all of these get this message.
                record.incidence = "Verifique la ruta ingresada del xml, documento no existente"
            End If
        Catch ex As Exception
            record.incidence = ex.ToString
        End Try
        Return record
    End Function
    ''' <summary>
    ''' Funcion que se encarga del timbrado del comprobante fiscal digital
    ''' </summary>
    ''' <param name="cfdi">Cadena que representa el comprobante a timbrar</param>
    ''' <param name="username">Nombre de usuario que se borrara del SOAP generado</param>
    ''' <param name="password">Contraseña que se borrara del SOAP generado</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Sign_stamp(ByVal cfdi As String, ByVal username As String, ByVal password As String) As param
        'Objeto de la clase param
        Dim record As New param
        ' Same flow as Stamp, using the sign_stamp operation. The no-incidence exception path and
        ' the "307" rule work exactly as there.
        Try
            'Se valida que el archivo exista
            If (File.Exists(cfdi)) Then
                Try
                    'Creamos una instancia de la clase Sign_stamp
                    Dim s As timbrado.sign_stamp = New timbrado.sign_stamp
                    ' La variable doc de tipo XmlDocument lee el archivo del Comprobante
                    Dim doc As New Xml.XmlDocument()
                    doc.Load(cfdi)
                    s.xml = stringToBase64ByteArray(doc.OuterXml)
                    'Asignamos el usuario con el que nos daremos de alta 
                    s.username = username
                    'Asignamos el password de nuestro usuario 
                    s.password = password
                    'Creamos una instancia de la clase stampResponse
                    Dim sr As timbrado.sign_stampResponse = New timbrado.sign_stampResponse()
                    'Creamos una instancia de la clase StampSOAP
                    Dim ws As timbrado.StampSOAP = New timbrado.StampSOAP()
                    System.Net.ServicePointManager.Expect100Continue = True
                    System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                    'Asignamos el valor de la respuesta del SOAP
                    sr = ws.sign_stamp(s)
                    Try
                        Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                        'Crear un objeto serializer 
                        Dim file1 As System.IO.StreamWriter = New System.IO.StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                        Dim x1 As New Xml.Serialization.XmlSerializer(s.GetType)
                        'Serializar 
                        x1.Serialize(file1, s)
                        file1.Close()

                        Dim file2 As System.IO.StreamWriter = New System.IO.StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                        Dim x2 As New Xml.Serialization.XmlSerializer(sr.GetType)
                        'Serializar 
                        x2.Serialize(file2, sr)
                        file2.Close()

                        record.incidence = ""
                        Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                        Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                        File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                        record.IdIncidencia = sr.sign_stampResult.Incidencias(0).IdIncidencia
                        record.CodigoError = sr.sign_stampResult.Incidencias(0).CodigoError
                        record.WorkProcessId = sr.sign_stampResult.Incidencias(0).WorkProcessId
                        record.MensajeIncidencia = sr.sign_stampResult.Incidencias(0).MensajeIncidencia
                        record.RfcEmisor = sr.sign_stampResult.Incidencias(0).RfcEmisor
                        record.FechaRegistro = sr.sign_stampResult.Incidencias(0).FechaRegistro
                        If sr.sign_stampResult.Incidencias(0).CodigoError = "307" Then
                            record.xml = sr.sign_stampResult.xml
                            record.UUID = sr.sign_stampResult.UUID
                            record.Fecha = sr.sign_stampResult.Fecha
                            record.CodEstatus = sr.sign_stampResult.CodEstatus
                            record.SatSeal = sr.sign_stampResult.SatSeal
                            record.NoCertificadoSAT = sr.sign_stampResult.NoCertificadoSAT
                        End If
                    Catch ex2 As Exception
                        ' As in Stamp, this catch also runs when Incidencias is Nothing or empty,
                        ' and it returns the stamp fields with incidence cleared and the
                        ' incidence fields of the answer when present.
                        record.xml = sr.sign_stampResult.xml
                        record.UUID = sr.sign_stampResult.UUID
                        record.Fecha = sr.sign_stampResult.Fecha
                        record.CodEstatus = sr.sign_stampResult.CodEstatus
                        record.SatSeal = sr.sign_stampResult.SatSeal
                        record.NoCertificadoSAT = sr.sign_stampResult.NoCertificadoSAT
                        record.incidence = ""
                        Try
                            record.IdIncidencia = sr.sign_stampResult.Incidencias(0).IdIncidencia
                            record.CodigoError = sr.sign_stampResult.Incidencias(0).CodigoError
                            record.WorkProcessId = sr.sign_stampResult.Incidencias(0).WorkProcessId
                            record.MensajeIncidencia = sr.sign_stampResult.Incidencias(0).MensajeIncidencia
                            record.RfcEmisor = sr.sign_stampResult.Incidencias(0).RfcEmisor
                            record.FechaRegistro = sr.sign_stampResult.Incidencias(0).FechaRegistro
                        Catch ex3 As Exception
                        End Try
                    End Try
                Catch ex As Xml.XmlException
                    record.incidence = "El xml no cuenta con la estructura de un CFDI o se encuentra vacío"
                Catch ex As Exception
                    record.incidence = ex.Message
                End Try
            Else
                record.incidence = "Verifique la ruta ingresada del xml, documento no existente"
            End If
        Catch ex As Exception
            record.incidence = ex.ToString
        End Try
        Return record
    End Function
    ''' <summary>
    ''' Funcion que se encarga del timbrado del comprobante fiscal digital
    ''' </summary>
    ''' <param name="cfdi">Cadena que representa el comprobante a timbrar</param>
    ''' <param name="username">Nombre de usuario que se borrara del SOAP generado</param>
    ''' <param name="password">Contraseña que se borrara del SOAP generado</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Quick_Stamp(ByVal cfdi As String, ByVal username As String, ByVal password As String) As param
        'Objeto de la clase param
        Dim record As New param
        ' Success is decided by CodEstatus equal to the exact text "Comprobante timbrado
        ' satisfactoriamente". Code "307" copies both the stamp data and the incidence fields, and
        ' any other answer copies only the incidence fields. Unlike Stamp, a failure while logging
        ' or mapping is reported with the exception message, and no stamp data is copied.
        Try
            'Se valida que el archivo exista
            If (File.Exists(cfdi)) Then
                Try
                    Try
                        'Creamos una instancia de la clase Quick_Stamp
                        Dim s As timbrado.quick_stamp = New timbrado.quick_stamp
                        ' La variable doc de tipo XmlDocument lee el archivo del Comprobante
                        Dim doc As New Xml.XmlDocument()
                        doc.Load(cfdi)
                        s.xml = stringToBase64ByteArray(doc.OuterXml)
                        'Asignamos el usuario con el que nos daremos de alta 
                        s.username = username
                        'Asignamos el password de nuestro usuario 
                        s.password = password
                        'Creamos una instancia de la clase stampResponse
                        Dim sr As timbrado.quick_stampResponse = New timbrado.quick_stampResponse()
                        'Creamos una instancia de la clase StampSOAP
                        Dim ws As timbrado.StampSOAP = New timbrado.StampSOAP()
                        System.Net.ServicePointManager.Expect100Continue = True
                        System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                        'Asignamos el valor de la respuesta del SOAP
                        sr = ws.quick_stamp(s)
                        Try
                            Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                            'Crear un objeto serializer 
                            Dim file1 As System.IO.StreamWriter = New System.IO.StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                            Dim x1 As New Xml.Serialization.XmlSerializer(s.GetType)
                            'Serializar 
                            x1.Serialize(file1, s)
                            file1.Close()

                            Dim file2 As System.IO.StreamWriter = New System.IO.StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                            Dim x2 As New Xml.Serialization.XmlSerializer(sr.GetType)
                            'Serializar 
                            x2.Serialize(file2, sr)
                            file2.Close()

                            Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                            Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                            File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                            ' The comparison is exact and case-sensitive, since the default Option
                            ' Compare is Binary. A status text that differs in any character falls
                            ' through to the incidence branches.
                            If sr.quick_stampResult.CodEstatus = "Comprobante timbrado satisfactoriamente" Then
                                record.xml = sr.quick_stampResult.xml
                                record.UUID = sr.quick_stampResult.UUID
                                record.Fecha = sr.quick_stampResult.Fecha
                                record.CodEstatus = sr.quick_stampResult.CodEstatus
                                record.SatSeal = sr.quick_stampResult.SatSeal
                                record.NoCertificadoSAT = sr.quick_stampResult.NoCertificadoSAT

                            ElseIf sr.quick_stampResult.Incidencias(0).CodigoError = "307" Then
                                record.xml = sr.quick_stampResult.xml
                                record.UUID = sr.quick_stampResult.UUID
                                record.Fecha = sr.quick_stampResult.Fecha
                                record.CodEstatus = sr.quick_stampResult.CodEstatus
                                record.SatSeal = sr.quick_stampResult.SatSeal
                                record.IdIncidencia = sr.quick_stampResult.Incidencias(0).IdIncidencia
                                record.CodigoError = sr.quick_stampResult.Incidencias(0).CodigoError
                                record.WorkProcessId = sr.quick_stampResult.Incidencias(0).WorkProcessId
                                record.MensajeIncidencia = sr.quick_stampResult.Incidencias(0).MensajeIncidencia
                                record.RfcEmisor = sr.quick_stampResult.Incidencias(0).RfcEmisor
                                record.FechaRegistro = sr.quick_stampResult.Incidencias(0).FechaRegistro
                                record.NoCertificadoSAT = sr.quick_stampResult.NoCertificadoSAT
                            Else
                                ' When CodEstatus is not the success text and Incidencias is
                                ' Nothing or empty, reading item 0 throws. The catch below then
                                ' puts that exception message in incidence.
                                record.IdIncidencia = sr.quick_stampResult.Incidencias(0).IdIncidencia
                                record.CodigoError = sr.quick_stampResult.Incidencias(0).CodigoError
                                record.WorkProcessId = sr.quick_stampResult.Incidencias(0).WorkProcessId
                                record.MensajeIncidencia = sr.quick_stampResult.Incidencias(0).MensajeIncidencia
                                record.RfcEmisor = sr.quick_stampResult.Incidencias(0).RfcEmisor
                                record.FechaRegistro = sr.quick_stampResult.Incidencias(0).FechaRegistro
                            End If
                            record.incidence = ""
                        Catch ex2 As Exception
                            ' Exceptions from the log files or the field mapping end here. The
                            ' stamp fields copied so far stay in the record.
                            record.incidence = ex2.Message
                        End Try
                    Catch ex As Exception
                        ' Exceptions from loading the file or from the SOAP call end here,
                        ' reported by message only. As a result, the structure message below is
                        ' not what a caller sees for those failures.
                        record.incidence = ex.Message
                    End Try
                Catch ex As Exception
                    record.incidence = "El xml no cuenta con la estructura de un CFDI o se encuentra vacío"
                End Try
            Else
                record.incidence = "Verifique la ruta ingresada del xml, documento no existente"
            End If
        Catch ex As Exception
            record.incidence = ex.ToString
        End Try
        Return record
    End Function
    ''' <summary>
    ''' Funcion que se encarga del timbrado del comprobante fiscal digital
    ''' </summary>
    ''' <param name="cfdi">Cadena que representa el comprobante a timbrar</param>
    ''' <param name="username">Nombre de usuario que se borrara del SOAP generado</param>
    ''' <param name="password">Contraseña que se borrara del SOAP generado</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Stamped(ByVal cfdi As String, ByVal username As String, ByVal password As String) As param
        'Objeto de la clase param
        Dim record As New param
        ' Same flow as Quick_Stamp against the stamped operation, but without the "307" branch.
        ' Anything other than the exact success text returns only the incidence fields.
        Try
            'Se valida que el archivo exista
            If (File.Exists(cfdi)) Then
                Try
                    Try
                        'Creamos una instancia de la clase Stamped
                        Dim s As timbrado.stamped = New timbrado.stamped
                        ' La variable doc de tipo XmlDocument lee el archivo del Comprobante
                        Dim doc As New Xml.XmlDocument()
                        doc.Load(cfdi)
                        s.xml = stringToBase64ByteArray(doc.OuterXml)
                        'Asignamos el usuario con el que nos daremos de alta 
                        s.username = username
                        'Asignamos el password de nuestro usuario 
                        s.password = password
                        'Creamos una instancia de la clase stampedResponse
                        Dim sr As timbrado.stampedResponse = New timbrado.stampedResponse()
                        'Creamos una instancia de la clase StampSOAP
                        Dim ws As timbrado.StampSOAP = New timbrado.StampSOAP()
                        System.Net.ServicePointManager.Expect100Continue = True
                        System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                        'Asignamos el valor de la respuesta del SOAP
                        sr = ws.stamped(s)
                        Try
                            Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                            'Crear un objeto serializer 
                            Dim file1 As System.IO.StreamWriter = New System.IO.StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                            Dim x1 As New Xml.Serialization.XmlSerializer(s.GetType)
                            'Serializar 
                            x1.Serialize(file1, s)
                            file1.Close()

                            Dim file2 As System.IO.StreamWriter = New System.IO.StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                            Dim x2 As New Xml.Serialization.XmlSerializer(sr.GetType)
                            'Serializar 
                            x2.Serialize(file2, sr)
                            file2.Close()

                            Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                            Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                            File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                            If sr.stampedResult.CodEstatus = "Comprobante timbrado satisfactoriamente" Then
                                record.xml = sr.stampedResult.xml
                                record.UUID = sr.stampedResult.UUID
                                record.Fecha = sr.stampedResult.Fecha
                                record.CodEstatus = sr.stampedResult.CodEstatus
                                record.SatSeal = sr.stampedResult.SatSeal
                                record.NoCertificadoSAT = sr.stampedResult.NoCertificadoSAT
                            Else
                                ' Incidencias(0) is read without a check. An answer with neither
                                ' the success text nor an incidence throws, and the catch below
                                ' reports its message.
                                record.IdIncidencia = sr.stampedResult.Incidencias(0).IdIncidencia
                                record.CodigoError = sr.stampedResult.Incidencias(0).CodigoError
                                record.WorkProcessId = sr.stampedResult.Incidencias(0).WorkProcessId
                                record.MensajeIncidencia = sr.stampedResult.Incidencias(0).MensajeIncidencia
                                record.RfcEmisor = sr.stampedResult.Incidencias(0).RfcEmisor
                                record.FechaRegistro = sr.stampedResult.Incidencias(0).FechaRegistro
                            End If
                            record.incidence = ""
                        Catch ex2 As Exception
                            record.incidence = ex2.Message
                        End Try
                    Catch ex As Exception
                        record.incidence = ex.Message
                    End Try
                Catch ex As Exception
                    record.incidence = "El xml no cuenta con la estructura de un CFDI o se encuentra vacío"
                End Try
            Else
                record.incidence = "Verifique la ruta ingresada del xml, documento no existente"
            End If
        Catch ex As Exception
            record.incidence = ex.ToString
        End Try
        Return record
    End Function

    ''' <summary>
    ''' Funcion que se encarga de consultar la tabla de pendientes
    ''' </summary>
    ''' <param name="uuid">Cadena que representa el comprobante a timbrar</param>
    ''' <param name="username">Nombre de usuario que se borrara del SOAP generado</param>
    ''' <param name="password">Contraseña que se borrara del SOAP generado</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Query_Pending(ByVal username As String, ByVal password As String, ByVal uuid As String) As param
        'Objeto de la clase param
        Dim record As New param

        ' Looks up one UUID in the pending stamping queue. The UUID has to pass the pattern check
        ' before anything is sent. The exchange is logged on every answered call, not only on
        ' errors.
        Try
            Dim existeUuid As Boolean = False
            '[a-f0-9A-F]{8}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{12}
            Dim pattern As String = "[a-f0-9A-F]{8}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{12}"
            ' Regex.Matches searches anywhere in the text, so the check passes as soon as one
            ' substring has the 8-4-4-4-12 hex shape, in either letter case.
            ' "1a2b3c4d-0000-1111-2222-333344445555" passes, and the uuid is then sent exactly as
            ' given.
            Dim matches As MatchCollection = Regex.Matches(uuid, pattern)
            For Each match As Match In matches
                existeUuid = True
            Next

            ' The string "True" is converted for the comparison, so this holds exactly when at
            ' least one match was found. Comparing a Boolean with a String this way compiles only
            ' with Option Strict Off.
            If existeUuid = "True" Then
                Try
                    'Creamos una instancia de la clase Query_Pending
                    Dim s As timbrado.query_pending = New timbrado.query_pending
                    'Asignamos el usuario con el que nos daremos de alta
                    s.username = username
                    'Asignamos el password de nuestro usuario 
                    s.password = password
                    'Asignamos el uuid del comprobante que queremos traer de la tabla pendientes
                    s.uuid = uuid
                    'Creamos una instancia de la clase query_pendingResponse
                    Dim sr As timbrado.query_pendingResponse = New timbrado.query_pendingResponse()
                    'Creamos una instancia de la clase StampSOAP
                    Dim ws As timbrado.StampSOAP = New timbrado.StampSOAP()
                    System.Net.ServicePointManager.Expect100Continue = True
                    System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                    'Asignamos el valor de la respuesta del SOAP
                    sr = ws.query_pending(s)
                    Try

                        Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                        'Crear un objeto serializer 
                        Dim file1 As System.IO.StreamWriter = New System.IO.StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                        Dim x1 As New Xml.Serialization.XmlSerializer(s.GetType)
                        'Serializar 
                        x1.Serialize(file1, s)
                        file1.Close()

                        Dim file2 As System.IO.StreamWriter = New System.IO.StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                        Dim x2 As New Xml.Serialization.XmlSerializer(sr.GetType)
                        'Serializar 
                        x2.Serialize(file2, sr)
                        file2.Close()


                        Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                        Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                        File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                        ' Status "F" copies xml, uuid and date. Status "S" copies uuid,
                        ' next_attempt, attempts and date. Any other status, empty included,
                        ' copies only the error text and leaves status itself unset in the record.
                        If sr.query_pendingResult.status = "F" Then
                            record.status = sr.query_pendingResult.status
                            record.xml = sr.query_pendingResult.xml
                            record.UUID = sr.query_pendingResult.uuid
                            record.dateV = sr.query_pendingResult.[date]
                        ElseIf sr.query_pendingResult.status = "S" Then
                            record.status = sr.query_pendingResult.status
                            record.UUID = sr.query_pendingResult.uuid
                            record.next_attempt = sr.query_pendingResult.next_attempt
                            record.attempts = sr.query_pendingResult.attempts
                            record.dateV = sr.query_pendingResult.[date]
                        Else
                            record.errorV = sr.query_pendingResult.[error]
                        End If
                        ' incidence is cleared after any mapped answer, so for the third branch a
                        ' caller has to read errorV.
                        record.incidence = ""
                    Catch excep As Exception
                        record.incidence = excep.ToString
                    End Try
                Catch ex As Exception
                    record.incidence = ex.ToString()
                End Try
            Else
                record.incidence = "Verifique el uuid " + uuid + ", no cumple con el patrón"
            End If
        Catch ex As Exception
            record.incidence = ex.ToString()
        End Try
        Return record
    End Function
    'funcion que es necesaria para convertir la cadena del archivo xml a Base64bytearray
    Private Function stringToBase64ByteArray(input As String) As Byte()
        ' The returned bytes are the plain UTF-8 encoding of input, because encoding to Base64 and
        ' decoding again is a round trip. For "Ñ" the result is the two bytes C3 91, with no
        ' byte-order mark. The Base64 text that travels on the wire is produced later by the SOAP
        ' serializer, which writes Byte() members as base64Binary.
        Dim inputEncodedAsBase64 As [String] = Convert.ToBase64String(System.Text.Encoding.UTF8.GetBytes(input))
        Dim asByteArray As Byte() = Convert.FromBase64String(inputEncodedAsBase64)
        Return asByteArray
    End Function
    '-------- FUNCIONES PARA FUNCION DE CANCELACION ---------

    Public Shared usuario As String = Environment.UserName

    Private cUUID() As DLLZaltafen.cancelacion.UUID
    ''' <summary>
    ''' UUIDss collects the UUIDs added through AgregarUUID. cUUID is its array copy, taken after
    ''' each add. Cancel, Cancel_token and Sign_Cancel all send cUUID and then clear UUIDss, so the
    ''' next AgregarUUID starts a new list for the next cancellation. Until the first AgregarUUID
    ''' call, cUUID is Nothing.
    ''' </summary>
    Private UUIDss As New List(Of cancelacion.UUID)
    ''' <summary>
    ''' Funcion que se encarga de llenar los UUIDs que se van a cancelar
    ''' </summary>
    ''' <param name="UUID">uuid</param> 
    ''' <param name="Motivo">Motivo</param> 
    ''' <param name="FolioSustitucion">folio de sustitucion</param> 
    ''' <returns>Lista de uuids</returns> 
    Public Function AgregarUUID(ByVal UUID As String, ByVal Motivo As String, Optional ByVal FolioSustitucion As String = Nothing) As List(Of cancelacion.UUID)

        ' UUID, Motivo and FolioSustitucion are stored without any check. FolioSustitucion stays
        ' Nothing when it is omitted, and adding the same UUID twice stores and sends it twice.
        UUIDss.Add(New cancelacion.UUID With {
                    .UUID1 = UUID,
                    .Motivo = Motivo,
                    .FolioSustitucion = FolioSustitucion
                    }
                   )
        ' CONVERTIMOS LA LISTA DE UUIDS EN UN ARRAY PARA PASARSELO COMO PARAMETRO A LA FUNCION
        cUUID = UUIDss.ToArray
        Return UUIDss
    End Function
    ''' <summary>
    ''' Funcion que se encarga de la cancelacion de los UUIDs contenidos dentro del archivo xml
    ''' </summary>
    ''' <param name="username">Nombre de usuario que se borrara del SOAP generado</param>
    ''' <param name="password">Contraseña que se borrara del SOAP generado</param>
    ''' <param name="taxpayer_id">RFC del contribuyente</param>
    ''' <param name="ArchivoCer">archivo cer</param>
    ''' <param name="ArchivoKey">archivo key</param>
    ''' <param name="passCSD">Contraseña de la llave privada</param>
    ''' <param name="store_pending">true o false</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Cancel(ByVal username As String, ByVal password As String, ByVal taxpayer_id As String, ByVal ArchivoCer As String, ByVal ArchivoKey As String, ByVal passCSD As String, ByVal store_pending As Boolean) As param
        'CREAMOS UNA INSTANCIA DE LA CLASE "CancelSOAP"
        Dim record As New param
        ' Converts the .cer and .key files to PEM in the Documents folder, sends both with the
        ' UUIDs collected by AgregarUUID, and maps the first folio of the answer. The certificate
        ' and key bytes sent are the PEM text, not the original DER files.
        Dim Resp As New cancelacion.cancelResponse
        Dim ws As New cancelacion.CancelSOAP
        ' The checks run in order: cer extension, cer existence, key extension, key existence. The
        ' first one that fails decides the message. Path.GetExtension keeps the case and Equals is
        ' ordinal, so "EMISOR.CER" fails the extension test.
        Try
            'Se verifica la extension del archivo a procesar
            If Path.GetExtension(ArchivoCer).Equals(".cer") Then
                'Se verifica la existencia del archivo
                If File.Exists(ArchivoCer) Then
                    'Se verifica la extension del archivo a procesar
                    If Path.GetExtension(ArchivoKey).Equals(".key") Then
                        'Se verifica la existencia del archivo
                        If File.Exists(ArchivoKey) Then
                            'Obtenemos el nombre del archivo cer
                            Dim nameCer As String = Path.GetFileName(ArchivoCer)
                            'Obtenemos el nombre del archivo key
                            Dim nameKey = Path.GetFileName(ArchivoKey)
                            Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"

                            ' pathCer and pathKey keep the original file names, so files with the
                            ' same name from different folders map to the same PEM file in
                            ' Documents.
                            Dim pathCer As String = rutaDocumentos & nameCer
                            Dim pathKey As String = rutaDocumentos & nameKey
                            'Generamos nuevo archibo cer.pem
                            Try
                                ' CertPEM writes the certificate as PEM to pathCer & ".pem". For
                                ' ArchivoCer "D:\csd\emisor.cer" that is
                                ' <Documents>\emisor.cer.pem, the name read back below, and an
                                ' existing file with that name is overwritten. CertPEM keeps the
                                ' certificate in a variable declared As Object, so its member
                                ' calls are late-bound and compile only with Option Strict Off.
                                CertPEM(ArchivoCer, pathCer)
                            Catch ex As Exception
                                ' A failure here only sets incidence and the steps below still
                                ' run. When no .pem with that name exists, the read below throws
                                ' into the outer catch, and its message replaces this one.
                                record.incidence = "Error, verifique el archivo cer"
                            End Try

                            'Generamos nuevo archivo key.pem
                            Try
                                ' The private key is decrypted with passCSD and written back
                                ' encrypted under password, the account password. The key the
                                ' service receives is that PEM, so it can be opened only with the
                                ' account password.
                                KeyPEM(ArchivoKey, pathKey, passCSD, password)
                            Catch ex As Exception
                                ' Unlike the certificate, the flow stops here, so no key PEM
                                ' left from an earlier run is read or sent.
                                record.incidence = "Error, verifique el archivo key y la contraseña de la misma"
                                Return record
                            End Try
                            ' The read paths add a second separator after rutaDocumentos. Windows
                            ' treats the doubled backslash as one, so these open the files CertPEM
                            ' and KeyPEM wrote. ReadToEnd returns the whole text, PEM header and
                            ' footer lines included.
                            Dim certificados64 As String
                            Dim key64 As String
                            'Sacamos los datos del archivo CER 
                            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(rutaDocumentos & "\" + nameCer + ".pem")
                                'Lee todo el archivo desde donde se encuentre posicionado
                                certificados64 = MyReader.ReadToEnd
                            End Using

                            'Sacamos los datos del archivo Key 
                            Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(rutaDocumentos & "\" + nameKey + ".pem")
                                'Lee todo el archivo desde donde se encuentre posicionado
                                key64 = MyReader.ReadToEnd()
                            End Using

                            'CREAMOS UNA INSTANCIA DE LA CLASE Cancel
                            Dim ObjCancel As New cancelacion.cancel
                            ' ToArray copies the shared array. If AgregarUUID was never called on
                            ' this instance, cUUID is Nothing, this throws ArgumentNullException,
                            ' and the outer catch reports its message.
                            ObjCancel.UUIDS = cUUID.ToArray
                            UUIDss.Clear()
                            ObjCancel.cer = stringToBase64ByteArray(certificados64)
                            ObjCancel.key = stringToBase64ByteArray(key64)

                            ObjCancel.username = username
                            ObjCancel.password = password
                            ObjCancel.taxpayer_id = taxpayer_id
                            ObjCancel.store_pending = store_pending
                            ' XmlSerializer writes a value-type member only when its matching
                            ' Specified flag is True. Without this line store_pending would be
                            ' left out of the request whether it was True or False.
                            ObjCancel.store_pendingSpecified = True
                            ' ESTABLECEMOS LA SEGURIDAD DEL SERVIDOR Y SE ASIGNA LA RESPUESTA DEL SOAP
                            ServicePointManager.Expect100Continue = True
                            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                            Resp = ws.cancel(ObjCancel)

                            ' A non-empty CodEstatus is taken as a failure and copied to both
                            ' incidence and MensajeIncidencia. Otherwise only Folios(0) is read,
                            ' so when several UUIDs were sent, the status of the others is not
                            ' returned. An empty Folios array throws into the outer catch.
                            If Resp.cancelResult.CodEstatus <> "" Then
                                record.incidence = Resp.cancelResult.CodEstatus
                                record.MensajeIncidencia = Resp.cancelResult.CodEstatus
                            Else
                                record.EstatusUUID = Resp.cancelResult.Folios(0).EstatusUUID
                                record.UUID = Resp.cancelResult.Folios(0).UUID
                                record.Fecha = Resp.cancelResult.Fecha
                                record.EstatusCancelacion = Resp.cancelResult.Folios(0).EstatusCancelacion
                                record.RfcEmisor = Resp.cancelResult.RfcEmisor
                            End If
                            Try
                                ' VB string comparison treats Nothing as "", so a missing Acuse
                                ' takes the Else branch and the exchange is logged instead of
                                ' throwing.
                                If Resp.cancelResult.Acuse <> "" Then
                                    record.Acuse = Resp.cancelResult.Acuse
                                    ' Clearing incidence here also drops a CodEstatus error set
                                    ' above. MensajeIncidencia still holds it, so callers should
                                    ' check that field.
                                    record.incidence = ""
                                Else
                                    'TOMAMOS LAS RUTAS DONDE SE ENCUENTRAN LOS SOAP'S
                                    rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                                    'Crear un objeto serializer 
                                    Dim file1 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                                    Dim x1 As New Xml.Serialization.XmlSerializer(ObjCancel.GetType)
                                    'Serializar 
                                    x1.Serialize(file1, ObjCancel)
                                    file1.Close()

                                    Dim file2 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                                    Dim x2 As New Xml.Serialization.XmlSerializer(Resp.GetType)
                                    'Serializar 
                                    x2.Serialize(file2, Resp)
                                    file2.Close()

                                    ' A CodEstatus error set above stays in incidence.
                                    record.incidence = If(Resp.cancelResult.CodEstatus, "")
                                    Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                                    Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                                    File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                                End If
                            Catch ex As Exception
                                record.CodEstatus = Resp.cancelResult.CodEstatus
                                'TOMAMOS LAS RUTAS DONDE SE ENCUENTRAN LOS SOAP'S
                                rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                                'Crear un objeto serializer 
                                Dim file1 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                                Dim x1 As New Xml.Serialization.XmlSerializer(ObjCancel.GetType)
                                'Serializar 
                                x1.Serialize(file1, ObjCancel)
                                file1.Close()

                                Dim file2 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                                Dim x2 As New Xml.Serialization.XmlSerializer(Resp.GetType)
                                'Serializar 
                                x2.Serialize(file2, Resp)
                                file2.Close()

                                record.incidence = ""
                                Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                                Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                                File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                            End Try

                        Else
                            record.incidence = "Verifique la ruta ingresada del key, no existe dicho archivo"
                        End If
                    Else
                        record.incidence = "Verifique el archivo key, no es una llave"
                    End If
                Else
                    record.incidence = "Verifique la ruta ingresada del cer, no existe dicho archivo"
                End If
            Else
                record.incidence = "Verifique el archivo cer, no es un certificado"
            End If
        Catch ex As Exception
            record.incidence = ex.Message
        End Try
        Return record
    End Function
    ''' <summary>
    ''' Funcion que se encarga de la cancelacion de los UUIDs contenidos dentro del archivo xml
    ''' </summary>
    ''' <param name="username">Nombre de usuario que se borrara del SOAP generado</param>
    ''' <param name="password">Contraseña que se borrara del SOAP generado</param>
    ''' <param name="taxpayer_id">RFC del contribuyente</param>
    ''' <param name="serial">Certificado del Contribuyene</param>
    ''' <param name="store_pending">true o false</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Sign_Cancel(ByVal username As String, ByVal password As String, ByVal taxpayer_id As String, ByVal serial As String, Optional ByVal store_pending As String = "") As param
        'CREAMOS UNA INSTANCIA DE LA CLASE "CancelSOAP"
        Dim record As New param
        ' Cancels by certificate serial, so no cer or key files are read or converted. The UUID
        ' list comes from AgregarUUID exactly as in Cancel, and cUUID still being Nothing throws
        ' into the catch at the end.
        Dim Resp As New cancelacion.sign_cancelResponse
        Dim ws As New cancelacion.CancelSOAP

        Try
            Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
            'CREAMOS UNA INSTANCIA DE LA CLASE Cancel
            Dim ObjCancel As New cancelacion.sign_cancel
            ObjCancel.UUIDS = cUUID.ToArray
            UUIDss.Clear()
            ObjCancel.username = username
            ObjCancel.password = password
            ObjCancel.taxpayer_id = taxpayer_id
            ObjCancel.serial = serial
            ' store_pending arrives as text and is assigned only when non-empty. When omitted, the
            ' member keeps the value the new request object starts with, and no Specified flag is
            ' set here.
            If store_pending <> "" Then
                ObjCancel.store_pending = store_pending
            End If
            ' ESTABLECEMOS LA SEGURIDAD DEL SERVIDOR Y SE ASIGNA LA RESPUESTA DEL SOAP
            ServicePointManager.Expect100Continue = True
            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            Resp = ws.sign_cancel(ObjCancel)
            ' A non-empty CodEstatus goes to incidence and MensajeIncidencia. Otherwise only
            ' Folios(0) is mapped, so the other folios of a multi-UUID cancellation are not
            ' returned.
            If Resp.sign_cancelResult.CodEstatus <> "" Then
                record.incidence = Resp.sign_cancelResult.CodEstatus
                record.MensajeIncidencia = Resp.sign_cancelResult.CodEstatus
            Else
                record.EstatusUUID = Resp.sign_cancelResult.Folios(0).EstatusUUID
                record.UUID = Resp.sign_cancelResult.Folios(0).UUID
                record.EstatusCancelacion = Resp.sign_cancelResult.Folios(0).EstatusCancelacion
                ' Here Acuse is also copied on the success branch. The check below copies it again
                ' and, when Acuse is non-empty, clears incidence.
                record.Acuse = Resp.sign_cancelResult.Acuse
                record.Fecha = Resp.sign_cancelResult.Fecha
                record.RfcEmisor = Resp.sign_cancelResult.RfcEmisor
            End If
            Try
                If Resp.sign_cancelResult.Acuse <> "" Then
                    record.Acuse = Resp.sign_cancelResult.Acuse
                    record.incidence = ""
                Else
                    'TOMAMOS LAS RUTAS DONDE SE ENCUENTRAN LOS SOAP'S
                    rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                    'Crear un objeto serializer 
                    Dim file1 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                    Dim x1 As New Xml.Serialization.XmlSerializer(ObjCancel.GetType)
                    'Serializar 
                    x1.Serialize(file1, ObjCancel)
                    file1.Close()

                    Dim file2 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                    Dim x2 As New Xml.Serialization.XmlSerializer(Resp.GetType)
                    'Serializar 
                    x2.Serialize(file2, Resp)
                    file2.Close()

                    record.incidence = If(Resp.sign_cancelResult.CodEstatus, "")
                    Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                    Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                    File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                End If
            Catch ex As Exception
                record.CodEstatus = Resp.sign_cancelResult.CodEstatus
                'TOMAMOS LAS RUTAS DONDE SE ENCUENTRAN LOS SOAP'S
                rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                'Crear un objeto serializer 
                Dim file1 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                Dim x1 As New Xml.Serialization.XmlSerializer(ObjCancel.GetType)
                'Serializar 
                x1.Serialize(file1, ObjCancel)
                file1.Close()

                Dim file2 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                Dim x2 As New Xml.Serialization.XmlSerializer(Resp.GetType)
                'Serializar 
                x2.Serialize(file2, Resp)
                file2.Close()

                record.incidence = ""
                Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
            End Try
        Catch ex As Exception
            record.incidence = ex.Message
        End Try
        Return record
    End Function
    ''' <summary>
    ''' Funcion que se encarga de la cancelacion de los UUIDs contenidos dentro del archivo xml
    ''' </summary>
    ''' <param name="username">Nombre de usuario que se borrara del SOAP generado</param>
    ''' <param name="password">Contraseña que se borrara del SOAP generado</param>
    ''' <param name="taxpayer_id">RFC del contribuyente</param>
    ''' <param name="ArchivoCer">archivo cer</param>
    ''' <param name="ArchivoKey">archivo key</param>
    ''' <param name="passCSD">Contraseña de la llave privada</param>
    ''' <param name="passphrase">Contraseña del archivo .key.pem</param>
    ''' <param name="store_pending">true o false</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Cancel_token(ByVal username As String, ByVal password As String, ByVal taxpayer_id As String, ByVal ArchivoCer As String, ByVal ArchivoKey As String, ByVal passCSD As String, ByVal passphrase As String, ByVal store_pending As Boolean) As param
        ' Same flow as Cancel: the same file checks, PEM names and first-folio mapping. The one
        ' difference is that the key PEM is encrypted under passphrase instead of the account
        ' password.
        Dim record As New param
        Try

            'CREAMOS UNA INSTANCIA DE LA CLASE "CancelSOAP"
            Dim ws As New cancelacion.CancelSOAP
            Dim Resp As New cancelacion.cancelResponse

            Dim pattern As String = "[A-Z&Ñ]{3,4}[0-9]{2}(0[1-9]|1[012])(0[1-9]|[12][0-9]|3[01])[A-Z0-9]{2}[0-9A]"
            Dim matches As MatchCollection = Regex.Matches(taxpayer_id, pattern)
            Try
                'Se verifica la extension del archivo a procesar
                If Path.GetExtension(ArchivoCer).Equals(".cer") Then
                    'Se verifica la existencia del archivo
                    If File.Exists(ArchivoCer) Then
                        'Se verifica la extension del archivo a procesar
                        If Path.GetExtension(ArchivoKey).Equals(".key") Then
                            'Se verifica la existencia del archivo
                            If File.Exists(ArchivoKey) Then
                                'Obtenemos el nombre del archivo cer
                                Dim nameCer As String = Path.GetFileName(ArchivoCer)
                                'Obtenemos el nombre del archivo key
                                Dim nameKey = Path.GetFileName(ArchivoKey)
                                Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"

                                Dim pathCer As String = rutaDocumentos & nameCer
                                Dim pathKey As String = rutaDocumentos & nameKey
                                'Generamos nuevo archibo cer.pem
                                Try
                                    CertPEM(ArchivoCer, pathCer)
                                Catch ex As Exception
                                    record.incidence = "Error, verifique el archivo cer"
                                End Try

                                'Generamos nuevo archivo key.pem
                                Try
                                    ' passphrase, not password, protects the key PEM sent here.
                                    ' The service has to be able to open it with that value.
                                    KeyPEM(ArchivoKey, pathKey, passCSD, passphrase)
                                Catch ex As Exception
                                    record.incidence = "Error, verifique el archivo key y la contraseña de la misma"
                                    Return record
                                End Try
                                Dim certificados64 As String
                                Dim key64 As String
                                'Sacamos los datos del archivo CER 
                                Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(rutaDocumentos & "\" + nameCer + ".pem")
                                    'Lee todo el archivo desde donde se encuentre posicionado
                                    certificados64 = MyReader.ReadToEnd
                                End Using

                                'Sacamos los datos del archivo Key 
                                Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(rutaDocumentos & "\" + nameKey + ".pem")
                                    'Lee todo el archivo desde donde se encuentre posicionado
                                    key64 = MyReader.ReadToEnd()
                                End Using
                                'CREAMOS UNA INSTANCIA DE LA CLASE Cancel
                                Dim ObjCancel As New cancelacion.cancel
                                ObjCancel.UUIDS = cUUID.ToArray
                                UUIDss.Clear()
                                ObjCancel.cer = stringToBase64ByteArray(certificados64)
                                ObjCancel.key = stringToBase64ByteArray(key64)

                                ObjCancel.username = username
                                ObjCancel.password = password
                                ObjCancel.taxpayer_id = taxpayer_id
                                ObjCancel.store_pending = store_pending
                                ObjCancel.store_pendingSpecified = True

                                ' ESTABLECEMOS LA SEGURIDAD DEL SERVIDOR Y SE ASIGNA LA RESPUESTA DEL SOAP
                                ServicePointManager.Expect100Continue = True
                                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                                Resp = ws.cancel(ObjCancel)

                                If Resp.cancelResult.CodEstatus <> "" Then
                                    record.incidence = Resp.cancelResult.CodEstatus
                                    record.MensajeIncidencia = Resp.cancelResult.CodEstatus
                                Else
                                    record.EstatusUUID = Resp.cancelResult.Folios(0).EstatusUUID
                                    record.UUID = Resp.cancelResult.Folios(0).UUID
                                    record.Fecha = Resp.cancelResult.Fecha
                                    record.EstatusCancelacion = Resp.cancelResult.Folios(0).EstatusCancelacion
                                    record.RfcEmisor = Resp.cancelResult.RfcEmisor
                                End If
                                Try
                                    If Resp.cancelResult.Acuse <> "" Then
                                        record.Acuse = Resp.cancelResult.Acuse
                                        record.incidence = ""
                                    Else
                                        'TOMAMOS LAS RUTAS DONDE SE ENCUENTRAN LOS SOAP'S
                                        rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                                        'Crear un objeto serializer 
                                        Dim file1 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                                        Dim x1 As New Xml.Serialization.XmlSerializer(ObjCancel.GetType)
                                        'Serializar 
                                        x1.Serialize(file1, ObjCancel)
                                        file1.Close()

                                        Dim file2 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                                        Dim x2 As New Xml.Serialization.XmlSerializer(Resp.GetType)
                                        'Serializar 
                                        x2.Serialize(file2, Resp)
                                        file2.Close()

                                        record.incidence = If(Resp.cancelResult.CodEstatus, "")
                                        Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                                        Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                                        File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                                    End If
                                Catch ex As Exception
                                    record.CodEstatus = Resp.cancelResult.CodEstatus
                                    'TOMAMOS LAS RUTAS DONDE SE ENCUENTRAN LOS SOAP'S
                                    rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                                    'Crear un objeto serializer 
                                    Dim file1 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                                    Dim x1 As New Xml.Serialization.XmlSerializer(ObjCancel.GetType)
                                    'Serializar 
                                    x1.Serialize(file1, ObjCancel)
                                    file1.Close()

                                    Dim file2 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                                    Dim x2 As New Xml.Serialization.XmlSerializer(Resp.GetType)
                                    'Serializar 
                                    x2.Serialize(file2, Resp)
                                    file2.Close()

                                    record.incidence = ""
                                    Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                                    Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                                    File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                                End Try
                            Else
                                record.incidence = "Verifique la ruta ingresada del key, no existe dicho archivo"
                            End If
                        Else
                            record.incidence = "Verifique el archivo key, no es una llave"
                        End If
                    Else
                        record.incidence = "Verifique la ruta ingresada del cer, no existe dicho archivo"
                    End If
                Else
                    record.incidence = "Verifique el archivo cer, no es un certificado"
                End If

            Catch ex As Exception
                ' Unlike Cancel, failures here are reported with ex.ToString, so incidence
                ' includes the exception type and stack trace.
                record.incidence = ex.ToString
            End Try
        Catch ex As Exception
            record.incidence = ex.ToString
        End Try
        Return record
    End Function
    ''' <summary>
    ''' Funcion que se encarga de obtener el estado de un cfdi con respecto al SAT (Servicio de Administración Tributaria)
    ''' </summary>
    ''' <param name="username">Nombre de usuario que se borrara del SOAP generado</param>
    ''' <param name="password">Contraseña que se borrara del SOAP generado</param>
    ''' <param name="taxpayer_id">RFC del contribuyente</param>
    ''' <param name="rtaxpayer_id">RFC del receptor</param>
    ''' <param name="uuid">uuid de la factura</param>
    ''' <param name="total">total de la factura</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function getSatStatus(ByVal username As String, ByVal password As String, ByVal taxpayer_id As String, ByVal rtaxpayer_id As String, ByVal uuid As String, ByVal total As String) As param
        'CREAMOS UNA INSTANCIA DE LA PARAM
        Dim record As New param
        ' Checks, in this order, the UUID, the issuer RFC and the receiver RFC against their
        ' patterns, and stops at the first that fails. total is sent as given, with no format
        ' check.
        Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
        Dim ws As New cancelacion.CancelSOAP
        Dim Resp As New cancelacion.get_sat_statusResponse
        Dim ObjGetStatus As New cancelacion.get_sat_status
        Try
            Dim existeUuid As Boolean = False
            Dim existeTaxPayer As Boolean = False
            Dim existeRTaxPayer As Boolean = False
            '[a-f0-9A-F]{8}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{12}
            Dim pattern As String = "[a-f0-9A-F]{8}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{12}"
            '[A-Z&Ñ]{3,4}[0-9]{2}(0[1-9]|1[012])(0[1-9]|[12][0-9]|3[01])[A-Z0-9]{2}[0-9A]
            Dim pattern2 As String = "[A-Z&Ñ]{3,4}[0-9]{2}(0[1-9]|1[012])(0[1-9]|[12][0-9]|3[01])[A-Z0-9]{2}[0-9A]"
            Dim uuids As String = uuid
            Dim taxpayer_ids As String = taxpayer_id
            Dim rtaxpayer_ids As String = rtaxpayer_id
            Dim matches As MatchCollection = Regex.Matches(uuids, pattern)
            ' pattern2 takes 3 or 4 uppercase letters (with & and Ñ), a two-digit year, a month
            ' 01-12, a day 01-31, two uppercase letters or digits and a final digit or "A".
            ' "ABC010203XY9" matches as ABC, 01, 02, 03, XY, 9. Lowercase input fails, and day 31
            ' passes for every month. As with the UUID, a match anywhere in the text is enough.
            Dim matches2 As MatchCollection = Regex.Matches(taxpayer_ids, pattern2)
            Dim matches3 As MatchCollection = Regex.Matches(rtaxpayer_ids, pattern2)
            For Each match As Match In matches
                existeUuid = True
            Next
            For Each match As Match In matches2
                existeTaxPayer = True
            Next
            For Each match As Match In matches3
                existeRTaxPayer = True
            Next
            ' The three flags are compared with "True" as in Query_Pending, which depends on
            ' Option Strict Off.
            If existeUuid = "True" Then
                If existeTaxPayer = "True" Then
                    If existeRTaxPayer = "True" Then

                        Try
                            'CREAMOS UNA INSTANCIA DEL MODELO "get_sat_status"
                            ObjGetStatus.username = username
                            ObjGetStatus.password = password
                            ObjGetStatus.taxpayer_id = taxpayer_id
                            ObjGetStatus.rtaxpayer_id = rtaxpayer_id
                            ObjGetStatus.uuid = uuid
                            ObjGetStatus.total = total
                            ' ESTABLECEMOS LA SEGURIDAD DEL SERVIDOR Y SE ASIGNA LA RESPUESTA DEL SOAP
                            ServicePointManager.Expect100Continue = True
                            ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12

                            'CREAMOS UNA INSTANCIA DEL RESPONSE DEL SOAP
                            Resp = ws.get_sat_status(ObjGetStatus)
                            ' In VB both comparisons treat Nothing as empty, so this branch runs
                            ' only for a non-empty error text. It logs to
                            ' SOAP_Request_GetStatus.xml and SOAP_Response_GetStatus.xml, while
                            ' the catch below writes the shared SOAP_Request.xml and
                            ' SOAP_Response.xml.
                            If Resp.get_sat_statusResult.[error] <> "" And Resp.get_sat_statusResult.[error] <> Nothing Then
                                record.incidence = Resp.get_sat_statusResult.[error]
                                'TOMAMOS LAS RUTAS DONDE SE ENCUENTRAN LOS SOAP'S
                                rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                                'Crear un objeto serializer 
                                Dim file1 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Request_GetStatus.xml")
                                Dim x1 As New Xml.Serialization.XmlSerializer(ObjGetStatus.GetType)
                                'Serializar 
                                x1.Serialize(file1, ObjGetStatus)
                                file1.Close()

                                Dim file2 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Response_GetStatus.xml")
                                Dim x2 As New Xml.Serialization.XmlSerializer(Resp.GetType)
                                'Serializar 
                                x2.Serialize(file2, Resp)
                                file2.Close()

                                Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request_GetStatus.xml").ToString()
                                Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                                File.WriteAllText(rutaDocumentos & "SOAP_Request_GetStatus.xml", archivoS)
                            Else
                                ' sat is read without a null check. An answer with neither an
                                ' error nor sat throws, and the catch below logs the exchange and
                                ' reports the exception text.
                                record.Estado = Resp.get_sat_statusResult.sat.Estado
                                record.CodigoEstatus = Resp.get_sat_statusResult.sat.CodigoEstatus
                                record.EsCancelable = Resp.get_sat_statusResult.sat.EsCancelable
                                record.DetallesValidacionEFOS = Resp.get_sat_statusResult.sat.DetallesValidacionEFOS
                                record.ValidacionEFOS = Resp.get_sat_statusResult.sat.ValidacionEFOS
                                record.EstatusCancelacion = Resp.get_sat_statusResult.sat.EstatusCancelacion
                            End If
                        Catch ex As Exception
                            'TOMAMOS LAS RUTAS DONDE SE ENCUENTRAN LOS SOAP'S
                            rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                            'Crear un objeto serializer 
                            Dim file1 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                            Dim x1 As New Xml.Serialization.XmlSerializer(ObjGetStatus.GetType)
                            'Serializar 
                            x1.Serialize(file1, ObjGetStatus)
                            file1.Close()

                            Dim file2 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                            Dim x2 As New Xml.Serialization.XmlSerializer(Resp.GetType)
                            'Serializar 
                            x2.Serialize(file2, Resp)
                            file2.Close()

                            Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                            Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                            File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                            If Resp.get_sat_statusResult IsNot Nothing Then record.incidence = Resp.get_sat_statusResult.[error]
                            record.incidence = ex.ToString
                        End Try
                    Else
                        record.incidence = "Verifique el receptor " + rtaxpayer_id + ", no cumple con el patrón"
                    End If
                Else
                    record.incidence = "Verifique el emisor " + taxpayer_id + ", no cumple con el patrón"
                End If
            Else
                record.incidence = "Verifique el UUID " + uuid + ", no cumple con el patrón"
            End If
        Catch ex As Exception
            record.incidence = ex.ToString
        End Try
        Return record
    End Function
    'FUNCION NECESARIA PARA OBTENER EL ARCHIVO PEM DEL CER
    Private Sub CertPEM(ByVal sFileFrom As String, ByVal sFileTo As String)
        ' Borra el archivo .pem si existe previamente
        If File.Exists(sFileTo + "pem") = True Then
            ' The file removed here is sFileTo followed by "pem" directly. The certificate itself
            ' is written to sFileTo & ".pem", and opening a StreamWriter on that name truncates
            ' any earlier content.
            File.Delete(sFileTo + "pem")
        End If
        'Lee certificado binario
        Dim sr As Stream = File.OpenRead(sFileFrom)
        'Objeto para leer el archivo certificado 
        Dim pr As X509CertificateParser = New X509CertificateParser()
        'Objeto que almacena los datos del certificado
        Dim cer As Object = pr.ReadCertificate(sr)
        sr.Close()
        'Instancia para extraer la llave pública del archivo
        Dim pk = cer.GetPublicKey
        'Mecanismo para almacenar datos 
        Dim sw As TextWriter = New StreamWriter(sFileTo + ".pem")
        'Escribe el pem con los datos del certificado contenidos en el objeto cer
        Dim wr = New PemWriter(sw)
        'Escribimos el certificado en el Stream sw
        wr.WriteObject(cer)
        'Cerramos sw
        sw.Close()
    End Sub
    'FUNCION NECESARIA PARA OBTENER EL ARCHIVO PEM DEL KEY
    Private Sub KeyPEM(ByVal sFileFrom As String, ByVal sFileTo As String, ByVal passCSDoFiel As String, ByVal pass As String)
        ' Borra el archivo .pem si existe previamente
        If File.Exists(sFileTo + "key.pem") Then
            File.Delete(sFileTo + "key.pem")
        End If
        'Lee llave privada
        Dim mybyteArray = File.ReadAllBytes(sFileFrom)
        ' DecryptKey reads the bytes as an encrypted PKCS#8 private key and decrypts them with
        ' passCSDoFiel. A wrong password or a file in another format throws here, and the callers
        ' turn that into their key message.
        Dim key = PrivateKeyFactory.DecryptKey(passCSDoFiel.ToCharArray(), mybyteArray)
        'Mecanismo para almacenar datos 
        Dim sw = New StreamWriter(New MemoryStream)

        ' A new StreamWriter truncates an existing file with this name, so an earlier key PEM is
        ' replaced. For a key file "emisor.key" the output is <Documents>\emisor.key.pem.
        Dim archivoPem As TextWriter = New StreamWriter(sFileTo + ".pem")
        ' The key is written encrypted with Triple DES ("DESEDE") under pass, with a fresh random
        ' IV from SecureRandom. Two runs therefore give different PEM text for the same key, and
        ' reading it back needs pass.
        Dim escritorPem = New PemWriter(archivoPem)
        'Escribe el pem con la llave privada cifrada
        escritorPem.WriteObject(key, "DESEDE", pass, New SecureRandom)
        ' Close flushes the text. Without it the caller would read an empty or truncated PEM.
        archivoPem.Close()
    End Sub
    '-------- FUNCIONES PARA FUNCION DE UTILITIES ---------
    ''' <summary>
    ''' Funcion que se encarga de obtener el xml timbrado
    ''' </summary>
    ''' <param name="username">Nombre de usuario que se borrara del SOAP generado</param>
    ''' <param name="password">Contraseña que se borrara del SOAP generado</param>
    ''' <param name="uuid">uuid de la factura</param>
    ''' <param name="taxpayer_id">RFC del contribuyente</param>
    ''' <param name="type">Tipo de acuse</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Get_Receipt(ByVal username As String, ByVal password As String, ByVal taxpayer_id As String, ByVal uuid As String, Optional ByVal type As String = "C") As param
        'Objeto de la clase param
        Dim record As New param
        ' Validates the UUID first, then type, and sends taxpayer_id unchecked. type must be
        ' exactly "C" or "R", since the comparison is case-sensitive and "c" is rejected. The
        ' default is "C".
        Try
            Dim existeUuid As Boolean = False
            '[a-f0-9A-F]{8}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{12}
            Dim pattern As String = "[a-f0-9A-F]{8}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{12}"
            Dim matches As MatchCollection = Regex.Matches(uuid, pattern)
            For Each match As Match In matches
                existeUuid = True
            Next
            If existeUuid = "True" Then
                If type = "R" Or type = "C" Then
                    Try
                        'Creamos una instancia de la clase get_receipt
                        Dim s As cancelacion.get_receipt = New cancelacion.get_receipt
                        'Asignamos el usuario con el que nos daremos de alta
                        s.username = username
                        'Asignamos el password de nuestro usuario 
                        s.password = password
                        'Asignamos el rfc del emisor
                        s.taxpayer_id = taxpayer_id
                        'Asignamos el uuid 
                        s.uuid = uuid
                        'Asignamos el tipo de comprobante 
                        s.type = type
                        'CREAMOS UNA INSTANCIA DEL RESPONSE DEL SOAP
                        Dim sr As cancelacion.get_receiptResponse = New cancelacion.get_receiptResponse
                        'Creamos una instancia de la clase CancelSOAP
                        Dim ws As cancelacion.CancelSOAP = New cancelacion.CancelSOAP
                        System.Net.ServicePointManager.Expect100Continue = True
                        System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                        'Asignamos el valor de la respuesta del SOAP
                        sr = ws.get_receipt(s)

                        Try
                            ' Only a success equal to "true" copies the receipt, uuid, taxpayer_id
                            ' and date. Anything else copies the error and logs the exchange.
                            If sr.get_receiptResult.success = "true" Then
                                record.UUID = sr.get_receiptResult.uuid
                                record.success = sr.get_receiptResult.success
                                record.receipt = sr.get_receiptResult.receipt
                                record.taxpayer_id = sr.get_receiptResult.taxpayer_id
                                record.dateV = sr.get_receiptResult.[date]
                            Else
                                record.errorV = sr.get_receiptResult.[error]
                                'TOMAMOS LAS RUTAS DONDE SE ENCUENTRAN LOS SOAP'S
                                Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                                'Crear un objeto serializer 
                                Dim file1 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                                Dim x1 As New Xml.Serialization.XmlSerializer(s.GetType)
                                'Serializar 
                                x1.Serialize(file1, s)
                                file1.Close()

                                Dim file2 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                                Dim x2 As New Xml.Serialization.XmlSerializer(sr.GetType)
                                'Serializar 
                                x2.Serialize(file2, sr)
                                file2.Close()

                                Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                                Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                                File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                            End If
                            record.incidence = ""
                        Catch excep As Exception
                            record.incidence = excep.Message
                        End Try

                    Catch ex As Exception
                        record.incidence = ex.Message
                    End Try
                Else
                    record.incidence = "Verifique el tipo ingresado el cual es : " + type + " , solo admite  C= Cancelación y R= Recepción"
                End If
            Else
                record.incidence = "Verifique el uuid " + uuid + " no cumple con el patrón"
            End If
        Catch ex As Exception
            record.incidence = ex.ToString
        End Try
        Return record
    End Function
    ''' <summary>
    ''' Funcion que se encarga de consultar la tabla de pendientes
    ''' </summary>
    ''' <param name="uuid">Cadena que representa el comprobante a cancelar</param>
    ''' <param name="username">Nombre de usuario que se borrara del SOAP generado</param>
    ''' <param name="password">Contraseña que se borrara del SOAP generado</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Query_Pending_Cancellation(ByVal username As String, ByVal password As String, ByVal uuid As String) As param
        'CREAMOS UNA INSTANCIA DE LA PARAM
        Dim record As New param
        ' Looks up one UUID in the pending cancellation queue after the same UUID pattern check
        ' used by Query_Pending.
        Try
            Dim existeUuid As Boolean = False
            '[a-f0-9A-F]{8}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{12}
            Dim pattern As String = "[a-f0-9A-F]{8}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{12}"
            Dim matches As MatchCollection = Regex.Matches(uuid, pattern)
            For Each match As Match In matches
                existeUuid = True
            Next
            If existeUuid = "True" Then
                'CREAMOS UNA INSTANCIA DEL MODELO "query_pending_cancellation"
                Dim ObjQPC As New cancelacion.query_pending_cancellation
                ObjQPC.username = username
                ObjQPC.password = password
                ObjQPC.uuid = uuid

                'CREAMOS UNA INSTANCIA DEL RESPONSE DEL SOAP
                Dim Resp As New cancelacion.query_pending_cancellationResponse

                'CREAMOS UNA INSTANCIA DE LA CLASE "CancelSOAP"
                Dim ws As New cancelacion.CancelSOAP
                System.Net.ServicePointManager.Expect100Continue = True
                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                ' This call is outside the inner Try, so network or service faults reach the outer
                ' catch and are reported by message only.
                Resp = ws.query_pending_cancellation(ObjQPC)

                Try
                    ' Status "C" copies xml, uuid_status and date. Any other status copies status,
                    ' attempts and error and logs the exchange.
                    If Resp.query_pending_cancellationResult.status = "C" Then
                        record.status = Resp.query_pending_cancellationResult.status
                        record.xml = Resp.query_pending_cancellationResult.xml
                        record.UUID = Resp.query_pending_cancellationResult.uuid
                        record.uuid_status = Resp.query_pending_cancellationResult.uuid_status
                        record.dateV = Resp.query_pending_cancellationResult.[date]
                        record.incidence = ""
                    Else
                        record.status = Resp.query_pending_cancellationResult.status
                        record.UUID = Resp.query_pending_cancellationResult.uuid
                        record.attempts = Resp.query_pending_cancellationResult.attempts
                        record.errorV = Resp.query_pending_cancellationResult.[error]
                        'TOMAMOS LAS RUTAS DONDE SE ENCUENTRAN LOS SOAP'S
                        Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                        'Crear un objeto serializer 
                        Dim file1 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                        Dim x1 As New Xml.Serialization.XmlSerializer(ObjQPC.GetType)
                        'Serializar 
                        x1.Serialize(file1, ObjQPC)
                        file1.Close()

                        Dim file2 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                        Dim x2 As New Xml.Serialization.XmlSerializer(Resp.GetType)
                        'Serializar 
                        x2.Serialize(file2, Resp)
                        file2.Close()

                        record.incidence = ""
                        Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                        Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                        File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                    End If
                Catch ex As Exception
                    record.incidence = ex.Message
                End Try
            Else
                record.incidence = "Verifique el uuid " + uuid + " no cumple con el patrón"
            End If
        Catch ex As Exception
            record.incidence = ex.Message
        End Try
        Return record
    End Function
    '-------- FUNCIONES PARA FUNCION DE ACTIVACION ---------
    ''' <summary>
    ''' Funcion que se encarga de enviar los datos de un contribuyente
    ''' </summary>
    ''' <param name="username">Nombre de usuario que tiene como reseller</param>
    ''' <param name="password">Contraseña</param>
    ''' <param name="taxpayer_id">RFC del contribuyente</param>
    ''' <param name="type_user">p = prepago, o= ondemand</param>
    ''' <param name="ArchivoCer">Archivo con extension cer</param>
    ''' <param name="ArchivoKey">archivo con extension .key.pem</param>
    ''' <param name="passphrase">contraseña del archivo .key.pem</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Add(ByVal username As String, ByVal password As String, ByVal taxpayer_id As String, Optional ByVal type_user As String = "O", Optional ByVal ArchivoCer As String = Nothing, Optional ByVal ArchivoKey As String = Nothing, Optional ByVal passphrase As String = Nothing) As param
        'Objeto de la clase param
        Dim record As New param
        ' type_user is matched case-sensitively against "O" and "P", so "o" and "p" are rejected.
        ' The default is "O".
        Try
            If type_user = "O" Or type_user = "P" Then
                'CREAMOS UNA INSTANCIA DEL MODELO "add"
                Dim ObjAdd As New registrar.add
                ObjAdd.reseller_username = username
                ObjAdd.reseller_password = password
                ObjAdd.taxpayer_id = taxpayer_id
                ObjAdd.type_user = type_user

                Dim bCer As Byte()
                Dim bKey As Byte()
                ' VB treats Nothing and "" as equal here, so an empty path counts as not given.
                ' Both files are read before passphrase is checked, so a missing file throws even
                ' when no passphrase was passed. cer, key and passphrase are set together or not
                ' at all. With no cer the account is added without them; with a cer but no key or
                ' no passphrase nothing is sent and incidence says what is missing.
                If ArchivoCer <> Nothing Then
                    bCer = File.ReadAllBytes(ArchivoCer)
                    If ArchivoKey <> Nothing Then
                        bKey = File.ReadAllBytes(ArchivoKey)
                        If passphrase <> Nothing Then
                            ObjAdd.cer = bCer
                            ObjAdd.key = bKey
                            ObjAdd.passphrase = passphrase
                        Else
                            record.incidence = "Verificar la contraseña del archivo " + ArchivoKey
                            Return record
                        End If
                    Else
                        record.incidence = "Verificar que el archivo" + ArchivoCer + "se acorrecto"
                        Return record
                    End If
                Else
                    record.incidence = "Verificar que el archivo" + ArchivoKey + "Sea correcto"
                End If


                'CREAMOS UNA INSTANCIA DEL RESPONSE DEL SOAP
                Dim Resp As New registrar.addResponse

                'CREAMOS UNA INSTANCIA DE LA CLASE "RegistrationSOAP"
                Dim ws As New registrar.RegistrationSOAP
                ' ESTABLECEMOS LA SEGURIDAD DEL SERVIDOR Y SE ASIGNA LA RESPUESTA DEL SOAP
                ServicePointManager.Expect100Continue = True
                ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                Resp = ws.add(ObjAdd)

                record.message = Resp.addResult.message
                record.success = Resp.addResult.success
                ' incidence is cleared after every answer, including the path message set above
                ' when no cer is given, so the outcome is reported by success and message. The exchange is logged
                ' only when success is the exact text "False".
                record.incidence = ""

                'Se obtiene la respuesta de alta y se almacem=na en archivos diferentes rutaDocumentos 
                If Resp.addResult.success = "False" Then

                    'TOMAMOS LAS RUTAS DONDE SE ENCUENTRAN LOS SOAP'S
                    Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                    'Crear un objeto serializer 
                    Dim file1 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                    ' The key and its passphrase are left out of the logged copy.
                    ObjAdd.key = Nothing
                    ObjAdd.passphrase = Nothing
                    Dim x1 As New Xml.Serialization.XmlSerializer(ObjAdd.GetType)
                    'Serializar 
                    x1.Serialize(file1, ObjAdd)
                    file1.Close()

                    Dim file2 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                    Dim x2 As New Xml.Serialization.XmlSerializer(Resp.GetType)
                    'Serializar 
                    x2.Serialize(file2, Resp)
                    file2.Close()

                    record.incidence = ""
                    Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                    Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                    File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)

                End If
            Else
                record.incidence = "Verifique el tipo de usuario ingresado el cual es : " + type_user + " , solo admite  O= OnDemand y P= Prepago"
            End If
        Catch ex As Exception
            record.incidence = ex.Message
        End Try
        Return record
    End Function
    ''' <summary>
    ''' Funcion que se encarga de hacer ajustes al crédito
    ''' </summary>
    ''' <param name="username">Nombre de usuario que tiene como reseller</param>
    ''' <param name="password">Contraseña</param>
    ''' <param name="taxpayer_id">RFC del contribuyente</param>
    ''' <param name="credit">Numero de créditos</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Assign(ByVal username As String, ByVal password As String, ByVal taxpayer_id As String, ByVal credit As String) As param
        'Objeto de la clase param
        Dim record As New param
        ' The check passes when credit contains at least one digit. "" and "abc" are rejected, and
        ' credit is sent as text without conversion.
        Try
            Dim existeCredit As Boolean = False
            ' A single-character class without anchors, so Regex.Matches succeeds on any digit in
            ' the text.
            Dim pattern As String = "[0-9]"
            Dim matches As MatchCollection = Regex.Matches(credit, pattern)
            For Each match As Match In matches
                existeCredit = True
            Next
            If existeCredit = "True" Then
                'CREAMOS UNA INSTANCIA DEL MODELO "assign"
                Dim ObjAssign As New registrar.assign
                ObjAssign.username = username
                ObjAssign.password = password
                ObjAssign.taxpayer_id = taxpayer_id
                ObjAssign.credit = credit

                'CREAMOS UNA INSTANCIA DEL RESPONSE DEL SOAP
                Dim Resp As New registrar.assignResponse

                'CREAMOS UNA INSTANCIA DE LA CLASE "RegistrationSOAP"
                Dim ws As New registrar.RegistrationSOAP
                System.Net.ServicePointManager.Expect100Continue = True
                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                Resp = ws.assign(ObjAssign)

                record.success = Resp.assignResult.success
                record.message = Resp.assignResult.message

                If Resp.assignResult.success = "False" Then
                    'TOMAMOS LAS RUTAS DONDE SE ENCUENTRAN LOS SOAP'S
                    Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                    'Crear un objeto serializer 
                    Dim file1 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                    Dim x1 As New Xml.Serialization.XmlSerializer(ObjAssign.GetType)
                    'Serializar 
                    x1.Serialize(file1, ObjAssign)
                    file1.Close()

                    Dim file2 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                    Dim x2 As New Xml.Serialization.XmlSerializer(Resp.GetType)
                    'Serializar 
                    x2.Serialize(file2, Resp)
                    file2.Close()
                    record.incidence = ""

                    Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                    Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                    File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)

                Else
                    ' credit is copied only on success. A "False" answer leaves it unset and logs
                    ' the exchange instead.
                    record.credit = Resp.assignResult.credit
                    record.incidence = ""
                End If
            Else
                record.incidence = "Verifique el número de créditos ingresado el cual es : " + credit + " , solo admite  números del 0-9"
            End If
        Catch ex As Exception
            record.incidence = ex.Message
        End Try
        Return record
    End Function
    ''' <summary>
    ''' Funcion que se encarga de editar a un contribuyente , actualizando sus certificados o asignar datos
    ''' </summary>
    ''' <param name="username">Nombre de usuario que tiene como reseller</param>
    ''' <param name="password">Contraseña</param>
    ''' <param name="taxpayer_id">RFC del contribuyente</param>
    ''' <param name="status">A= activar , S= suspendido</param>
    ''' <param name="ArchivoCer">archivo cer</param>
    ''' <param name="ArchivoKey">archivo .key.pem</param>
    ''' <param name="passphrase">contraseña de archivo .key.pem</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Edit(ByVal username As String, ByVal password As String, ByVal taxpayer_id As String, ByVal status As String, Optional ByVal ArchivoCer As String = Nothing, Optional ByVal ArchivoKey As String = Nothing, Optional ByVal passphrase As String = Nothing) As param
        'CREAMOS UNA INSTANCIA DE LA CLASE param
        Dim record As New param
        Try
            ' status must be exactly "A" or "S", compared case-sensitively.
            If status = "A" Or status = "S" Then
                Dim ObjEdit As New registrar.edit
                ObjEdit.reseller_username = username
                ObjEdit.reseller_password = password
                ObjEdit.taxpayer_id = taxpayer_id
                ObjEdit.status = status
                Dim bCer As Byte()
                Dim bKey As Byte()

                ' As in Add, an empty path counts as not given, and the files are read before
                ' passphrase is checked. With no cer only the status change is sent; with a cer
                ' but no key or no passphrase nothing is sent and incidence says what is missing.
                If ArchivoCer <> Nothing Then
                    bCer = File.ReadAllBytes(ArchivoCer)
                    If ArchivoKey <> Nothing Then
                        bKey = File.ReadAllBytes(ArchivoKey)
                        If passphrase <> Nothing Then
                            ObjEdit.cer = bCer
                            ObjEdit.key = bKey
                            ObjEdit.passphrase = passphrase
                        Else
                            record.incidence = "Verificar la contraseña del archivo " + ArchivoKey
                            Return record
                        End If
                    Else
                        record.incidence = "Verificar que el archivo" + ArchivoCer + "se acorrecto"
                        Return record
                    End If
                End If
                'CREAMOS UNA INSTANCIA DEL RESPONSE DEL SOAP
                Dim Resp As New registrar.editResponse

                'CREAMOS UNA INSTANCIA DE LA CLASE "RegistrationSOAP"
                Dim ws As New registrar.RegistrationSOAP
                ' ESTABLECEMOS LA SEGURIDAD DEL SERVIDOR Y SE ASIGNA LA RESPUESTA DEL SOAP
                System.Net.ServicePointManager.Expect100Continue = True
                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                Resp = ws.edit(ObjEdit)
                record.message = Resp.editResult.message
                record.success = Resp.editResult.success
                ' incidence is cleared for every answer, so the outcome is reported by success and
                ' message. Only the exact text "False" logs the exchange.
                record.incidence = ""
                'Se obtiene la respuesta de alta y se almacem=na en archivos diferentes rutaDocumentos 
                If Resp.editResult.success = "False" Then

                    'TOMAMOS LAS RUTAS DONDE SE ENCUENTRAN LOS SOAP'S
                    Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                    'Crear un objeto serializer 
                    Dim file1 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                    ' The key and its passphrase are left out of the logged copy.
                    ObjEdit.key = Nothing
                    ObjEdit.passphrase = Nothing
                    Dim x1 As New Xml.Serialization.XmlSerializer(ObjEdit.GetType)
                    'Serializar 
                    x1.Serialize(file1, ObjEdit)
                    file1.Close()

                    Dim file2 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                    Dim x2 As New Xml.Serialization.XmlSerializer(Resp.GetType)
                    'Serializar 
                    x2.Serialize(file2, Resp)
                    file2.Close()

                    Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                    Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                    File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                End If
            Else
                record.incidence = "Verifique el estatus ingresado el cual es : " + status + " , solo admite  A = Activar y S= Suspender"
            End If
        Catch ex As Exception
            record.incidence = ex.Message
        End Try
        Return record
    End Function
    ''' <summary>
    ''' Funcion que se encarga de obtener los datos de un cliente con estatus, factura activas,creditos etc
    ''' </summary>
    ''' <param name="username">Nombre de usuario que tiene como reseller</param>
    ''' <param name="password">Contraseña</param>
    ''' <param name="taxpayer_id">RFC del contribuyente</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Gett(ByVal username As String, ByVal password As String, ByVal taxpayer_id As String) As param
        ' Reads one account through the registration service. The request uses the reseller
        ' fields, so username and password are the reseller's.
        Dim record As New param
        Try
            'INSTANCIAMOS A LA CLASE DE LA SOAP
            Dim ObjGet As New registrar.[get]
            ObjGet.reseller_username = username
            ObjGet.reseller_password = password
            ObjGet.taxpayer_id = taxpayer_id
            'CREAMOS UNA INSTANCIA DEL RESPONSE DEL SOAP
            Dim Resp As New registrar.getResponse
            'CREAMOS UNA INSTANCIA DE LA CLASE "RegistrationSOAP"
            Dim ws As New registrar.RegistrationSOAP
            System.Net.ServicePointManager.Expect100Continue = True
            System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            Resp = ws.[get](ObjGet)
            Try
                ' A non-empty message is treated as an error answer: it is copied and the exchange
                ' is logged.
                If Resp.getResult.message <> "" Then
                    record.message = Resp.getResult.message
                    record.incidence = ""
                    Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                    'Crear un objeto serializer 
                    Dim file1 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                    Dim x1 As New Xml.Serialization.XmlSerializer(ObjGet.GetType)
                    'Serializar 
                    x1.Serialize(file1, ObjGet)
                    file1.Close()

                    Dim file2 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                    Dim x2 As New Xml.Serialization.XmlSerializer(Resp.GetType)
                    'Serializar 
                    x2.Serialize(file2, Resp)
                    file2.Close()

                    Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                    Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                    File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                Else
                    ' Only users(0) is read. When users is Nothing or empty, the read throws and
                    ' the catch below reports the not-registered message, which also covers any
                    ' other failure inside this block.
                    record.status = Resp.getResult.users(0).status
                    record.counter = Resp.getResult.users(0).counter
                    record.taxpayer_id = Resp.getResult.users(0).taxpayer_id
                    record.credit = Resp.getResult.users(0).credit
                    record.incidence = ""
                End If
            Catch ex As Exception
                record.incidence = "Verifique el RFC ingresado el cual es " + taxpayer_id + ", no se encuentra registrado"
            End Try
        Catch ex As Exception
            record.incidence = ex.Message
        End Try
        Return record
    End Function
    '-------- FUNCIONES PARA FUNCION DE UTILIES ---------
    ''' <summary>
    ''' Funcion que se encarga de obtener la fecha actual del SAT
    ''' </summary>
    ''' <param name="username">Nombre de usuario </param>
    ''' <param name="password">Contraseña</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Datetime(ByVal username As String, ByVal password As String) As param
        Dim record As New param
        Try
            'CREAMOS UNA INSTANCIA DEL MODELO "datetime"
            Dim ObjDatetime As New utilities.datetime
            ObjDatetime.username = username
            ObjDatetime.password = password
            'CREAMOS UNA INSTANCIA DEL RESPONSE DEL SOAP
            Dim Resp As New utilities.datetimeResponse
            'CREAMOS UNA INSTANCIA DE LA CLASE UtilitiesSOAP
            Dim ws As New utilities.UtilitiesSOAP
            System.Net.ServicePointManager.Expect100Continue = True
            System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
            Resp = ws.datetime(ObjDatetime)
            Try
                ' An empty datetime is the error signal. In that case the error text is copied and
                ' the exchange is logged.
                If Resp.datetimeResult.datetime <> "" Then
                    record.datetime = Resp.datetimeResult.datetime
                    record.incidence = ""
                Else
                    record.errorV = Resp.datetimeResult.[error]
                    'TOMAMOS LAS RUTAS DONDE SE ENCUENTRAN LOS SOAP'S
                    Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                    'Crear un objeto serializer 
                    Dim file1 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                    Dim x1 As New Xml.Serialization.XmlSerializer(ObjDatetime.GetType)
                    'Serializar 
                    x1.Serialize(file1, ObjDatetime)
                    file1.Close()

                    Dim file2 As StreamWriter = New StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                    Dim x2 As New Xml.Serialization.XmlSerializer(Resp.GetType)
                    'Serializar 
                    x2.Serialize(file2, Resp)
                    file2.Close()
                    record.incidence = ""
                    Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                    Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                    File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                End If
            Catch ex As Exception
                record.incidence = ex.Message
            End Try
        Catch ex As Exception
            record.incidence = ex.Message
        End Try
        Return record
    End Function
    ''' <summary>
    ''' Funcion que se encarga de obtener el xml timbrado
    ''' </summary>
    ''' <param name="username">Nombre de usuario que se borrara del SOAP generado</param>
    ''' <param name="password">Contraseña que se borrara del SOAP generado</param>
    ''' <param name="uuid">uuid de la factura</param>
    ''' <param name="taxpayer_id">RFC del contribuyente</param>
    ''' <param name="invoice_type">Tipo de comprobante</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Get_xml(ByVal username As String, ByVal password As String, ByVal uuid As String, ByVal taxpayer_id As String, Optional ByVal invoice_type As String = "I") As param
        ' Validates the UUID first, then invoice_type, which must be exactly "I" or "R" with "I"
        ' as the default. taxpayer_id is sent unchecked.
        Dim record As New param
        Try
            Dim existeUuid As Boolean = False
            '[a-f0-9A-F]{8}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{12}
            Dim pattern As String = "[a-f0-9A-F]{8}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{4}-[a-f0-9A-F]{12}"
            Dim matches As MatchCollection = Regex.Matches(uuid, pattern)
            For Each match As Match In matches
                existeUuid = True
            Next
            If existeUuid = "True" Then
                If invoice_type = "I" Or invoice_type = "R" Then
                    'Creamos una instancia de la clase get_xml
                    Dim s As utilities.get_xml = New utilities.get_xml()

                    s.username = username
                    s.password = password
                    s.uuid = uuid
                    s.taxpayer_id = taxpayer_id
                    s.invoice_type = invoice_type

                    'Creamos una instancia de la clase get_xmlResponse
                    Dim sr As utilities.get_xmlResponse = New utilities.get_xmlResponse()


                    'Creamos una instancia de la clase UtilitiesSOAP
                    Dim ws As utilities.UtilitiesSOAP = New utilities.UtilitiesSOAP()
                    System.Net.ServicePointManager.Expect100Continue = True
                    System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                    sr = ws.get_xml(s)

                    Try
                        'Asignamos el valor de la respuesta del SOAP
                        If sr.get_xmlResult.xml <> "" Then
                            ' A non-empty xml is the success signal. An empty or Nothing xml
                            ' copies the error and logs the exchange.
                            record.xml = sr.get_xmlResult.xml
                            record.incidence = ""
                        Else
                            record.errorV = sr.get_xmlResult.[error]
                            'TOMAMOS LAS RUTAS DONDE SE ENCUENTRAN LOS SOAP'S
                            Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                            'Crear un objeto serializer 
                            Dim file1 As System.IO.StreamWriter = New System.IO.StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                            Dim x1 As New Xml.Serialization.XmlSerializer(s.GetType)
                            'Serializar 
                            x1.Serialize(file1, s)
                            file1.Close()

                            Dim file2 As System.IO.StreamWriter = New System.IO.StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                            Dim x2 As New Xml.Serialization.XmlSerializer(sr.GetType)
                            'Serializar 
                            x2.Serialize(file2, sr)
                            file2.Close()

                            record.incidence = ""
                            Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                            Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                            File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                        End If
                    Catch excep As Exception
                        record.incidence = excep.Message
                    End Try
                Else
                    record.incidence = "Verifique el tipo de factura ingresado el cual es : " + invoice_type + " , solo admite  I = CFDI y R= Retención"
                End If
            Else
                record.incidence = "Verifique el uuid " + uuid + ", no cumple con el patrón"
            End If
        Catch ex As Exception
            record.incidence = ex.Message
        End Try
        Return record
    End Function

    ''' <summary>
    ''' Funcion que se encarga de obtener un reporte de los creditos asginados en el rango de fechas ingresado
    ''' </summary>
    ''' <param name="username">Nombre de usuario que se borrara del SOAP generado</param>
    ''' <param name="password">Contraseña que se borrara del SOAP generado</param>
    ''' <param name="taxpayer_id">RFC del contribuyente</param>
    ''' <param name="path">ruta donde se generara el reporte</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Report_credit(ByVal username As String, ByVal password As String, ByVal taxpayer_id As String, Optional ByVal path As String = "") As param
        'Objeto de la clase param
        Dim record As New param
        ' Writes a text report of the credit assignments for one RFC. An empty path means the
        ' Documents folder, and any other path must already exist, since nothing here creates
        ' folders.
        Try
            If path = "" Then
                path = "C:\Users\" & usuario & "\Documents\"
            End If

            ' The folder is checked before any request is sent, so a wrong path costs no service
            ' call.
            If (System.IO.Directory.Exists(path)) Then
                'Creamos una instancia de la clase report_credit
                Dim s As utilities.report_credit = New utilities.report_credit
                'Asignamos el usuario con el que nos daremos de alta
                s.username = username
                'Asignamos el password de nuestro usuario 
                s.password = password
                'Asignamos el RFC del contribuyente
                s.taxpayer_id = taxpayer_id
                'Creamos una instancia de la clase report_creditResponse
                Dim sr As utilities.report_creditResponse = New utilities.report_creditResponse()
                'Creamos una instancia de la clase UtilitiesSOAP
                Dim ws As utilities.UtilitiesSOAP = New utilities.UtilitiesSOAP()
                System.Net.ServicePointManager.Expect100Continue = True
                System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                'Asignamos el valor de la respuesta del SOAP
                sr = ws.report_credit(s)

                Try
                    ' A non-empty error copies the text and logs the exchange. A Nothing error
                    ' compares equal to "" and goes on to the report.
                    If sr.report_creditResult.[error] <> "" Then
                        record.errorV = sr.report_creditResult.[error]
                        'TOMAMOS LAS RUTAS DONDE SE ENCUENTRAN LOS SOAP'S
                        Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                        'Crear un objeto serializer 
                        Dim file1 As System.IO.StreamWriter = New System.IO.StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                        Dim x1 As New Xml.Serialization.XmlSerializer(s.GetType)
                        'Serializar 
                        x1.Serialize(file1, s)
                        file1.Close()

                        Dim file2 As System.IO.StreamWriter = New System.IO.StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                        Dim x2 As New Xml.Serialization.XmlSerializer(sr.GetType)
                        'Serializar 
                        x2.Serialize(file2, sr)
                        file2.Close()
                        record.incidence = ""
                        Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                        Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                        File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                    Else
                        Try
                            ' Before writing, the RFC is looked up through the registration
                            ' service with the same credentials. When that lookup has no users(0),
                            ' the catch reports the not-registered message and no file is written.
                            Dim objGet As New registrar.[get]
                            objGet.reseller_username = username
                            objGet.reseller_password = password
                            objGet.taxpayer_id = taxpayer_id
                            Dim re As New registrar.getResponse
                            Dim ws2 As New registrar.RegistrationSOAP
                            Dim reg = ws2.[get](objGet)
                            Dim rf As String = reg.getResult.users(0).taxpayer_id
                            Try
                                ' A Nothing result makes Length throw, and the catch reports the
                                ' no-credits message, the same as an empty list.
                                Dim lengthXML = sr.report_creditResult.result.Length
                                If lengthXML > 0 Then
                                    ' Adds a trailing separator: "D:\reportes" becomes
                                    ' "D:\reportes\". path is non-empty here because
                                    ' Directory.Exists returned True.
                                    Dim position As Integer = Len(path)
                                    position = position - 1
                                    If path(position) <> "\" Then
                                        path = path + "\"
                                    End If
                                    ' HH is the 24-hour clock, so 02:05:09 gives "T02-05-09" and
                                    ' 14:05:09 gives "T14-05-09". The file name is path &
                                    ' taxpayer_id & this stamp & ".xml".
                                    Dim Fecha As String = Now.ToString("_yyyy-MM-ddTHH-mm-ss")
                                    Dim pathC As String = path + s.taxpayer_id + Fecha + ".xml"
                                    ' The file is opened in append mode. A second run in the same
                                    ' second adds to the existing file instead of replacing it.
                                    Dim writer As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(path + s.taxpayer_id + Fecha + ".xml", True)
                                    For i As Integer = 0 To lengthXML - 1
                                        ' The header is written only for the first entry: singular
                                        ' wording when the list has exactly one entry, plural
                                        ' otherwise. With three entries it reads "Se encontraron :
                                        ' 3 asignaciones de crédito".
                                        If i = 0 And (i = lengthXML - 1) Then
                                            writer.WriteLine("Reporte de créditos asignados al RFC " + s.taxpayer_id)
                                            writer.WriteLine("Se encontro : " + lengthXML.ToString + " asignación de crédito" + vbCrLf)
                                        End If
                                        If i = 0 And (i <> lengthXML - 1) Then
                                            writer.WriteLine("Reporte de créditos asignados al RFC " + s.taxpayer_id)
                                            writer.WriteLine("Se encontraron : " + lengthXML.ToString + " asignaciones de crédito" + vbCrLf)
                                        End If
                                        writer.WriteLine("Creditos : " + sr.report_creditResult.result(i).credit)
                                        writer.WriteLine("Fecha : " & sr.report_creditResult.result(i).[date] & vbCrLf)
                                    Next
                                    writer.Close()
                                    record.message = "El reporte de créditos se genero correctamente en " + pathC + " del usuario con el RFC " + s.taxpayer_id
                                Else
                                    record.incidence = "No se encontraron créditos asginados para el rfc " + taxpayer_id
                                End If
                            Catch ex As Exception
                                record.incidence = "No se encontraron créditos asginados para el rfc " + taxpayer_id
                            End Try
                        Catch ex As Exception
                            record.incidence = "Verifique el RFC ingresado el cual es " + taxpayer_id + ", no se encuentra registrado"
                        End Try
                    End If
                Catch ex As Exception
                    record.incidence = "Verifique el RFC ingresado el cual es " + taxpayer_id + ", no se encuentra registrado"
                End Try
            Else
                record.incidence = "Verifique la ruta ingresada para guardar el reporte, no existe en el equipo"
            End If
        Catch ex As Exception
            record.incidence = ex.Message
        End Try
        Return record
    End Function
    ''' <summary>
    ''' Funcion que se encarga de obtener el total de facturas generadas por un contribuyente en cierto rango de fechas
    ''' </summary>
    ''' <param name="username">Nombre de usuario que se borrara del SOAP generado</param>
    ''' <param name="password">Contraseña que se borrara del SOAP generado</param>
    ''' <param name="taxpayer_id">RFC del contribuyente</param>
    ''' <param name="date_from">yyyy-mm-dd o yyyy-mm-ddThh:mm:ss</param>
    ''' <param name="date_to">yyyy-mm-dd o yyyy-mm-ddThh:mm:ss</param>
    ''' <param name="invoice_type">Tipo de comprobante</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Report_total(ByVal username As String, ByVal password As String, ByVal taxpayer_id As String, ByVal date_from As String, ByVal date_to As String, Optional ByVal invoice_type As String = "I") As param
        'Objeto de la clase param
        Dim record As New param
        Try
            ' Each date is checked by appending "T00:00:00" and matching a full date-time pattern,
            ' but the original text is what gets sent. A date "aaaa-mm-dd" becomes
            ' "aaaa-mm-ddT00:00:00" and passes. A value that already carries a time gets a second
            ' "T00:00:00" appended, and it still passes because the match need not cover the whole
            ' string.
            Dim fechafrom As String = date_from + "T00:00:00"
            Dim existefechaInicial As Boolean = False
            ' The year must be 2010 to 2099, the month 01-12 and the day 01-31 whatever the month,
            ' so a 31 February passes. The hour must be 00-23.
            Dim pattern1 As String = "(20[1-9][0-9])-(0[1-9]|1[0-2])-(0[1-9]|[12][0-9]|3[01])T(([01][0-9]|2[0-3]):[0-5][0-9]:[0-5][0-9])"
            Dim matches1 As MatchCollection = Regex.Matches(fechafrom, pattern1)
            For Each match As Match In matches1
                existefechaInicial = True
            Next
            If existefechaInicial = "True" Then
                ' The end date gets the same treatment as the start date. The order of the two
                ' dates is not checked.
                Dim fechato As String = date_to + "T00:00:00"
                Dim existefechaFinal As Boolean = False
                Dim pattern2 As String = "(20[1-9][0-9])-(0[1-9]|1[0-2])-(0[1-9]|[12][0-9]|3[01])T(([01][0-9]|2[0-3]):[0-5][0-9]:[0-5][0-9])"
                Dim matches2 As MatchCollection = Regex.Matches(fechato, pattern2)
                For Each match As Match In matches2
                    existefechaFinal = True
                Next
                If existefechaFinal = "True" Then
                    If invoice_type = "I" Or invoice_type = "R" Then
                        'Creamos una instancia de la clase report_total
                        Dim s As utilities.report_total = New utilities.report_total
                        s.username = username
                        s.password = password
                        s.taxpayer_id = taxpayer_id
                        s.date_from = date_from
                        s.date_to = date_to
                        s.invoice_type = invoice_type
                        'Creamos una instancia de la clase report_totalResponse
                        Dim sr As utilities.report_totalResponse = New utilities.report_totalResponse()
                        'Creamos una instancia de la clase UtilitiesSOAP
                        Dim ws As utilities.UtilitiesSOAP = New utilities.UtilitiesSOAP()
                        System.Net.ServicePointManager.Expect100Continue = True
                        System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                        'Asignamos el valor de la respuesta del SOAP
                        sr = ws.report_total(s)

                        Try
                            If sr.report_totalResult.[error] <> "" Then
                                record.errorV = sr.report_totalResult.[error]
                                'TOMAMOS LAS RUTAS DONDE SE ENCUENTRAN LOS SOAP'S
                                Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                                'Crear un objeto serializer 
                                Dim file1 As System.IO.StreamWriter = New System.IO.StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                                Dim x1 As New Xml.Serialization.XmlSerializer(s.GetType)
                                'Serializar 
                                x1.Serialize(file1, s)
                                file1.Close()

                                Dim file2 As System.IO.StreamWriter = New System.IO.StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                                Dim x2 As New Xml.Serialization.XmlSerializer(sr.GetType)
                                'Serializar 
                                x2.Serialize(file2, sr)
                                file2.Close()

                                record.incidence = ""
                                Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                                Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                                File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                            End If
                            ' Only result(0) is read, and it is read even after an error was
                            ' logged above. A Nothing or empty result throws into the catch below,
                            ' which reports the exception message.
                            If sr.report_totalResult.result(0).total <> "" Then
                                record.taxpayer_id = sr.report_totalResult.result(0).taxpayer_id
                                record.total = sr.report_totalResult.result(0).total
                            Else
                                ' An empty total leaves record.total unset and clears incidence,
                                ' so a caller has to test total itself.
                                record.taxpayer_id = sr.report_totalResult.result(0).taxpayer_id
                                record.incidence = ""
                            End If
                        Catch excep As Exception
                            record.incidence = excep.Message
                        End Try

                    Else
                        record.incidence = "Verifique el tipo de factura ingresado el cual es : " + invoice_type + " , solo admite  I = CFDI y R= Retenciones"
                    End If
                Else
                    record.incidence = "Verifique la fecha final, no cumple con el siguiente patrón aaaa-mm-dd o aaaa-mm-ddThh:mm:ss"
                End If
            Else
                record.incidence = "Verifique la fecha inicial, no cumple con el siguiente patrón aaaa-mm-dd o aaaa-mm-ddThh:mm:ss"
            End If
        Catch ex As Exception
            record.incidence = ex.Message
        End Try
        Return record
    End Function
    ''' <summary>
    ''' Funcion que se encarga de obtener un reporte de los comprobantes emitidos del rango de fechas ingresado
    ''' </summary>
    ''' <param name="username">Nombre de usuario que se borrara del SOAP generado</param>
    ''' <param name="password">Contraseña que se borrara del SOAP generado</param>
    ''' <param name="taxpayer_id">RFC del contribuyente</param>
    ''' <param name="date_from">yyyy-mm-dd o yyyy-mm-ddThh:mm:ss</param>
    ''' <param name="date_to">yyyy-mm-dd o yyyy-mm-ddThh:mm:ss</param>
    ''' <param name="invoice_type">Tipo de comprobante</param>
    ''' <param name="path">ruta donde se generara el reporte</param>
    ''' <returns>Objeto del tipo param</returns>
    Public Function Report_uuid(ByVal username As String, ByVal password As String, ByVal taxpayer_id As String, ByVal date_from As String, ByVal date_to As String, Optional ByVal invoice_type As String = "I", Optional ByVal path As String = "") As param
        'Objeto de la clase param
        Dim record As New param
        ' Writes a text report of the UUIDs issued in a date range. The folder check comes first,
        ' then the two dates, then invoice_type, and the first failure decides the message. An
        ' empty path means the Documents folder.
        Try
            If path = "" Then
                path = "C:\Users\" & usuario & "\Documents\"
            End If

            If (System.IO.Directory.Exists(path)) Then

                ' Same date rule as Report_total: "T00:00:00" is appended for the check only, and
                ' date_from and date_to are sent as given.
                Dim fechafrom As String = date_from + "T00:00:00"
                Dim existefechaInicial As Boolean = False
                Dim pattern1 As String = "(20[1-9][0-9])-(0[1-9]|1[0-2])-(0[1-9]|[12][0-9]|3[01])T(([01][0-9]|2[0-3]):[0-5][0-9]:[0-5][0-9])"
                Dim matches1 As MatchCollection = Regex.Matches(fechafrom, pattern1)
                For Each match As Match In matches1
                    existefechaInicial = True
                Next
                If existefechaInicial = "True" Then
                    Dim fechato As String = date_to + "T00:00:00"
                    Dim existefechaFinal As Boolean = False
                    Dim pattern2 As String = "(20[1-9][0-9])-(0[1-9]|1[0-2])-(0[1-9]|[12][0-9]|3[01])T(([01][0-9]|2[0-3]):[0-5][0-9]:[0-5][0-9])"
                    Dim matches2 As MatchCollection = Regex.Matches(fechato, pattern2)
                    For Each match As Match In matches2
                        existefechaFinal = True
                    Next
                    If existefechaFinal = "True" Then
                        If invoice_type = "I" Or invoice_type = "R" Then
                            'Creamos una instancia de la clase report_uuid
                            Dim s As utilities.report_uuid = New utilities.report_uuid
                            s.username = username
                            s.password = password
                            s.taxpayer_id = taxpayer_id
                            s.date_from = date_from
                            s.date_to = date_to
                            s.invoice_type = invoice_type
                            'Creamos una instancia de la clase report_uuidResponse
                            Dim sr As utilities.report_uuidResponse = New utilities.report_uuidResponse()
                            'Creamos una instancia de la clase UtilitiesSOAP
                            Dim ws As utilities.UtilitiesSOAP = New utilities.UtilitiesSOAP()
                            System.Net.ServicePointManager.Expect100Continue = True
                            System.Net.ServicePointManager.SecurityProtocol = SecurityProtocolType.Tls12
                            'Asignamos el valor de la respuesta del SOAP
                            sr = ws.report_uuid(s)

                            Try
                                If sr.report_uuidResult.[error] <> "" Then
                                    record.errorV = sr.report_uuidResult.[error]
                                    'TOMAMOS LAS RUTAS DONDE SE ENCUENTRAN LOS SOAP'S
                                    Dim rutaDocumentos = "C:\Users\" & usuario & "\Documents\"
                                    'Crear un objeto serializer 
                                    Dim file1 As System.IO.StreamWriter = New System.IO.StreamWriter(rutaDocumentos & "SOAP_Request.xml")
                                    Dim x1 As New Xml.Serialization.XmlSerializer(s.GetType)
                                    'Serializar 
                                    x1.Serialize(file1, s)
                                    file1.Close()

                                    Dim file2 As System.IO.StreamWriter = New System.IO.StreamWriter(rutaDocumentos & "SOAP_Response.xml")
                                    Dim x2 As New Xml.Serialization.XmlSerializer(sr.GetType)
                                    'Serializar 
                                    x2.Serialize(file2, sr)
                                    file2.Close()

                                    record.incidence = ""
                                    Dim archivoLoad = XDocument.Load(rutaDocumentos & "SOAP_Request.xml").ToString()
                                    Dim archivoS As String = Replace(Replace(archivoLoad, username, ""), password, "")
                                    File.WriteAllText(rutaDocumentos & "SOAP_Request.xml", archivoS)
                                Else

                                    Try

                                        ' A Nothing invoices array makes Length throw, and the
                                        ' catch reports the no-UUIDs message, the same as an empty
                                        ' list.
                                        Dim lengthXML = sr.report_uuidResult.invoices.Length
                                        If lengthXML > 0 Then
                                            Dim position As Integer = Len(path)
                                            position = position - 1
                                            If path(position) <> "\" Then
                                                path = path + "\"
                                            End If
                                            ' The same 24-hour stamp as in Report_credit. A credit
                                            ' report and a UUID report for the same RFC in the
                                            ' same second get the same file name and are appended
                                            ' into one file.
                                            Dim Fecha As String = Now.ToString("_yyyy-MM-ddTHH-mm-ss")
                                            Dim pathC As String = path + s.taxpayer_id + Fecha + ".xml"
                                            Dim writer As System.IO.StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(path + s.taxpayer_id + Fecha + ".xml", True)
                                            For i As Integer = 0 To lengthXML - 1
                                                ' The header goes out once, before the first entry:
                                                ' singular for exactly one UUID, plural otherwise.
                                                ' Each entry is its date and UUID followed by a
                                                ' blank line.
                                                If i = 0 And (i = lengthXML - 1) Then
                                                    writer.WriteLine("Reporte de UUID's del RFC " + s.taxpayer_id + " por las fechas " & s.date_from & " a " & s.date_to)
                                                    writer.WriteLine("Se encontro : " + lengthXML.ToString + " UUID" + vbCrLf)
                                                End If
                                                If i = 0 And (i <> lengthXML - 1) Then
                                                    writer.WriteLine("Reporte de UUID's del RFC " + s.taxpayer_id + " por las fechas " & s.date_from & " a " & s.date_to)
                                                    writer.WriteLine("Se encontraron : " + lengthXML.ToString + " UUID´s" + vbCrLf)
                                                End If
                                                writer.WriteLine("Fecha : " & sr.report_uuidResult.invoices(i).[date])
                                                writer.WriteLine("UUID : " & sr.report_uuidResult.invoices(i).uuid + vbCrLf)
                                            Next
                                            writer.Close()
                                            record.message = "El reporte de uuids se genero correctamente en " + pathC + " del usuario con el RFC " + s.taxpayer_id
                                        Else
                                            record.incidence = "No se encontraron UUID´s, verifique el rango de fechas"
                                        End If
                                    Catch ex As Exception
                                        record.incidence = "No se encontraron UUID´s, verifique el rango de fechas"
                                    End Try
                                End If
                            Catch excep As Exception
                                record.incidence = excep.Message
                            End Try
                        Else
                            record.incidence = "Verifique el tipo de factura ingresado el cual es : " + invoice_type + " , solo admite  I = CFDI y R= Retención"
                        End If
                    Else
                        record.incidence = "Verifique la fecha final, no cumple con el siguiente patrón aaaa-mm-dd o aaaa-mm-ddThh:mm:ss"
                    End If
                Else
                    record.incidence = "Verifique la fecha inicial, no cumple con el siguiente patrón aaaa-mm-dd o aaaa-mm-ddThh:mm:ss"
                End If
            Else
                record.incidence = "Verifique la ruta ingresada para guardar el reporte, no existe en el equipo"
            End If
        Catch ex As Exception
            record.incidence = ex.Message
        End Try
        Return record
    End Function
End Class
