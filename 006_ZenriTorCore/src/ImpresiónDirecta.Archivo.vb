Imports System.Drawing
Imports System.Text

Namespace Funciones
''' <summary>
''' Impresora de texto (en lugar de un dispositivo): una impresora cuyo nombre empieza con "FILE:" (el
''' puerto de impresión a archivo de Windows) recibe los renglones como texto, agregados al archivo que
''' sigue a "FILE:", un renglón impreso por línea y una línea "----" al final de cada copia. El texto es
''' el mismo que DibujarRenglones dibuja (condiciones, relleno, posiciones); el logotipo no se escribe.
''' </summary>
Partial Public Class ImpresiónDirecta

    Private Const PuertoArchivo As String = "FILE:"
    Private mTextoArchivo As StringBuilder = Nothing
    Private mLíneaArchivo As Char() = Nothing

    Private Function ImprimirEnArchivo(Impresora As String, Copias As Integer) As Boolean
        If Impresora Is Nothing OrElse Not Impresora.StartsWith(PuertoArchivo, StringComparison.OrdinalIgnoreCase) Then Return False

        Me.mFuente = New Font(Me.FontName, Me.FontSize, FontStyle.Regular)
        Using Lienzo As New Bitmap(350, 100), Gráficos As Graphics = Graphics.FromImage(Lienzo)
            Gráficos.PageUnit = GraphicsUnit.Millimeter
            Me.mGráficos = Gráficos
            Me.mArgumentosPágina = Nothing
            Me.mPaginar = False
            Me.mDesplazamientoY = 0
            Me.mTextoArchivo = New StringBuilder
            Me.mLíneaArchivo = Nothing
            DibujarRenglones()
            If Me.mLíneaArchivo IsNot Nothing Then Me.AnotarSalto()
            Me.mGráficos = Nothing
        End Using

        Dim Texto As String = Me.mTextoArchivo.ToString & "----" & vbCrLf
        Me.mTextoArchivo = Nothing
        For Copia As Integer = 1 To Math.Max(Copias, 1)
            IO.File.AppendAllText(Impresora.Substring(PuertoArchivo.Length), Texto, Encoding.UTF8)
        Next
        Me.mFuente.Dispose()
        Me.mFuente = Nothing
        Return True
    End Function

    ''' <summary>Los campos de un renglón comparten la línea: cada uno se encima, sin sus espacios, en su columna.</summary>
    Private Sub AnotarTexto(Texto As String)
        If Me.mTextoArchivo Is Nothing Then Return
        If Me.mLíneaArchivo Is Nothing Then Me.mLíneaArchivo = New String(" "c, Me.CaracteresPorRenglón).ToCharArray
        For Í As Integer = 0 To Math.Min(Texto.Length, Me.mLíneaArchivo.Length) - 1
            If Texto(Í) <> " "c Then Me.mLíneaArchivo(Í) = Texto(Í)
        Next
    End Sub

    Private Sub AnotarSalto()
        If Me.mTextoArchivo Is Nothing Then Return
        If Me.mLíneaArchivo IsNot Nothing Then Me.mTextoArchivo.Append(New String(Me.mLíneaArchivo).TrimEnd)
        Me.mTextoArchivo.Append(vbCrLf)
        Me.mLíneaArchivo = Nothing
    End Sub

End Class
End Namespace
