' Holds an XML document as an in-memory tree of Nodo objects, each with a name, a value,
' attributes and children, kept under the root list Nodos. Leer and LeerXML replace that list by
' parsing a file or a string with XmlDocument and walking the result recursively. ToString and
' Grabar write the tree back through XmlTextWriter with two-space indentation, recursing the same
' way. FindFirstNodo and FindFirstAtributo search the loaded tree, so they find nothing until
' something has been read or added.
Namespace Funciones
    Public Class XML
        Property Nodos As New List(Of Nodo)
        Public Overrides Function ToString() As String
            Dim Stream As New IO.MemoryStream
            Dim XmlStream As New System.Xml.XmlTextWriter(Stream, System.Text.Encoding.UTF8)
            With XmlStream
                .WriteStartDocument()
                .Formatting = System.Xml.Formatting.Indented
                .Indentation = 2
                For Each Nodo As Nodo In Nodos
                    Grabar(Nodo, XmlStream)
                Next
                .WriteEndDocument()
                ' Closing flushes the writer's buffered output into the memory stream before
                ' ToArray reads it. ToArray still works on a closed MemoryStream.
                .Close()
            End With
            ' Any byte order mark at the start of the bytes survives as a leading character, which
            ' LeerXML removes.
            Return System.Text.Encoding.UTF8.GetString(Stream.ToArray)
        End Function
        Public Sub Grabar(ArchivoXML As String)
            Dim Stream As New System.Xml.XmlTextWriter(ArchivoXML, System.Text.Encoding.UTF8)
            Try
                With Stream
                    .WriteStartDocument()
                    .Formatting = System.Xml.Formatting.Indented
                    .Indentation = 2
                    For Each Nodo As Nodo In Nodos
                        Grabar(Nodo, Stream)
                    Next
                    .WriteEndDocument()
                End With
            Finally
                ' The Finally releases the file even when writing a node throws, although the file
                ' may then be left incomplete.
                Stream.Close()
            End Try
        End Sub
        ''' <summary>
        ''' Writes one element and then its whole subtree depth-first.
        ''' </summary>
        Private Sub Grabar(ByVal Nodo As Nodo, ByVal XMLStream As System.Xml.XmlWriter)
            With XMLStream
                .WriteStartElement(Nodo.Nombre)
                For Each Atributo As Atributo In Nodo.Atributos
                    .WriteAttributeString(Atributo.Nombre, Atributo.Valor)
                Next
                If Nodo.Valor IsNot String.Empty Then .WriteString(Nodo.Valor) ' El orden: Attributos, texto y luego hijos.
                For Each SubNodo In Nodo.Nodos
                    Grabar(SubNodo, XMLStream)
                Next
                .WriteEndElement()
            End With
        End Sub
        Public Sub Leer(ArchivoXML As String)
            ' elimina el contenido anterior
            If Nodos Is Nothing Then
                Nodos = New List(Of Nodo)
            Else
                Nodos.Clear()
            End If

            Dim XMLArchivo As New System.Xml.XmlDocument
            XMLArchivo.Load(ArchivoXML)
            Dim NodosXML As System.Xml.XmlNodeList
            NodosXML = XMLArchivo.ChildNodes
            ' The document's children include the declaration and the root element. The recursive
            ' Leer skips the declaration and ignores node kinds other than elements and text.
            For Each nodoXml As System.Xml.XmlNode In NodosXML
                Leer(nodoXml, Nothing)
            Next
        End Sub
        Public Sub LeerXML(Contenido As String)
            ' elimina el contenido anterior
            If Nodos Is Nothing Then
                Nodos = New List(Of Nodo)
            Else
                Nodos.Clear()
            End If

            ' The UTF-8 byte order mark as a one-character string, so text decoded from marked
            ' UTF-8 bytes can still be parsed.
            Dim PreambuloString As String = System.Text.Encoding.UTF8.GetString(System.Text.Encoding.UTF8.GetPreamble())
            Dim Lenght As Integer
            Dim NodosXML As System.Xml.XmlNodeList

            If Contenido.StartsWith(PreambuloString, StringComparison.Ordinal) Then
                Lenght = PreambuloString.Length
                Contenido = Contenido.Remove(0, Lenght)
            End If
            ' Adds a declaration only when the text does not already begin with "<?xml".
            If Not Contenido.StartsWith("<?xml") Then
                Contenido = "<?xml version=""1.0"" encoding=""utf-8""?>" & Contenido
            End If
            Dim XMLArchivo As New System.Xml.XmlDocument
            XMLArchivo.LoadXml(Contenido)
            NodosXML = XMLArchivo.ChildNodes
            For Each nodoXml As System.Xml.XmlNode In NodosXML
                Leer(nodoXml, Nothing)
            Next
        End Sub
        Private Sub Leer(nodoXml As System.Xml.XmlNode, Nodo As Nodo)
            ' procese recursivamente cada nodo
            If nodoXml.NodeType = System.Xml.XmlNodeType.XmlDeclaration Then
                Exit Sub
            End If
            ' A text child sets its parent's Valor. If there are several text children, the last
            ' one wins.
            If nodoXml.NodeType = System.Xml.XmlNodeType.Text Then
                Nodo.Valor = nodoXml.InnerText
            ElseIf nodoXml.NodeType = System.Xml.XmlNodeType.Element Then
                Dim n As New Nodo
                n.Nombre = nodoXml.Name
                If Nodo Is Nothing Then
                    Nodos.Add(n)
                Else
                    Nodo.Nodos.Add(n)
                End If
                For Each atr As System.Xml.XmlAttribute In nodoXml.Attributes
                    n.Atributos.Add(New Atributo With {.Nombre = atr.Name, .Valor = atr.InnerText})
                Next
                ' An element with no children takes its InnerText, which is empty. For <a
                ' x="1">hola<b/></a>, the result is node a with attribute x=1 and Valor "hola",
                ' holding child b with an empty Valor.
                If nodoXml.HasChildNodes Then
                    For Each child As System.Xml.XmlNode In nodoXml.ChildNodes
                        Leer(child, n)
                    Next
                Else
                    n.Valor = nodoXml.InnerText
                End If
            End If
        End Sub
        ''' <summary>
        ''' Depth-first, pre-order search that checks each name before that node's descendants and
        ''' stops at the first hit. With roots [a containing b, b], searching for "b" returns a's
        ''' child, because a's subtree is searched before the second root. With BuscarSubNodos
        ''' False, only the direct children of NodoParent, or the roots, are examined.
        ''' </summary>
        Public Function FindFirstNodo(Nombre As String, Optional NodoParent As Nodo = Nothing, Optional BuscarSubNodos As Boolean = True) As Nodo
            Dim Resultado As Nodo = Nothing
            Dim Colección As List(Of Nodo)
            If NodoParent Is Nothing Then
                Colección = Nodos
            Else
                Colección = NodoParent.Nodos
            End If

            For Each Subnodo As Nodo In Colección
                If Subnodo.Nombre = Nombre Then
                    Resultado = Subnodo
                    Exit For
                End If
                If BuscarSubNodos AndAlso Subnodo.Nodos.Count > 0 Then
                    Resultado = FindFirstNodo(Nombre, Subnodo, BuscarSubNodos)
                End If
                ' Stops once a subtree has produced a match. Otherwise a later sibling's recursive
                ' search would overwrite Resultado, possibly with Nothing.
                If Not Resultado Is Nothing Then
                    Exit For
                End If
            Next
            Return Resultado
        End Function
        ''' <summary>
        ''' Linear scan that returns the first attribute of Nodo with that name, or Nothing when
        ''' none matches.
        ''' </summary>
        Public Function FindFirstAtributo(Nombre As String, Nodo As Nodo) As Atributo
            Dim Resultado As Atributo = Nothing

            For Each Atributo As Atributo In Nodo.Atributos
                If Atributo.Nombre = Nombre Then
                    Resultado = Atributo
                    Exit For
                End If
            Next
            Return Resultado
        End Function
        Public Class Atributo
            Property Nombre As String
            ''' <summary>
            ''' Declared without a type, so Valor holds an Object. Leer stores strings in it.
            ''' </summary>
            Property Valor
        End Class
        Public Class Nodo
            Property Nombre As String
            Property Valor
            Property Atributos As New List(Of Atributo)
            Property Nodos As New List(Of Nodo)
        End Class
    End Class
End Namespace
