' Prints rows of text fields to a printer, or renders them to a bitmap, laying each field out as a
' fixed-width run of characters. Callers fill Renglones with Renglón lists of Campo items, then
' call one of the Imprimir overloads or ImprimirToImage. Each of these sets the shared font,
' graphics and page state before DibujarRenglones runs, and clears it afterwards. DibujarRenglones
' evaluates each field's condition, handles special commands in the field text (logo, font change,
' fill line), and advances a vertical offset line by line. When printing on a page, it removes the
' rows already printed so that the next PrintPage call continues with the rest.
Imports System.Drawing
Imports System.Drawing.Printing
Imports System.Text.RegularExpressions

Namespace Funciones
Partial Public Class ImpresiónDirecta : Implements IDisposable

    ''' <summary>
    ''' Vertical offset from the top margin, in the units of the current graphics: millimetres when
    ''' printing, points when rendering an image. It is reset at the start of every page.
    ''' </summary>
    Private mDesplazamientoY As Long = 0
    ''' <summary>
    ''' Font used for drawing. Only the Imprimir and ImprimirToImage calls create it, and a
    ''' font-setting field replaces it partway through a run.
    ''' </summary>
    Private mFuente As Font = Nothing
    Private mPincel As New SolidBrush(Color.Black)
    ''' <summary>
    ''' Target surface for DibujarRenglones: either the print page graphics or the bitmap canvas.
    ''' </summary>
    Private mGráficos As Graphics = Nothing
    ''' <summary>
    ''' Last formatted text that was drawn.
    ''' </summary>
    Private mTextoRenglón As String = Nothing
    ''' <summary>
    ''' Current page arguments. DibujarRenglones needs them to read the margins and set
    ''' HasMorePages; they are Nothing when rendering to an image.
    ''' </summary>
    Private mArgumentosPágina As PrintPageEventArgs
    ''' <summary>
    ''' True only while printing to a paper size whose Kind is not zero; it enables page breaks.
    ''' </summary>
    Private mPaginar As Boolean = False
    Private mRenglones As New List(Of Renglón)
    Private mLogotipo As Image = Nothing
    ''' <summary>
    ''' Line width in characters. It is used as the field width when LongitudMáxima is -1, and as
    ''' the hard cut-off for every formatted line.
    ''' </summary>
    Private mCaracteresPorRenglón As Integer = 35
    Private mFontSize As Integer = 9
    Private mFontName As String = FontEstándar()
    ''' <summary>
    ''' Top margin in the current graphics units, added to every Y position.
    ''' </summary>
    Private mMargenSuperior As Single = 3

    Public Property Renglones As List(Of Renglón)
        Get
            Return Me.mRenglones
        End Get
        Set(value As List(Of Renglón))
            Me.mRenglones = value
        End Set
    End Property
    Public Property Logotipo As Image
        Get
            Return Me.mLogotipo
        End Get
        Set(value As Image)
            Me.mLogotipo = value
        End Set
    End Property
    Public Property CaracteresPorRenglón As Integer
        Get
            Return Me.mCaracteresPorRenglón
        End Get
        Set(value As Integer)
            Me.mCaracteresPorRenglón = value
        End Set
    End Property
    Public Property FontSize As Integer
        Get
            Return Me.mFontSize
        End Get
        Set(value As Integer)
            Me.mFontSize = value
        End Set
    End Property
    Public Property FontName As String
        Get
            Return Me.mFontName
        End Get
        Set(value As String)
            Me.mFontName = value
        End Set
    End Property
    Public Property MargenSuperior As String
        Get
            Return Me.mMargenSuperior
        End Get
        Set(value As String)
            Me.mMargenSuperior = value
        End Set
    End Property

    ''' <summary>
    ''' Releases the font, brush, graphics and logo, then drops the row list. After this the
    ''' instance cannot print, because mRenglones is Nothing.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Me.mFuente IsNot Nothing Then Me.mFuente.Dispose()
        If Me.mPincel IsNot Nothing Then Me.mPincel.Dispose()
        If Me.mGráficos IsNot Nothing Then Me.mGráficos.Dispose()
        If Me.mLogotipo IsNot Nothing Then Me.mLogotipo.Dispose()
        If Me.Logotipo IsNot Nothing Then Me.Logotipo.Dispose()

        Me.mFuente = Nothing
        Me.mPincel = Nothing
        Me.mGráficos = Nothing
        Me.mRenglones = Nothing
        Me.mLogotipo = Nothing
        Me.Logotipo = Nothing

        GC.Collect()
    End Sub

    Public Sub AgregaRenglón(ByVal Renglón As Renglón)
        Me.mRenglones.Add(Renglón)
    End Sub

    ''' <summary>
    ''' Builds the text of one field. The text is padded with CaracterDeRelleno to the field width
    ''' and aligned; then PosiciónX spaces are prepended and the result is cut to
    ''' CaracteresPorRenglón. Example with width 10, fill '*' and text "ABC": left alignment gives
    ''' "ABC*******", right alignment gives "*******ABC", and centred gives "****ABC***". Text
    ''' longer than the width is truncated.
    ''' </summary>
    Private Function FormatearCampo(Dato As Campo) As String
        Dim Texto As String = ""

        With Dato
            Dim LongitudÚtil As Integer = .LongitudMáxima
            ' A width of -1 means the field spans the whole line.
            If LongitudÚtil = -1 Then LongitudÚtil = Me.CaracteresPorRenglón
            Dim Relleno As String = New String(.CaracterDeRelleno, LongitudÚtil)

            Select Case .Alineación
                Case Campo.AlineaciónEnum.Izquierda
                    Texto = .Texto & Relleno
                    Texto = Left(Texto, LongitudÚtil)
                Case Campo.AlineaciónEnum.Centrada
                    ' Centring pads both sides with a full width of fill. It then skips half the
                    ' excess: with 10+3+10=23 characters and a width of 10, it skips
                    ' floor(13/2)=6, and Left keeps the next 10.
                    Texto = Relleno & .Texto & Relleno
                    Dim Y As Integer = CInt(Math.Floor((Texto.Length - LongitudÚtil) / 2))
                    Texto = Texto.Substring(Y)
                    Texto = Left(Texto, LongitudÚtil)
                Case Campo.AlineaciónEnum.Derecha
                    Texto = Relleno & .Texto
                    Texto = Right(Texto, LongitudÚtil)
            End Select

            ' Horizontal position is expressed in character cells, not graphics units, so all
            ' fields are drawn at X=0 and shifted by these spaces.
            Texto = New String(" "c, .PosiciónX) & Texto
            If Texto.Length > CaracteresPorRenglón Then Texto = Left(Texto, CaracteresPorRenglón)
        End With

        Return Texto
    End Function
    ''' <summary>
    ''' Prepares the instance for a new job: it forgets the logo reference without disposing it and
    ''' starts an empty row list.
    ''' </summary>
    Public Sub Inicializar()
        Me.Logotipo = Nothing
        Me.mRenglones = New List(Of Renglón)
    End Sub
    Public Sub Imprimir(Impresora As String, Optional Copias As Integer = 1)
        ' When ImprimirEnArchivo reports that it handled the job, nothing is sent to the printer.
        If Me.ImprimirEnArchivo(Impresora, Copias) Then Return

        Me.mFuente = New Font(Me.FontName, Me.FontSize, FontStyle.Regular)

        Dim Documento As New PrintDocument
        Documento.PrinterSettings.PrinterName = Impresora
        Documento.PrinterSettings.Copies = CShort(Copias)

        If Documento.PrinterSettings.IsValid Then
            ' StandardPrintController prints without showing the print status dialog.
            Documento.PrintController = New StandardPrintController()

            ' The handler is attached only for this Print call. Print raises PrintPage once per
            ' page until HasMorePages stays False.
            AddHandler Documento.PrintPage, AddressOf ImprimirPágina
            Documento.Print()
            RemoveHandler Documento.PrintPage, AddressOf ImprimirPágina
        Else
            ' An unknown or invalid printer name stops the job before anything is drawn.
            Throw New Exception(IMPRESORA_NO_ENCONTRADA())
        End If

        Me.mFuente.Dispose()
        Documento.Dispose()
        Me.mFuente = Nothing
        Documento = Nothing
    End Sub
    ''' <summary>
    ''' Prepares a PrintDocument on the default printer with the page handler attached, but does not
    ''' print it. The caller prints or previews it, and the font created here stays in mFuente until
    ''' Dispose.
    ''' </summary>
    Public Function Imprimir(Optional Copias As Integer = 1) As PrintDocument
        Me.mFuente = New Font(Me.FontName, Me.FontSize, FontStyle.Regular)

        Dim Documento As New PrintDocument
        With Documento
            .PrinterSettings.Copies = CShort(Copias)
            .PrintController = New StandardPrintController

            AddHandler .PrintPage, AddressOf ImprimirPágina
        End With

        Return Documento
    End Function
    ''' <summary>
    ''' Renders all rows onto a tall white canvas using point units, then copies the used area into
    ''' a bitmap sized to the content. No pagination applies.
    ''' </summary>
    Public Function ImprimirToImage() As Bitmap
        Me.mFuente = New Font(Me.FontName, Me.FontSize, FontStyle.Regular)

        Dim Área As RectangleF = New Rectangle(0, 0, 350, 10000)

        'Create a new bitmap.
        Dim Lienzo As New Bitmap(CInt(Math.Floor(Área.Width)), CInt(Math.Floor(Área.Height)))
        Dim GráficosLienzo As Graphics = Graphics.FromImage(Lienzo)
        GráficosLienzo.Clear(Color.White)

        ' Make the units be printer points.
        GráficosLienzo.PageUnit = GraphicsUnit.Point

        'Draw the Text on the Bitmap.
        Me.mGráficos = GráficosLienzo
        Me.mArgumentosPágina = Nothing
        Me.mPaginar = False
        Dim Tamaño As Point = DibujarRenglones()

        ' DibujarRenglones returns its size in points, which is converted to pixels with DPI/72.
        ' For example, 200 pt at 96 DPI gives 266 px. The canvas is drawn at the top-left, and
        ' whatever lies beyond the new size is cut off.
        Dim Imagen As New Bitmap(CInt(Math.Floor(Tamaño.X * GráficosLienzo.DpiX / 72)), CInt(Tamaño.Y * GráficosLienzo.DpiY / 72))
        Dim GráficosImagen As Graphics = Graphics.FromImage(Imagen)
        GráficosImagen.Clear(Color.White)
        GráficosImagen.PageUnit = GraphicsUnit.Point

        GráficosImagen.DrawImage(Lienzo, New Point(0, 0))

        GráficosImagen.Dispose()
        GráficosLienzo.Dispose()
        Me.mGráficos = Nothing
        Me.mFuente.Dispose()
        Me.mFuente = Nothing
        Lienzo.Dispose()

        Return Imagen
    End Function

    ''' <summary>
    ''' PrintPage handler. Because it sets millimetre units, MargenSuperior and line heights are
    ''' read in millimetres while printing. PaperSize.Kind zero is the custom size, which prints
    ''' without page breaks.
    ''' </summary>
    Private Sub ImprimirPágina(sender As Object, ByVal e As PrintPageEventArgs)
        e.Graphics.PageUnit = GraphicsUnit.Millimeter

        Me.mGráficos = e.Graphics
        Me.mArgumentosPágina = e
        Me.mPaginar = CUInt(e.PageSettings.PaperSize.Kind) <> 0

        DibujarRenglones()
    End Sub

    ''' <summary>
    ''' Draws every row starting at the top margin. Returns the widest measured line and the
    ''' final Y position, in the units of the current graphics.
    ''' </summary>
    Private Function DibujarRenglones() As Point
        ' Every page restarts at the top margin. Rows printed on earlier pages have already been
        ' removed from the list.
        Me.mDesplazamientoY = 0

        Dim AnchoMáximo As Integer = 0

        Dim RenglonesProcesados As Integer = 0
        For Each Fila As Renglón In Me.Renglones

            Dim PuedeImprimir As Boolean = True
            Dim AlgunCampoValido As Boolean = False

            ' Fields of one row are drawn at the same Y. PuedeImprimir is reset for every field,
            ' so only the last field processed decides whether a font-setting field suppresses the
            ' line advance.
            For Each Dato As Campo In Fila

                PuedeImprimir = True

                ' A field with no condition is always drawn and counts as content for the row.
                If Dato.Condición = FuncionesBase.TextoVacío Then
                    AlgunCampoValido = True
                Else
                    Dim Cumple As Boolean = False

                    Try
                        Dim Operador As String = OPERADOR_IGUAL()

                        ' The operators are checked in this order so that ">=" and "<=" are found
                        ' before "=" and the single-character comparisons. The first operator
                        ' found is then the one compared.
                        If True = Dato.Condición.Contains(OPERADOR_MAYOR_IGUAL()) Then
                            Operador = OPERADOR_MAYOR_IGUAL()
                        ElseIf True = Dato.Condición.Contains(OPERADOR_MENOR_IGUAL()) Then
                            Operador = OPERADOR_MENOR_IGUAL()
                        ElseIf True = Dato.Condición.Contains(OPERADOR_IGUAL()) Then
                            Operador = OPERADOR_IGUAL()
                        ElseIf True = Dato.Condición.Contains(OPERADOR_DIFERENTE()) Then
                            Operador = OPERADOR_DIFERENTE()
                        ElseIf True = Dato.Condición.Contains(OPERADOR_MAYOR_QUE()) Then
                            Operador = OPERADOR_MAYOR_QUE()
                        ElseIf True = Dato.Condición.Contains(OPERADOR_MENOR_QUE()) Then
                            Operador = OPERADOR_MENOR_QUE()
                        Else
                            Operador = OPERADOR_IGUAL()
                        End If

                        ' Condición is rewritten into a local copy. The operator found first,
                        ' in the order checked above, is used. The split below then needs a '|'
                        ' separator between the two sides.
                        Dim CondiciónSeparada As String = Dato.Condición.Replace(Operador, CARACTER_REEMPLAZO_CONDICION())
                        Dim ExpresiónIzquierda As String = CondiciónSeparada.Split("|"c)(0)
                        Dim ExpresiónDerecha As String = CondiciónSeparada.Split("|"c)(1)
                        ' Each side is evaluated separately, and the resulting objects are
                        ' compared with late-bound operators.
                        Dim ValorIzquierdo As Object = Evaluaciones.Evaluar(ExpresiónIzquierda, Nothing).Resultado
                        Dim ValorDerecho As Object = Evaluaciones.Evaluar(ExpresiónDerecha, Nothing).Resultado

                        Select Case Operador
                            Case OPERADOR_MAYOR_IGUAL()
                                Cumple = (ValorIzquierdo >= ValorDerecho)
                            Case OPERADOR_MENOR_IGUAL()
                                Cumple = (ValorIzquierdo <= ValorDerecho)
                            Case OPERADOR_IGUAL()
                                Cumple = (ValorIzquierdo = ValorDerecho)
                            Case OPERADOR_DIFERENTE()
                                Cumple = (ValorIzquierdo <> ValorDerecho)
                            Case OPERADOR_MAYOR_QUE()
                                Cumple = (ValorIzquierdo > ValorDerecho)
                            Case OPERADOR_MENOR_QUE()
                                Cumple = (ValorIzquierdo < ValorDerecho)
                            Case Else
                                Cumple = False
                        End Select

                        ValorIzquierdo = Nothing
                        ValorDerecho = Nothing

                    Catch ex As Exception

                    End Try

                    If Cumple = True Then
                        AlgunCampoValido = True
                    Else
                        ' A field whose condition fails is not drawn, and it does not mark the row
                        ' as having content.
                        Continue For
                    End If
                End If

                Dim Texto As String

                If Dato.Texto.ToUpper = FuncionesBase.LOGOTIPO() Then
                    If Me.Logotipo IsNot Nothing Then
                        Try
                            ' The logo uses PosiciónX as a graphics coordinate (mm or points),
                            ' unlike text fields, where it counts characters.
                            Me.mGráficos.DrawImage(Me.Logotipo, New Point(Dato.PosiciónX, CInt(Me.PosiciónY())))
                        Catch ex As Exception

                        End Try
                    End If
                ElseIf Dato.Texto.ToUpper.StartsWith(CONFIGURA_FUENTE()) Then
                    ' After the command prefix is removed, the rest is split into up to three
                    ' items: bold, italic and size. Bold and italic are on only when they equal
                    ' Cierto() after trimming and upper-casing.
                    Dim Cfgs = Regex.Replace(Dato.Texto, CONFIGURA_FUENTE(), FuncionesBase.TextoVacío, RegexOptions.IgnoreCase).Split(New String() {FuncionesBase.CARACTER_SEPARADOR_LISTA}, StringSplitOptions.RemoveEmptyEntries)

                    Dim ModifNegrita As Boolean = False
                    Dim ModifItálica As Boolean = False

                    If Cfgs.Count >= 3 Then
                        ModifNegrita = Cfgs(0).ToUpper.Trim = Cierto()
                        ModifItálica = Cfgs(1).ToUpper.Trim = Cierto()
                        ' Setting the FontSize property lasts beyond this field, so later fonts
                        ' and later print calls use the new size.
                        FontSize = CInt(Cfgs(2))
                    ElseIf Cfgs.Count >= 2 Then
                        ModifNegrita = Cfgs(0).ToUpper.Trim = Cierto()
                        ModifItálica = Cfgs(1).ToUpper.Trim = Cierto()
                    ElseIf Cfgs.Count >= 1 Then
                        ModifNegrita = Cfgs(0).ToUpper.Trim = Cierto()
                    End If

                    Dim fs As FontStyle = FontStyle.Regular
                    If ModifNegrita Then fs = fs Or FontStyle.Bold
                    If ModifItálica Then fs = fs Or FontStyle.Italic

                    If Me.mFuente IsNot Nothing Then Me.mFuente.Dispose()
                    Me.mFuente = New Font(Me.FontName, Me.FontSize, fs)

                    ' A font command draws nothing, and when it is the last field in the row it
                    ' keeps the row from advancing.
                    PuedeImprimir = False
                ElseIf Dato.Texto.ToUpper.StartsWith(RELLENAR_CAMPOS_VACÍOS()) Then
                    Texto = Regex.Replace(Dato.Texto, RELLENAR_CAMPOS_VACÍOS(), FuncionesBase.TextoVacío, RegexOptions.IgnoreCase)

                    ' The field is rewritten in place. What remains after the prefix becomes the
                    ' text, and its first character becomes the fill, across the full width. For
                    ' example, a remainder of "-" with 35 characters per line gives 35 dashes.
                    Dato.Texto = Texto
                    Dato.LongitudMáxima = -1
                    Dato.CaracterDeRelleno = CChar(Texto)
                    Dato.Alineación = Campo.AlineaciónEnum.Izquierda

                    Me.mTextoRenglón = FormatearCampo(Dato)
                    Me.mGráficos.DrawString(Me.mTextoRenglón, Me.mFuente, Me.mPincel, 0, CSng(Me.PosiciónY()), New StringFormat)
                    Me.AnotarTexto(Me.mTextoRenglón)
                    Dim AnchoRenglón As Integer = CInt(Me.mGráficos.MeasureString(Me.mTextoRenglón, Me.mFuente).Width)
                    If AnchoRenglón > AnchoMáximo Then AnchoMáximo = AnchoRenglón
                Else
                    Me.mTextoRenglón = FormatearCampo(Dato)
                    Me.mGráficos.DrawString(Me.mTextoRenglón, Me.mFuente, Me.mPincel, 0, CSng(Me.PosiciónY()), New StringFormat)
                    Me.AnotarTexto(Me.mTextoRenglón)
                    Dim AnchoRenglón As Integer = CInt(Me.mGráficos.MeasureString(Me.mTextoRenglón, Me.mFuente).Width)
                    If AnchoRenglón > AnchoMáximo Then AnchoMáximo = AnchoRenglón
                End If

            Next Dato

            RenglonesProcesados += 1

            ' The offset advances only when some field was drawable and the last field was not a
            ' font command. A row whose conditions all fail takes no vertical space.
            If PuedeImprimir Then
                If AlgunCampoValido Then
                    Me.SiguienteRenglón()
                End If
            End If

            If Me.mPaginar Then
                ' The millimetre Y is converted to hundredths of an inch, the unit of
                ' MarginBounds, and compared with 1.5 inches above the bottom margin. For example,
                ' 254 mm becomes 1000.
                If Me.PosiciónY() * 100 / 25.4 > (Me.mArgumentosPágina.MarginBounds.Bottom - 150) Then
                    ' Rows already printed are removed from the list itself, so the next PrintPage
                    ' call starts at the first unprinted row.
                    Me.mRenglones.RemoveRange(0, RenglonesProcesados)
                    Me.mArgumentosPágina.HasMorePages = True
                    Me.mDesplazamientoY = 0

                    Return New Point(AnchoMáximo, CInt(Me.PosiciónY()))
                End If
            End If

        Next Fila

        Return New Point(AnchoMáximo, CInt(Me.PosiciónY()))
    End Function

    Private Sub SiguienteRenglón()
        Me.AnotarSalto()
        Me.mTextoRenglón = ""
        ' The offset is a Long, so each line height is rounded to whole units; a height of 3.6 mm,
        ' for example, adds 4.
        Me.mDesplazamientoY = CLng(Me.mDesplazamientoY + Me.mFuente.GetHeight(Me.mGráficos))
    End Sub
    Private Function PosiciónY() As Single
        Return Me.mMargenSuperior + Me.mDesplazamientoY
    End Function

    ''' <summary>
    ''' One text item on a line, with its alignment, character position, width, fill character and
    ''' an optional display condition.
    ''' </summary>
    Public Class Campo
        ''' <summary>
        '''   Alineación del texto dentro del contenedor.
        ''' </summary>
        ''' <remarks></remarks>
        Public Enum AlineaciónEnum
            ''' <summary>
            '''   El texto es alineado a la izquierda.
            ''' </summary>
            ''' <remarks></remarks>
            Izquierda = 0
            ''' <summary>
            '''   El texto es centrado.
            ''' </summary>
            ''' <remarks></remarks>
            Centrada = 1
            ''' <summary>El mismo valor que Centrada (nombre con que lo usan los programas).</summary>
            Centro = Centrada
            ''' <summary>
            '''   El texto es alineado a la derecha.
            ''' </summary>
            ''' <remarks></remarks>
            Derecha = 2
        End Enum

        Private mAlineación As AlineaciónEnum = AlineaciónEnum.Izquierda
        Private mPosiciónX As Integer = 0
        ''' <summary>
        ''' -1 makes the field as wide as the line.
        ''' </summary>
        Private mLongitudMáxima As Integer = -1
        Private mTexto As String = FuncionesBase.TextoVacío
        Private mCaracterDeRelleno As Char = " "c
        ''' <summary>
        ''' An empty condition means the field is always shown. Otherwise it holds one comparison of
        ''' two expressions.
        ''' </summary>
        Private mCondición As String = FuncionesBase.TextoVacío

        ''' <summary>
        '''   Obtiene o establece la alineación del texto.
        ''' </summary>
        ''' <value>Default: Left</value>
        ''' <returns></returns>
        ''' <remarks></remarks>
        Public Property Alineación As AlineaciónEnum
            Get
                Return Me.mAlineación
            End Get
            Set(value As AlineaciónEnum)
                Me.mAlineación = value
            End Set
        End Property
        Public Property PosiciónX As Integer
            Get
                Return Me.mPosiciónX
            End Get
            Set(value As Integer)
                Me.mPosiciónX = value
            End Set
        End Property

        Public Property LongitudMáxima As Integer
            Get
                Return Me.mLongitudMáxima
            End Get
            Set(value As Integer)
                Me.mLongitudMáxima = value
            End Set
        End Property
        Public Property Texto As String
            Get
                Return Me.mTexto
            End Get
            Set(value As String)
                Me.mTexto = value
            End Set
        End Property
        Public Property CaracterDeRelleno As Char
            Get
                Return Me.mCaracterDeRelleno
            End Get
            Set(value As Char)
                Me.mCaracterDeRelleno = value
            End Set
        End Property

        Public Property Condición As String
            Get
                Return Me.mCondición
            End Get
            Set(value As String)
                Me.mCondición = value
            End Set
        End Property

    End Class

    ''' <summary>
    ''' One printed line, made of fields drawn at the same vertical position.
    ''' </summary>
    Public Class Renglón : Inherits List(Of Campo)

    End Class

End Class
End Namespace
