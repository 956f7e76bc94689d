' Shared string helpers for greedy word wrapping of CRLF-separated text, for removing a fixed set
' of lowercase accented vowels and anything shaped like a tag, and for taking the text between two
' delimiter strings, either the first occurrence or every non-overlapping one. Each function works
' only on its arguments and shares no state with the others.
Namespace Funciones
    Public Class Textos
        ''' <summary>
        ''' Wraps at a default width of 80 characters.
        ''' </summary>
        Public Shared Function Dividir(Texto As String) As String
            Return Dividir(Texto, 80)
        End Function
        ''' <summary>
        ''' Each CRLF-separated line longer than Longitud is rewrapped at spaces, packing words
        ''' greedily, and the output lines are joined with CRLF. With Longitud 10, the line "uno dos
        ''' tres cuatro" builds "uno dos" (3+3+1=7). Adding "tres" would reach 12, so the result is
        ''' "uno dos", "tres", "cuatro".
        ''' </summary>
        Public Shared Function Dividir(Texto As String, Longitud As Integer) As String
            Dim Resultado As String = String.Empty
            ' A zero or negative width turns wrapping off and returns the text unchanged.
            If Longitud <= 0 Then
                Resultado = Texto
                Return Resultado
            End If

            Dim Palabras As String()
            Dim Línea As String
            Dim Valor As String
            Dim Valores As String()
            Dim Valor2 As String

            Palabras = Split(Texto, vbCrLf)
            For Each Línea In Palabras
                If Línea.Length <= Longitud Then
                    ' An empty Resultado counts as nothing written yet, so empty lines at the very
                    ' start of the text vanish instead of producing a leading CRLF.
                    If Resultado.Length = 0 Then
                        Resultado = Línea
                    Else
                        Resultado = Resultado & vbCrLf & Línea
                    End If
                Else
                    Valores = Split(Línea, " ")
                    Valor2 = String.Empty
                    ' A long line without spaces cannot be broken and is emitted whole.
                    If Valores.Count = 1 Then
                        Valor2 = Valores(0)
                        If Resultado.Length = 0 Then
                            Resultado = Valor2
                        Else
                            Resultado = Resultado & vbCrLf & Valor2
                        End If
                    Else
                        For Each Valor In Valores
                            ' Valor2 is the line being built, and the +1 counts the joining space.
                            ' An empty Valor2 always takes the next word, so a word longer than
                            ' the limit gets a line of its own.
                            If Valor2.Length = 0 OrElse Valor2.Length + Valor.Length + 1 <= Longitud Then
                                If Valor2.Length = 0 Then
                                    Valor2 = Valor
                                Else
                                    Valor2 = Valor2 & " " & Valor
                                End If
                            Else
                                If Resultado.Length = 0 Then
                                    Resultado = Valor2
                                Else
                                    Resultado = Resultado & vbCrLf & Valor2
                                End If
                                Valor2 = Valor
                            End If
                        Next
                        ' Flushes the last partial line. It is empty only when the long line held
                        ' nothing but spaces, and that line then adds no output.
                        If Valor2.Length > 0 Then
                            If Resultado.Length = 0 Then
                                Resultado = Valor2
                            Else
                                Resultado = Resultado & vbCrLf & Valor2
                            End If
                        End If
                    End If
                End If
            Next

            Return Resultado
        End Function
        ''' <summary>
        ''' Maps acute and diaeresis lowercase vowels, plus è, ì, ò and ù, to plain letters. Replace
        ''' compares binary here, so uppercase letters and other marks are left as they are.
        ''' </summary>
        Public Shared Function QuitarAcentos(Texto As String) As String
            Return Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Texto, "á", "a"), "è", "e"), "ì", "i"), "ò", "o"), "ù", "u"), "ä", "a"), "ë", "e"), "ï", "i"), "ö", "o"), "ü", "u"), "é", "e"), "í", "i"), "ó", "o"), "ú", "u")
        End Function
        ''' <summary>
        ''' The lazy pattern removes each '&lt;' up to the nearest '&gt;', so
        ''' "&lt;b&gt;hola&lt;/b&gt;" becomes "hola". '.' does not match a newline here, so a tag
        ''' split across lines stays.
        ''' </summary>
        Public Shared Function QuitarHTMLTags(Texto As String) As String
            Return System.Text.RegularExpressions.Regex.Replace(Texto, "<.*?>", String.Empty)
        End Function
        ''' <summary>
        ''' Returns the text between the first CadenaInicial and the next CadenaFinal, or an empty
        ''' string when either delimiter is absent. In "x&lt;a&gt;y&lt;/a&gt;" the start is 1+3=4,
        ''' the end search finds 5, and the result is "y".
        ''' </summary>
        Public Shared Function GetSubCadena(Texto As String, CadenaInicial As String, CadenaFinal As String) As String
            Dim Resultado As String = String.Empty
            If Not Texto.Contains(CadenaInicial) OrElse Not Texto.Contains(CadenaFinal) Then
                Return Resultado
            End If

            Dim IndexInicio As Integer
            Dim IndexFin As Integer

            IndexInicio = Texto.IndexOf(CadenaInicial) + CadenaInicial.Length
            ' Searching from IndexInicio skips any CadenaFinal that comes before the start marker.
            ' If none follows, IndexOf gives -1, and the negative length makes Substring throw, so
            ' the Catch returns an empty string.
            IndexFin = Texto.IndexOf(CadenaFinal, IndexInicio)
            Try
                Resultado = Texto.Substring(IndexInicio, IndexFin - IndexInicio)
            Catch ex As Exception
                Resultado = String.Empty
            End Try

            Return Resultado
        End Function
        ''' <summary>
        ''' Collects start/end pairs from left to right. "a[1]b[2]" with "[" and "]" yields "1"
        ''' (start 2, end 3, resume at 4) and then "2" (start 6, end 7, resume at 8). After that no
        ''' "[" remains and the loop exits.
        ''' </summary>
        Public Shared Function GetSubCadenas(Texto As String, CadenaInicial As String, CadenaFinal As String) As List(Of String)
            Dim Resultado As New List(Of String)
            If Not Texto.Contains(CadenaInicial) OrElse Not Texto.Contains(CadenaFinal) Then
                Return Resultado
            End If

            Dim IndexInicio As Integer = 0
            Dim IndexInicioTemp As Integer
            Dim IndexFin As Integer
            Dim Valor As String

            Do
                Try
                    IndexInicioTemp = Texto.IndexOf(CadenaInicial, IndexInicio)
                    IndexFin = -1
                    If IndexInicioTemp >= 0 Then
                        IndexInicio = IndexInicioTemp + CadenaInicial.Length
                        IndexFin = Texto.IndexOf(CadenaFinal, IndexInicio)
                        If IndexFin >= 0 Then
                            Valor = Texto.Substring(IndexInicio, IndexFin - IndexInicio)
                            Resultado.Add(Valor)
                            ' Resuming after the end marker keeps one pair's closing text from
                            ' being read as part of the next pair.
                            IndexInicio = IndexFin + CadenaFinal.Length
                        Else
                            Exit Do
                        End If
                    Else
                        Exit Do
                    End If
                Catch ex As Exception

                End Try
            Loop

            Return Resultado
        End Function
    End Class
End Namespace
