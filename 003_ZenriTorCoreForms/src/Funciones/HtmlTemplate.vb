' Expands a small set of formula tokens in template text. GetFórmulas lists the supported tokens
' with Spanish labels for display. ReplaceFórmulas loads the string into an off-screen RichTextBox
' and uses its Find and selection members as a search-and-replace buffer. Month tokens are first
' swapped for fixed Spanish names through ReplaceText; then «MAYÚSCULAS:…» and «MINÚSCULAS:…»
' wrappers are replaced by their inner text in the matching case. The <br> and <p> entries are
' listed but ReplaceFórmulas leaves them unchanged.
Imports System.Windows.Forms

Namespace Funciones
Public Class HtmlTemplate

#Region "Variable"
    ''' <summary>
    ''' Describes one formula for display: Campo holds the literal token text, and the other
    ''' properties hold a readable label, an explanation and a sample.
    ''' </summary>
    Public Class Variable
        Public Property Campo As String
        Public Property Texto As String
        Public Property Descripción As String
        Public Property Ejemplo As String
    End Class    
#End Region

#Region "Métodos Públicos"
    ''' <summary>
    ''' Builds a new list on every call, so a caller can change the returned list without affecting
    ''' later calls.
    ''' </summary>
    Public Shared Function GetFórmulas() As List(Of Variable)
        Return New List(Of Variable) From {
        New Variable With {.Campo = "<br>", .Texto = "Nueva línea", .Descripción = "Agrega el caracter para iniciar una nueva línea.", .Ejemplo = ""},
        New Variable With {.Campo = "<p>", .Texto = "Nuevo párrafo", .Descripción = "Agrega el caracter para iniciar un nuevo párrafo.", .Ejemplo = ""},
        New Variable With {.Campo = "«MES_LARGO:»", .Texto = "Nombre largo del mes", .Descripción = "Devuelve el nombre largo del mes indicado. Ejemplo: {MES_LARGO:1} devolverá ENERO y {MES_LARGO:8} devolverá AGOSTO.", .Ejemplo = ""},
        New Variable With {.Campo = "«MES_CORTO:»", .Texto = "Nombre corto del mes", .Descripción = "Devuelve el nombre corto del mes indicado. Ejemplo: {MES_CORTO:1} devolverá ENE y {MES_CORTO:8} devolverá AGO.", .Ejemplo = ""},
        New Variable With {.Campo = "«MAYÚSCULAS:»", .Texto = "Texto en mayúsculas", .Descripción = "Devuelve un texto en mayúsculas. Ejemplo: {MAYÚSCULAS:Prueba} devolverá PRUEBA.", .Ejemplo = ""},
        New Variable With {.Campo = "«MINÚSCULAS:»", .Texto = "Texto en minúsculas", .Descripción = "Devuelve un texto en minúsculas. Ejemplo: {MINÚSCULAS:Prueba} devolverá prueba.", .Ejemplo = ""}}
    End Function

    Public Shared Function ReplaceFórmulas(Texto As String) As String
        ' The text box serves only as a working buffer; its Text is read back as the result at the
        ' end.
        Dim RichText As New RichTextBox() With {.Text = Texto}

        ' Each token includes the closing », so «MES_LARGO:1» cannot match inside «MES_LARGO:12»;
        ' a number outside 1 to 12 is left as written.
        ReplaceText(RichText, "«MES_LARGO:12»", "DICIEMBRE")
        ReplaceText(RichText, "«MES_LARGO:11»", "NOVIEMBRE")
        ReplaceText(RichText, "«MES_LARGO:10»", "OCTUBRE")
        ReplaceText(RichText, "«MES_LARGO:9»", "SEPTIEMBRE")
        ReplaceText(RichText, "«MES_LARGO:8»", "AGOSTO")
        ReplaceText(RichText, "«MES_LARGO:7»", "JULIO")
        ReplaceText(RichText, "«MES_LARGO:6»", "JUNIO")
        ReplaceText(RichText, "«MES_LARGO:5»", "MAYO")
        ReplaceText(RichText, "«MES_LARGO:4»", "ABRIL")
        ReplaceText(RichText, "«MES_LARGO:3»", "MARZO")
        ReplaceText(RichText, "«MES_LARGO:2»", "FEBRERO")
        ReplaceText(RichText, "«MES_LARGO:1»", "ENERO")

        ReplaceText(RichText, "«MES_CORTO:12»", "DIC")
        ReplaceText(RichText, "«MES_CORTO:11»", "NOV")
        ReplaceText(RichText, "«MES_CORTO:10»", "OCT")
        ReplaceText(RichText, "«MES_CORTO:9»", "SEP")
        ReplaceText(RichText, "«MES_CORTO:8»", "AGO")
        ReplaceText(RichText, "«MES_CORTO:7»", "JUL")
        ReplaceText(RichText, "«MES_CORTO:6»", "JUN")
        ReplaceText(RichText, "«MES_CORTO:5»", "MAY")
        ReplaceText(RichText, "«MES_CORTO:4»", "ABR")
        ReplaceText(RichText, "«MES_CORTO:3»", "MZO")
        ReplaceText(RichText, "«MES_CORTO:2»", "FEB")
        ReplaceText(RichText, "«MES_CORTO:1»", "ENE")

        'RECORRER SI HAY TEXTO PARA PASAR A MAYÚSCULAS
        Dim StartCode As String = "«MAYÚSCULAS:"
        Dim EndCode As String = "»"

        ' Worked example: in "«MAYÚSCULAS:Prueba»" StartBegin is 0, the prefix is 12 characters
        ' and Finish is 18. The inner selection is therefore 18-0-12 = 6 characters ("Prueba"),
        ' and the whole token spans 18-0+1 = 19 characters, which become "PRUEBA".
        Do
            Dim StartBegin As Integer = RichText.Find(StartCode)
            If StartBegin < 0 Then
                Exit Do
            End If

            ' The closing » is searched for only after the token start; if there is none, the loop
            ' stops and the remaining tokens stay as plain text.
            Dim Finish As Integer = RichText.Find(EndCode, StartBegin + 1, RichTextBoxFinds.None)
            If Finish < 0 Then
                Exit Do
            End If

            Dim InicialBegin2 As Integer = StartBegin + StartCode.Length

            RichText.SelectionStart = InicialBegin2
            RichText.SelectionLength = Finish - StartBegin - StartCode.Length
            Dim txt As String = RichText.SelectedText

            RichText.SelectionStart = StartBegin
            RichText.SelectionLength = Finish - StartBegin + 1
            ' Replacing the whole token also removes its prefix, so the next Find moves on to the
            ' following token and the loop ends once none remain.
            RichText.SelectedText = txt.ToUpper
        Loop

        'RECORRER SI HAY TEXTO PARA PASAR A MINÚSCULAS
        Dim StartCode2 As String = "«MINÚSCULAS:"
        Dim EndCode2 As String = "»"

        ' Same steps as the upper-case pass, applied to «MINÚSCULAS:…» tokens after all closed
        ' upper-case tokens have been replaced.
        Do
            Dim StartBegin As Integer = RichText.Find(StartCode2)
            If StartBegin < 0 Then
                Exit Do
            End If

            Dim Finish As Integer = RichText.Find(EndCode2, StartBegin + 1, RichTextBoxFinds.None)
            If Finish < 0 Then
                Exit Do
            End If

            Dim InicialBegin2 As Integer = StartBegin + StartCode2.Length

            RichText.SelectionStart = InicialBegin2
            RichText.SelectionLength = Finish - StartBegin - StartCode2.Length
            Dim txt As String = RichText.SelectedText

            RichText.SelectionStart = StartBegin
            RichText.SelectionLength = Finish - StartBegin + 1
            RichText.SelectedText = txt.ToLower
        Loop

        Dim Resultado As String = RichText.Text
        RichText.Clear()

        Return Resultado
    End Function
#End Region

#Region "Métodos Privados"
    ''' <summary>
    ''' Replaces each occurrence by selecting it and overwriting SelectedText, then searches again
    ''' from the start of the text. TextoNuevo must not contain TextoOriginal, or the search would
    ''' keep finding the inserted text and never end.
    ''' </summary>
    Private Shared Sub ReplaceText(RichText As RichTextBox, TextoOriginal As String, TextoNuevo As String)
        Dim Inicio As Integer = RichText.Find(TextoOriginal)

        Do While Inicio <> -1
            RichText.Select(Inicio, TextoOriginal.Length)

            If RichText.SelectedText <> "" Then
                RichText.SelectedText = TextoNuevo
            End If

            Inicio = RichText.Find(TextoOriginal)
        Loop
    End Sub
#End Region

End Class

End Namespace
