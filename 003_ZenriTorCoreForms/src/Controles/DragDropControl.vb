''' <summary>
''' Control de cargar archivos.
''' </summary>
''' <remarks></remarks>
Imports System.IO
Imports System.ComponentModel

Namespace Controles
''' <summary>
''' A Windows Forms user control lets the user pick one file of a configured extension, either by
''' dragging it onto the panel or its file label or by choosing it with the button's open-file
''' dialog. Setting ExtensiónArchivo normalizes the extension and updates the title, the file label
''' and its symbol. The drag handlers and the button all end in CargarArchivo, which checks the file
''' again, fills the shared _Archivo record, shows the size in kilobytes and raises ArchivoCargado.
''' Listeners then read the result through InformaciónArchivo.
''' </summary>
<ToolboxBitmap("C:\ZenriTor\Core\2020\ZenriTor.Core.Forms\ToolBoxBitmaps\DragDropControl.bmp")> Public Class DragDropControl

    ''' <summary>
    ''' Result of the last load: whether the file passed the checks, its size in kilobytes rounded
    ''' to two decimals, and its full path.
    ''' </summary>
    Public Class ArchivoStruct
        Public FormatoCorrecto As Boolean
        Public Tamaño As Decimal
        Public Archivo As String
    End Class

    ''' <summary>
    ''' Kept without a dot and in upper case, because every check compares it against "." plus the
    ''' file's upper-cased extension.
    ''' </summary>
    Private _ExtensiónArchivo As String = "XML"
    <Category("ZenriTor")> _
    <Description("Devuelve o establece el tipo de archivo a cargar.")> _
    Public Property ExtensiónArchivo() As String
        Get
            Return _ExtensiónArchivo
        End Get
        Set(ByVal Value As String)
            Dim ExtTemp As String
            'En las etiquetas se intercambia esta cadena con la operación de cargar
            'En primer lugar eliminamos los puntos
            ExtTemp = Value
            ' For example ".xml" or "xml" both become "XML", so a dropped "datos.Xml" matches as
            ' ".XML" = "." & "XML".
            ExtTemp = ExtTemp.Replace(".", "")
            ExtTemp = ExtTemp.ToUpper
            _ExtensiónArchivo = ExtTemp
            'Cambiamos la etiqueta y el símbolo
            ctrTítulo.Text = "Arrastra y suelta el archivo " & ExtTemp & " que deseas cargar"
            ctrArchivo.Text = "Archivo " & ExtTemp
            ' Only the symbol depends on the extension group; any extension not listed gets the
            ' generic file symbol in Case Else.
            Select Case ExtTemp
                Case "XLS"
                    ctrArchivo.Symbol = ChrW(CInt("&Hf1c3"))
                Case "BMP", "JPG", "ICO", "TIFF"
                    ctrArchivo.Symbol = ChrW(CInt("&Hf1c5"))
                Case "", "WAV", "MP3", "MID"
                    ctrArchivo.Symbol = ChrW(CInt("&Hf1c7"))
                Case "XML"
                    ctrArchivo.Symbol = ChrW(CInt("&Hf1c9"))
                Case "PDF"
                    ctrArchivo.Symbol = ChrW(CInt("&Hf1c1"))
                Case "AVI", "MPEG"
                    ctrArchivo.Symbol = ChrW(CInt("&Hf1c8"))
                Case Else
                    'Si no identificamos más extensiones, ponemos el símbolo de archivo general
                    ctrArchivo.Symbol = ChrW(CInt("&Hf016"))
            End Select
        End Set
    End Property

    ''' <summary>
    ''' Starts as an empty record with FormatoCorrecto False until CargarArchivo runs.
    ''' </summary>
    Private _Archivo As New ArchivoStruct
    <Category("ZenriTor")> _
    <Description("Devuelve la información del archivo cargado.")> _
    <Browsable(False)> _
    Public ReadOnly Property InformaciónArchivo() As ArchivoStruct
        Get
            ' Returns the current instance itself; a successful load replaces it with a new
            ' object, while a failed load changes the current object in place.
            Return _Archivo
        End Get
    End Property

    <Category("ZenriTor")> _
    <Description("Devuelve o establece el color de fondo de los paneles.")> _
    Public Property PanelesBackColor() As Color
        Get
            ' The getter reads only BackColor1, which matches as long as the setter below is used,
            ' since it writes the same color to both gradient stops.
            Return ctrPanelDragDrop.Style.BackColor1.Color
        End Get
        Set(ByVal Value As Color)
            ctrPanelDragDrop.Style.BackColor1.Color = Value
            ctrPanelDragDrop.Style.BackColor2.Color = Value
        End Set
    End Property

    Private _LabelsForeColor As Color = Color.Black
    <Category("ZenriTor")> _
    <Description("Devuelve o establece el color de la fuente de las etiquetas.")> _
    Public Property LabelsForeColor() As Color
        Get
            Return _LabelsForeColor
        End Get
        Set(ByVal Value As Color)
            ' Applies only to the title and size labels; the file label has its own color through
            ' ArchivoForeColor.
            _LabelsForeColor = Value
            ctrTítulo.ForeColor = _LabelsForeColor
            ctrTamaño.ForeColor = _LabelsForeColor
        End Set
    End Property

    <Category("ZenriTor")> _
    <Description("Devuelve o establece el color de la fuente de la información del archivo")> _
    Public Property ArchivoForeColor() As Color
        Get
            Return ctrArchivo.ForeColor
        End Get
        Set(ByVal Value As Color)
            ctrArchivo.ForeColor = Value
        End Set
    End Property

    <Category("ZenriTor")> _
    <Description("Devuelve o establece la tabla de colores del botón.")> _
    Public Property BotónColorTable() As DevComponents.DotNetBar.eButtonColor
        Get
            Return ctrCargar.ColorTable
        End Get
        Set(ByVal Value As DevComponents.DotNetBar.eButtonColor)
            ctrCargar.ColorTable = Value
        End Set
    End Property

    <Category("ZenriTor")> _
    <Description("Devuelve o establece el color del símbolo del botón.")> _
    Public Property BotónSymbolColor() As Color
        Get
            Return ctrCargar.SymbolColor
        End Get
        Set(ByVal Value As Color)
            ctrCargar.SymbolColor = Value
        End Set
    End Property

    <Category("ZenriTor")> _
    <Description("Devuelve o establece el texto del botón.")> _
    Public Property BotónText() As String
        Get
            Return ctrCargar.Text
        End Get
        Set(ByVal Value As String)
            ctrCargar.Text = Value
        End Set
    End Property

    <Category("ZenriTor")> _
    <Description("Devuelve o establece el color de la fuente del botón.")> _
    Public Property BotónTextColor() As Color
        Get
            Return ctrCargar.TextColor
        End Get
        Set(ByVal Value As Color)
            ctrCargar.TextColor = Value
        End Set
    End Property

    <Category("ZenriTor")> _
    <Description("Devuelve o establece la visibilidad del botón.")> _
    Public Property BotónVisible() As Boolean
        Get
            Return ctrCargar.Visible
        End Get
        Set(ByVal Value As Boolean)
            ctrCargar.Visible = Value
        End Set
    End Property

    <Category("ZenriTor")> _
    <Description("Devuelve o establece el texto del título.")> _
    Public Property TítuloText() As String
        Get
            Return ctrTítulo.Text
        End Get
        Set(ByVal Value As String)
            ctrTítulo.Text = Value
        End Set
    End Property

    <Category("ZenriTor")> _
    <Description("Devuelve o establece la visibilidad del título.")> _
    Public Property TítuloVisible() As Boolean
        Get
            Return ctrTítulo.Visible
        End Get
        Set(ByVal Value As Boolean)
            ctrTítulo.Visible = Value
        End Set
    End Property

    ''' <summary>
    ''' Raised after every CargarArchivo call, including failed ones, so handlers must check
    ''' InformaciónArchivo.FormatoCorrecto.
    ''' </summary>
    Public Event ArchivoCargado(ByVal sender As Object)

    ''' <summary>
    ''' Also handles ctrArchivo so that dragging over the inner label is accepted like the panel;
    ''' when the data is not a file drop, the effect is left unchanged.
    ''' </summary>
    Private Sub ctrPanelDragDrop_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ctrPanelDragDrop.DragEnter, ctrArchivo.DragEnter
        'Para saber si se permite, comprobamos si el archivo tiene la extensión indicada
        Dim files() As String
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            files = e.Data.GetData(DataFormats.FileDrop)
            ' Exactly one file with the configured extension gives the Copy cursor; several files
            ' or another extension show None.
            If files.Count = 1 AndAlso My.Computer.FileSystem.GetFileInfo(files(0)).Extension.ToUpper = "." & ExtensiónArchivo Then
                e.Effect = DragDropEffects.Copy
            Else
                e.Effect = DragDropEffects.None
            End If
        End If
    End Sub

    ''' <summary>
    ''' The same single-file and extension test runs again here, and CargarArchivo then also checks
    ''' that the file exists.
    ''' </summary>
    Private Sub ctrPanelDragDrop_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles ctrPanelDragDrop.DragDrop, ctrArchivo.DragDrop
        'Para saber si es válido el archivo
        Dim files() As String
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            files = e.Data.GetData(DataFormats.FileDrop)
            'Si tiene la extensión indicada
            If files.Count = 1 AndAlso My.Computer.FileSystem.GetFileInfo(files(0)).Extension.ToUpper = "." & ExtensiónArchivo Then
                CargarArchivo(files(0))
            End If
        End If
    End Sub

    Private Sub ctrCargar_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCargar.Click
        'Desplegar el ventana para seleccionar el archivo
        ctrOpenFileDialog.InitialDirectory = "c:\\"
        ' With ExtensiónArchivo "PDF" the filter becomes "Archivo PDF(*.pdf)|*.pdf", limiting the
        ' dialog to that extension.
        ctrOpenFileDialog.Filter = "Archivo " & ExtensiónArchivo & "(*." & ExtensiónArchivo.ToLower & ")|*." & ExtensiónArchivo.ToLower
        ' Restores the application's current directory after the dialog closes.
        ctrOpenFileDialog.RestoreDirectory = True
        ctrOpenFileDialog.Title = ExtensiónArchivo & " a cargar"
        ' Cancelling the dialog loads nothing and raises no event.
        If ctrOpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            CargarArchivo(ctrOpenFileDialog.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Public so callers can load a path directly; it repeats every check itself instead of relying
    ''' on the drag or dialog filters.
    ''' </summary>
    Public Sub CargarArchivo(ByVal Archivo As String)
        Dim Tamaño As Decimal
        'Comprobamos que el archivo existe y tiene la extensión indicada
        If Archivo <> "" AndAlso File.Exists(Archivo) AndAlso My.Computer.FileSystem.GetFileInfo(Archivo).Extension.ToUpper = "." & ExtensiónArchivo Then
            'El peso en Kb
            Tamaño = Math.Round(CDec(CDbl(My.Computer.FileSystem.GetFileInfo(Archivo).Length & "") / CDbl(1024) & ""), 2, MidpointRounding.AwayFromZero)
            ctrTamaño.Text = Tamaño & " Kb."
            ' A new record is created so the fields are filled on a fresh object.
            _Archivo = New ArchivoStruct
            With _Archivo
                .FormatoCorrecto = True
                .Tamaño = Tamaño
                .Archivo = Archivo
            End With
        Else
            'En caso de error
            With _Archivo
                .FormatoCorrecto = False
                .Tamaño = Nothing
                .Archivo = ""
            End With
            ctrTamaño.Text = ""
        End If
        ' Runs after either branch, with the control itself as sender.
        RaiseEvent ArchivoCargado(Me)
    End Sub

End Class
End Namespace
