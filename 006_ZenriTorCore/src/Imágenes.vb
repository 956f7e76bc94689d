' Shared helpers for GDI+ images: fitting an image inside a box, converting to and from bytes and
' Base64, and per-pixel edits for colour range replacement, grayscale and opacity. Each helper
' returns a new image and leaves its input unchanged. The byte and Base64 helpers, colour
' replacement and grayscale return Nothing for a Nothing image; Resize and ChangeOpacidad do not
' check.
Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports System.IO

Namespace Funciones
Public Class Imágenes
    ''' <summary>
    ''' Fits the image inside a square whose side is the numeric value of the enum member.
    ''' </summary>
    Public Shared Function Resize(Imagen As Image, Tamaño As Core.Enumeraciones.TamañosImagenEnum) As Image
        Return Resize(Imagen, CInt(Tamaño), CInt(Tamaño))
    End Function
    ''' <summary>
    ''' Scales uniformly by the smaller of the two ratios, so the result fits inside Ancho by Alto
    ''' and keeps its proportions. For example, 400x200 into 100x100 gives ratios 0.25 and 0.5, so
    ''' the result is 100x50.
    ''' </summary>
    Public Shared Function Resize(ByVal Imagen As System.Drawing.Image, ByVal Ancho As Integer, ByVal Alto As Integer) As System.Drawing.Image
        Dim NuevoAlto, NuevoAncho As Integer

        'Actual Width & Height of an Image
        Dim AnchoAtual = Imagen.Width
        Dim AltoActual = Imagen.Height


        'Compute Width & Height
        Dim rw As Single = CSng(Ancho) / CSng(AnchoAtual)
        Dim rh As Single = CSng(Alto) / CSng(AltoActual)
        Dim ratio As Single = If(rh < rw, rh, rw)

        NuevoAncho = CInt(AnchoAtual * ratio)
        NuevoAlto = CInt(AltoActual * ratio)


        'New Width & Height Based On Aspect Ratio
        Dim newImage As Image = New Bitmap(NuevoAncho, NuevoAlto)
        Using g_P As Graphics = Graphics.FromImage(newImage)
            g_P.SmoothingMode = SmoothingMode.AntiAlias
            g_P.InterpolationMode = InterpolationMode.HighQualityBicubic
            g_P.DrawImage(Imagen, 0, 0, NuevoAncho, NuevoAlto)
        End Using
        Return newImage
    End Function
    ''' <summary>
    ''' A Nothing image returns Nothing. Without a format, the image is saved in its original
    ''' RawFormat, or as PNG when it was built in memory.
    ''' </summary>
    Public Shared Function ToBytes(Imagen As Image, Optional Formato As ImageFormat = Nothing) As Byte()
        If Imagen IsNot Nothing Then

            Using ms As New MemoryStream
                If Formato IsNot Nothing Then
                    Imagen.Save(ms, Formato)
                Else
                    Dim Raw As ImageFormat = Imagen.RawFormat
                    ' MemoryBmp has no GDI+ encoder, so images created in memory are encoded as
                    ' PNG instead.
                    If Raw.Guid = ImageFormat.MemoryBmp.Guid Then Raw = ImageFormat.Png
                    Imagen.Save(ms, Raw)
                End If

                Return ms.ToArray
            End Using

        Else
            Return Nothing
        End If
    End Function
    Public Shared Function FromBytes(Bytes As Byte()) As Image
        If Bytes Is Nothing Then
            Return Nothing
        Else
            ' The stream stays open for the lifetime of the image.
            Dim ms As New MemoryStream(Bytes)
            Return Image.FromStream(ms)
        End If
    End Function
    Public Shared Function ToBase64(Imagen As Image, Optional Formato As ImageFormat = Nothing) As String
        If Imagen IsNot Nothing Then
            Return Convert.ToBase64String(ToBytes(Imagen, Formato))
        Else
            Return Nothing
        End If
    End Function
    ''' <summary>
    ''' A data URL such as "data:image/png;base64,AAAA" splits into two parts at the comma, and only
    ''' the part after it is decoded. Plain Base64 passes through unchanged.
    ''' </summary>
    Public Shared Function FromBase64(Base64 As String) As Image
        Dim Partes As String() = Split(Base64, ",")
        If Partes.Count = 2 Then Base64 = Partes(1)
        Return FromBytes(Convert.FromBase64String(Base64))
    End Function

    ''' <summary>
    ''' Replaces every pixel whose A, R, G and B each fall inside the inclusive range spanned by the
    ''' two source colours. For example, (255,200,0,0) and (255,255,50,50) match reds from 200 to
    ''' 255 with green and blue from 0 to 50.
    ''' </summary>
    Public Shared Function ChangeColor(Imagen As Image, FromColor1 As Color, FromColor2 As Color, ToColor As Color, Optional RespetarAlpha As Boolean = True) As Image

        If Imagen Is Nothing Then Return Nothing

        Dim MinA As Byte
        Dim MaxA As Byte
        Dim MinR As Byte
        Dim MaxR As Byte
        Dim MinG As Byte
        Dim MaxG As Byte
        Dim MinB As Byte
        Dim MaxB As Byte

        If FromColor1.A < FromColor2.A Then
            MinA = FromColor1.A
            MaxA = FromColor2.A
        Else
            MinA = FromColor2.A
            MaxA = FromColor1.A
        End If
        If FromColor1.R < FromColor2.R Then
            MinR = FromColor1.R
            MaxR = FromColor2.R
        Else
            MinR = FromColor2.R
            MaxR = FromColor1.R
        End If
        If FromColor1.G < FromColor2.G Then
            MinG = FromColor1.G
            MaxG = FromColor2.G
        Else
            MinG = FromColor2.G
            MaxG = FromColor1.G
        End If
        If FromColor1.B < FromColor2.B Then
            MinB = FromColor1.B
            MaxB = FromColor2.B
        Else
            MinB = FromColor2.B
            MaxB = FromColor1.B
        End If


        ' Works on a copy, so the caller's image is not modified.
        Dim Bitmap = New Bitmap(Imagen)

        'probar puntos de color en la imagen
        For x = 0 To Bitmap.Width - 1
            For y = 0 To Bitmap.Height - 1

                Dim a As Byte = Bitmap.GetPixel(x, y).A
                Dim r As Byte = Bitmap.GetPixel(x, y).R
                Dim g As Byte = Bitmap.GetPixel(x, y).G
                Dim b As Byte = Bitmap.GetPixel(x, y).B

                'sustituir color si hay coincidencia
                'verificamos los valores de pixel a, r, g y b
                If a >= MinA AndAlso a <= MaxA AndAlso
                    r >= MinR AndAlso r <= MaxR AndAlso
                    g >= MinG AndAlso g <= MaxG AndAlso
                    b >= MinB AndAlso b <= MaxB Then

                    Dim NewColor As Color = ToColor

                    ' When RespetarAlpha is set, each pixel keeps its own transparency and takes
                    ' only the RGB of ToColor.
                    If RespetarAlpha Then
                        NewColor = Color.FromArgb(a, ToColor.R, ToColor.G, ToColor.B)
                    End If

                    Bitmap.SetPixel(x, y, NewColor)

                End If
            Next

        Next

        Return Bitmap

    End Function
    ''' <summary>
    ''' Converts to gray by averaging the channels with integer division and keeps the alpha. For
    ''' example, (10,20,31) becomes 61\3=20 on every channel.
    ''' </summary>
    Public Shared Function ChangeToGrises(Imagen As Image) As Image
        If Imagen Is Nothing Then Return Nothing

        Dim Bitmap = New Bitmap(Imagen)

        'probar puntos de color en la imagen
        For x = 0 To Bitmap.Width - 1
            For y = 0 To Bitmap.Height - 1

                Dim a As Byte = Bitmap.GetPixel(x, y).A
                Dim r As Byte = Bitmap.GetPixel(x, y).R
                Dim g As Integer = Bitmap.GetPixel(x, y).G
                Dim b As Integer = Bitmap.GetPixel(x, y).B

                Dim Gris As Integer = (r + g + b) \ 3

                Dim grisColor = New Color
                grisColor = Color.FromArgb(a, Gris, Gris, Gris)

                Bitmap.SetPixel(x, y, grisColor)

            Next
        Next

        Return Bitmap
    End Function
    ''' <summary>
    ''' Scales the alpha channel by Opacidad and leaves the colours unchanged: 0.5 halves each
    ''' pixel's alpha, and 1 keeps it.
    ''' </summary>
    Public Shared Function ChangeOpacidad(Imagen As Image, Opacidad As Single) As Bitmap

        Dim BitmapOpacidad = New Bitmap(Imagen.Width, Imagen.Height)
        Using g As Graphics = Graphics.FromImage(BitmapOpacidad)
            Dim cm As ColorMatrix = New ColorMatrix()

            ' Matrix33 is the alpha-to-alpha entry of the otherwise identity colour matrix.
            cm.Matrix33 = Opacidad

            Using ia As New ImageAttributes()

                ia.SetColorMatrix(cm, ColorMatrixFlag.[Default], ColorAdjustType.Bitmap)
                g.DrawImage(Imagen,
                    New Rectangle(0, 0, BitmapOpacidad.Width, BitmapOpacidad.Height),
                    0,
                    0,
                    Imagen.Width,
                    Imagen.Height,
                    GraphicsUnit.Pixel,
                    ia)

            End Using
        End Using

        Return BitmapOpacidad

    End Function
End Class
End Namespace
