' Stand-in for the text markup of DevComponents.DotNetBar (commercial suite, not served): lays out and draws the
' tags the forms write in the texts of labels, buttons and panels: <b>, <i>, <u>, and <br/> (or <br></br>) and <p>
' as line breaks. Other tags are not shown. With markup, line ends in the text are spaces; without it they break
' the line. Lines wrap at the given width (0: only at the breaks).
Imports System.Text.RegularExpressions

Namespace DevComponents.DotNetBar

    Friend NotInheritable Class Marcas

        Private Class Trozo
            Public Texto As String
            Public Fuente As Font
            Public Ancho As Single
        End Class

        Private Class Línea
            Public ReadOnly Trozos As New List(Of Trozo)
            Public Ancho As Single
            Public Alto As Single
        End Class

        Private Shared Function Formato(Prefijo As Boolean) As StringFormat
            Dim f As StringFormat = CType(StringFormat.GenericTypographic.Clone(), StringFormat)
            f.FormatFlags = f.FormatFlags Or StringFormatFlags.MeasureTrailingSpaces Or StringFormatFlags.NoWrap Or StringFormatFlags.NoClip
            f.HotkeyPrefix = If(Prefijo, Drawing.Text.HotkeyPrefix.Show, Drawing.Text.HotkeyPrefix.None)
            Return f
        End Function

        ''' <summary>The lines of the text: words in their font, wrapped at Ancho (0: no wrapping).</summary>
        Private Shared Function Líneas(g As Graphics, Texto As String, Base As Font, Ancho As Integer, f As StringFormat, Fuentes As List(Of Font)) As List(Of Línea)
            Dim conMarcas As Boolean = Regex.IsMatch(Texto, "</?[a-zA-Z][^<>]*>")
            Dim estilo As FontStyle = Base.Style
            Dim resultado As New List(Of Línea) From {New Línea()}
            For Each m As Match In Regex.Matches(Texto, "<(/?)([a-zA-Z]+)[^<>]*>|\r\n|\r|\n|[^<\s]+[^\S\r\n]*|[^\S\r\n]+|<")
                Dim cierra As Boolean = m.Groups(1).Value = "/"
                If m.Groups(2).Success Then
                    Select Case m.Groups(2).Value.ToLowerInvariant()
                        Case "b" : estilo = If(cierra, estilo And Not FontStyle.Bold, estilo Or FontStyle.Bold)
                        Case "i" : estilo = If(cierra, estilo And Not FontStyle.Italic, estilo Or FontStyle.Italic)
                        Case "u" : estilo = If(cierra, estilo And Not FontStyle.Underline, estilo Or FontStyle.Underline)
                        Case "br", "p" : If Not cierra Then resultado.Add(New Línea())
                    End Select
                    Continue For
                End If
                Dim palabra As String = m.Value
                If palabra.StartsWith(vbLf) OrElse palabra.StartsWith(vbCr) Then
                    If Not conMarcas Then resultado.Add(New Línea()) : Continue For
                    palabra = " "
                End If
                Dim fuente As Font = Fuentes.Find(Function(x) x.Style = estilo)
                If fuente Is Nothing Then
                    fuente = New Font(Base, estilo)
                    Fuentes.Add(fuente)
                End If
                Dim anchoPalabra As Single = g.MeasureString(palabra, fuente, PointF.Empty, f).Width
                Dim línea As Línea = resultado(resultado.Count - 1)
                If Ancho > 0 AndAlso línea.Trozos.Count > 0 AndAlso línea.Ancho + g.MeasureString(palabra.TrimEnd(), fuente, PointF.Empty, f).Width > Ancho Then
                    línea = New Línea()
                    resultado.Add(línea)
                End If
                If línea.Trozos.Count = 0 AndAlso palabra.Trim() = "" AndAlso conMarcas Then Continue For
                línea.Trozos.Add(New Trozo With {.Texto = palabra, .Fuente = fuente, .Ancho = anchoPalabra})
                línea.Ancho += anchoPalabra
                línea.Alto = Math.Max(línea.Alto, fuente.GetHeight(g))
            Next
            For Each línea In resultado
                If línea.Alto = 0 Then línea.Alto = Base.GetHeight(g)
                ' Trailing spaces take no room at the end of a line.
                If línea.Trozos.Count > 0 Then
                    Dim último As Trozo = línea.Trozos(línea.Trozos.Count - 1)
                    Dim recortado As Single = g.MeasureString(último.Texto.TrimEnd(), último.Fuente, PointF.Empty, f).Width
                    línea.Ancho -= último.Ancho - recortado
                End If
            Next
            Return resultado
        End Function

        ''' <summary>The size the text takes, wrapped at Ancho (0: no wrapping).</summary>
        Public Shared Function Medir(g As Graphics, Texto As String, Base As Font, Ancho As Integer, Optional Prefijo As Boolean = True) As Size
            Dim fuentes As New List(Of Font)
            Using f As StringFormat = Formato(Prefijo)
                Dim ls = Líneas(g, Texto, Base, Ancho, f, fuentes)
                fuentes.ForEach(Sub(x) x.Dispose())
                Return New Size(CInt(Math.Ceiling(ls.Max(Function(l) l.Ancho))), CInt(Math.Ceiling(ls.Sum(Function(l) l.Alto))))
            End Using
        End Function

        ''' <summary>Draws the text in the rectangle, each line aligned by Horizontal and the whole block by Vertical.</summary>
        Public Shared Sub Dibujar(g As Graphics, Texto As String, Base As Font, Tinta As Color, r As Rectangle, Horizontal As StringAlignment, Vertical As StringAlignment, Ajustar As Boolean, Optional Prefijo As Boolean = True)
            If String.IsNullOrEmpty(Texto) Then Return
            Dim fuentes As New List(Of Font)
            Using f As StringFormat = Formato(Prefijo), b As New SolidBrush(Tinta), p As New Pen(Tinta)
                Dim ls = Líneas(g, Texto, Base, If(Ajustar, r.Width, 0), f, fuentes)
                Dim alto As Single = ls.Sum(Function(l) l.Alto)
                Dim y As Single = r.Top + If(Vertical = StringAlignment.Near, 0, (r.Height - alto) / If(Vertical = StringAlignment.Center, 2, 1))
                For Each línea In ls
                    Dim x As Single = r.Left + If(Horizontal = StringAlignment.Near, 0, (r.Width - línea.Ancho) / If(Horizontal = StringAlignment.Center, 2, 1))
                    For Each t In línea.Trozos
                        Dim arriba As Single = CSng(Math.Round(y + línea.Alto - t.Fuente.GetHeight(g)))
                        g.DrawString(t.Texto, t.Fuente, b, CSng(Math.Round(x)), arriba, f)
                        ' Underlined text gets its line drawn here too (Mono's GDI+ leaves it out).
                        If t.Fuente.Underline Then
                            Dim renglón As Single = arriba + 1 + t.Fuente.GetHeight(g) * t.Fuente.FontFamily.GetCellAscent(t.Fuente.Style) / t.Fuente.FontFamily.GetLineSpacing(t.Fuente.Style)
                            g.DrawLine(p, x, renglón, x + g.MeasureString(t.Texto.TrimEnd(), t.Fuente, PointF.Empty, f).Width, renglón)
                        End If
                        x += t.Ancho
                    Next
                    y += línea.Alto
                Next
            End Using
            fuentes.ForEach(Sub(x) x.Dispose())
        End Sub
    End Class
End Namespace
