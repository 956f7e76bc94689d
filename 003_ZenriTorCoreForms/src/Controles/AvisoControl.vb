' A notice panel that shows an image beside a text label in one of two looks, normal or error,
' chosen by IsError. Every appearance setter stores its value and calls RefrescaControl, which
' applies the panel gradient, border, text colour and raw image for the active look, then calls
' ChangeEfecto, which may replace that image with a processed copy. Layout happens in
' ctrTexto_Resize: the label autosizes and wraps to fit the parent form's width, then the control
' resizes around it and centres itself horizontally. The _Dimensionando flag keeps that layout
' code from re-entering itself. Several inherited appearance properties are overridden to ignore
' assignments, so colours come only from the Normal/Error pairs.
Imports System.ComponentModel
Imports ZenriTor.Core.Enumeraciones
Imports ZenriTor.Core.Funciones
Imports DevComponents.DotNetBar

Namespace Controles
Public Class AvisoControl

  Public Sub New()
    InitializeComponent()
  End Sub

#Region "Enumeraciones"
  ''' <summary>
  ''' Ninguno leaves the raw image set by RefrescaControl as it is; the other two values make
  ''' ChangeEfecto replace it with a processed copy.
  ''' </summary>
  Enum TipoEfectosEnum
    Ninguno
    ChangeColor
    EscalaGrises
  End Enum
#End Region

#Region "Declaraciones"
  ''' <summary>
  ''' Each setting comes as a Normal/Error pair. RefrescaControl reads only the half that matches
  ''' _IsError, so a change to the inactive half shows nothing until IsError flips.
  ''' </summary>
  Private _BorderColorNormal As Color = Color.FromArgb(238, 147, 17)
  Private _BorderColorError As Color = Color.DarkRed
  Private _BackColor1Normal As Color = Color.FromArgb(255, 234, 179)
  Private _BackColor1Error As Color = Color.FromArgb(255, 106, 106)
  Private _BackColor2Normal As Color = Color.FromArgb(255, 224, 136)
  Private _BackColor2Error As Color = Color.FromArgb(200, 0, 0)
  Private _ForeColorNormal As Color = Color.Black
  Private _ForeColorError As Color = Color.White
  ''' <summary>
  ''' These default images are used as loaded; only images assigned through the properties pass
  ''' through Imágenes.Resize.
  ''' </summary>
  Private _ImagenNormal As Image = My.Resources.SymbolInformation_32
  Private _ImagenError As Image = My.Resources.SymbolError_32
  Private _IsError As Boolean = False
  Private _EfectoImagenNormal As TipoEfectosEnum = TipoEfectosEnum.ChangeColor
  Private _EfectoImagenError As TipoEfectosEnum = TipoEfectosEnum.ChangeColor
  Private _EfectoImagenColorNormal As Color = Color.Black
  Private _EfectoImagenColorError As Color = Color.White
  ''' <summary>
  ''' Set only while ctrTexto_Resize rearranges the layout, so the Resize events raised by its own
  ''' size changes return at once.
  ''' </summary>
  Private _Dimensionando As Boolean = False

#End Region

#Region "Propiedades"
  <Category("ZenriTor"),
   Description("Devuelve o establece el color del borde del control.")>
  Public Property BorderColorNormal() As Color
    Get
      Return _BorderColorNormal
    End Get
    Set(value As Color)
      _BorderColorNormal = value
      RefrescaControl()
    End Set
  End Property

  <Category("ZenriTor"),
   Description("Devuelve o establece el color del borde del control, en caso de error.")>
  Public Property BorderColorError() As Color
    Get
      Return _BorderColorError
    End Get
    Set(value As Color)
      _BorderColorError = value
      RefrescaControl()
    End Set
  End Property

  <Category("ZenriTor"),
   Description("Devuelve o establece el color superior del fondo del control.")>
  Public Property BackColor1Normal() As Color
    Get
      Return _BackColor1Normal
    End Get
    Set(value As Color)
      _BackColor1Normal = value
      RefrescaControl()
    End Set
  End Property

  <Category("ZenriTor"),
   Description("Devuelve o establece el color superior del fondo del control, en caso de error.")>
  Public Property BackColor1Error() As Color
    Get
      Return _BackColor1Error
    End Get
    Set(value As Color)
      _BackColor1Error = value
      RefrescaControl()
    End Set
  End Property

  <Category("ZenriTor"),
   Description("Devuelve o establece el color inferior del fondo del control.")>
  Public Property BackColor2Normal() As Color
    Get
      Return _BackColor2Normal
    End Get
    Set(value As Color)
      _BackColor2Normal = value
      RefrescaControl()
    End Set
  End Property

  <Category("ZenriTor"),
   Description("Devuelve o establece el color inferior del fondo del control, en caso de error.")>
  Public Property BackColor2Error() As Color
    Get
      Return _BackColor2Error
    End Get
    Set(value As Color)
      _BackColor2Error = value
      RefrescaControl()
    End Set
  End Property

  <Category("ZenriTor"),
   Description("Devuelve o establece el color del texto del control.")>
  Public Property ForeColorNormal() As Color
    Get
      Return _ForeColorNormal
    End Get
    Set(value As Color)
      _ForeColorNormal = value
      RefrescaControl()
    End Set
  End Property

  <Category("ZenriTor"),
   Description("Devuelve o establece el color del texto del control, en caso de error.")>
  Public Property ForeColorError() As Color
    Get
      Return _ForeColorError
    End Get
    Set(value As Color)
      _ForeColorError = value
      RefrescaControl()
    End Set
  End Property

  <Category("ZenriTor"),
   Description("Devuelve o establece la imagen del control.")>
  Public Property ImagenNormal() As Image
    Get
      Return _ImagenNormal
    End Get
    Set(value As Image)
      ' The getter returns whatever Imágenes.Resize produced at the Grande size, not necessarily
      ' the image that was assigned.
      _ImagenNormal = Imágenes.Resize(value, TamañosImagenEnum.Grande)
      RefrescaControl()
    End Set
  End Property

  <Category("ZenriTor"),
   Description("Devuelve o establece la imagen del control, en caso de error.")>
  Public Property ImagenError() As Image
    Get
      Return _ImagenError
    End Get
    Set(value As Image)
      _ImagenError = Imágenes.Resize(value, TamañosImagenEnum.Grande)
      RefrescaControl()
    End Set
  End Property

  <Category("ZenriTor"),
   Description("Devuelve o establece el valor que indica si el control se encuentra es estadode error.")>
  Public Property IsError As Boolean
    Get
      Return _IsError
    End Get
    Set(value As Boolean)
      ' Flipping this flag swaps every colour, the image and the image effect in a single refresh.
      _IsError = value
      RefrescaControl()
    End Set
  End Property

  <Category("ZenriTor"),
   Description("Especifica el efecto de la imagen del aviso.")>
  Public Property EfectoImagenNormal() As TipoEfectosEnum
    Get
      Return _EfectoImagenNormal
    End Get
    Set(value As TipoEfectosEnum)
      _EfectoImagenNormal = value
      RefrescaControl()
    End Set
  End Property

  <Category("ZenriTor"),
   Description("Especifica el efecto de la imagen del aviso, en caso de error.")>
  Public Property EfectoImagenError() As TipoEfectosEnum
    Get
      Return _EfectoImagenError
    End Get
    Set(value As TipoEfectosEnum)
      _EfectoImagenError = value
      RefrescaControl()
    End Set
  End Property

  <Category("ZenriTor"),
   Description("Especifica color para el efecto de la imagen del aviso.")>
  Public Property EfectoImagenColorNormal() As Color
    Get
      Return _EfectoImagenColorNormal
    End Get
    Set(value As Color)
      _EfectoImagenColorNormal = value
      RefrescaControl()
    End Set
  End Property

  <Category("ZenriTor"),
   Description("Especifica color para el efecto de la imagen del aviso, en caso de error.")>
  Public Property EfectoImagenColorError() As Color
    Get
      Return _EfectoImagenColorError
    End Get
    Set(value As Color)
      _EfectoImagenColorError = value
      RefrescaControl()
    End Set
  End Property
#End Region

#Region "Propiedades heredadas"
  <Category("ZenriTor"),
   Description("Devuelve o establece el texto del control."),
   Browsable(True)>
  Public Overrides Property [Text] As String
    Get
      ' The text is held by the inner label, whose Resize handler sizes this whole control.
      Return Me.ctrTexto.Text
    End Get
    Set(value As String)
      Me.ctrTexto.Text = value
    End Set
  End Property

  <Browsable(False)>
  Public Overrides Property AutoSize As Boolean
    Set(value As Boolean)
      ' Assignments are ignored, and the getter returns the default value, so designer or code
      ' settings cannot override the Normal/Error colours or the computed size.
      Exit Property
    End Set
    Get
      Return Nothing
    End Get
  End Property

  <Browsable(False)>
  Public Overrides Property BackColor As Color
    Set(value As Color)
      Exit Property
    End Set
    Get
      Return Nothing
    End Get
  End Property

  <Browsable(False)>
  Public Overrides Property ForeColor As Color
    Set(value As Color)
      Exit Property
    End Set
    Get
      Return Nothing
    End Get
  End Property

  <Browsable(False)>
  Public Overrides Property AllowDrop As Boolean
    Set(value As Boolean)
      Exit Property
    End Set
    Get
      Return False
    End Get
  End Property
#End Region

#Region "Métodos"
  ''' <summary>
  ''' With Ninguno nothing is assigned here, so the image already in ctrImagen stays. Called on its
  ''' own, it rebuilds from the stored image rather than from the image currently shown.
  ''' </summary>
  Public Sub ChangeEfecto()

    If IsError Then
      Select Case EfectoImagenError
        Case TipoEfectosEnum.EscalaGrises
          ctrImagen.Image = ChangeToGrises(ImagenError)
        Case TipoEfectosEnum.ChangeColor
          ' Passes the range from fully transparent black to opaque white, plus the effect colour,
          ' to ChangeColor.
          ctrImagen.Image = ChangeColor(ImagenError, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), EfectoImagenColorError, True)
      End Select
    Else
      Select Case EfectoImagenNormal
        Case TipoEfectosEnum.EscalaGrises
          ctrImagen.Image = ChangeToGrises(ImagenNormal)
        Case TipoEfectosEnum.ChangeColor
          ctrImagen.Image = ChangeColor(ImagenNormal, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), EfectoImagenColorNormal, True)
      End Select
    End If
  End Sub

  Private Sub AvisoControl_Resize(sender As Object, e As EventArgs) Handles Me.Resize
    If _Dimensionando Then Exit Sub
  End Sub

  ''' <summary>
  ''' Panel colours, image and text colour are always applied together from the same state, so the
  ''' look cannot mix normal and error values.
  ''' </summary>
  Private Sub RefrescaControl()
    If Not IsError Then
      With ctrPanel
        .Style.BackColor1.Color = BackColor1Normal
        .Style.BackColor2.Color = BackColor2Normal
        .Style.BorderColor.Color = BorderColorNormal
        ctrImagen.Image = ImagenNormal
      End With
      ctrTexto.ForeColor = ForeColorNormal
    Else
      With ctrPanel
        .Style.BackColor1.Color = BackColor1Error
        .Style.BackColor2.Color = BackColor2Error
        .Style.BorderColor.Color = BorderColorError
        ctrImagen.Image = ImagenError
      End With
      ctrTexto.ForeColor = ForeColorError
    End If
    ' Must come after the raw image is assigned above; called earlier, its result would be
    ' overwritten by the unprocessed image.
    ChangeEfecto()
  End Sub

  ''' <summary>
  ''' Reapplies colours and runs the label layout directly, since no size change may have occurred
  ''' to raise ctrTexto.Resize.
  ''' </summary>
  Public Overrides Sub Refresh()
    MyBase.Refresh()
    RefrescaControl()
    ctrTexto_Resize(ctrTexto, EventArgs.Empty)
  End Sub

  Private Sub ctrTexto_Resize(sender As Object, e As EventArgs) Handles ctrTexto.Resize
    ' Without a parent form there is no width to fit against, so layout waits until the control is
    ' placed on a form.
    If _Dimensionando Or Me.ParentForm Is Nothing Then Exit Sub

    Dim oPadding = 14

    _Dimensionando = True

    ' AutoSize plus Refresh lets the label measure its text before its width is compared.
    ctrTexto.AutoSize = True
    ctrTexto.Refresh()
    ' Example: client width 400, label Left 60, label Width 350: 60 + 350 + 28 = 438 exceeds 400 -
    ' 28 = 372. With ctrImagen.Left 10, the label is then capped at 400 - 28 - 60 - 10 = 302. A
    ' MaximumSize height of 0 leaves the height free, so the text wraps downward.
    If ctrTexto.Left + ctrTexto.Width + 2 * oPadding > ParentForm.ClientRectangle.Width - 2 * oPadding Then
      ctrTexto.MaximumSize = New Size(ParentForm.ClientRectangle.Width - 2 * oPadding - ctrTexto.Left - ctrImagen.Left, 0)
      ctrTexto.Width = ParentForm.ClientRectangle.Width - 2 * oPadding - ctrTexto.Left - ctrImagen.Left
    End If
    ' ctrImagen.Left is reused as the right margin, so the text sits between equal margins. There
    ' are 16 pixels above and below the label; a 45-pixel label gives a height of 77.
    Me.Size = New Size(ctrTexto.Left + ctrTexto.Width + ctrImagen.Left, ctrTexto.Height + (2 * 16))
    ' Continuing the example, the width is 60 + 302 + 10 = 372, so Left is (400 - 372) / 2 = 14.
    ' The "/" division gives a Double, which is rounded when it is assigned to Left.
    Me.Left = (ParentForm.ClientRectangle.Width - Me.Width) / 2
    ' The image is centred vertically after the height changes, since wrapped text can make the
    ' control taller than the image.
    ctrImagen.Top = (Me.Height - ctrImagen.Height) / 2

    _Dimensionando = False
  End Sub
#End Region
End Class
End Namespace
