' Keeps process-wide branding assets (background, icons, images, notification symbols, logos) and
' a style configuration read from XML, all as shared state that any form can read or replace.
' Setting ArchivoEstilo, or calling InicializaEstilo with XML text, loads the document. The root
' node's attributes configure the DotNetBar StyleManager, and each child node becomes an entry in
' the Estilo dictionary. Attribute values pass through GetSpecialValue, which turns tagged strings
' such as "CInt(5)" into typed values. GetEstiloValue then reads single values back from Estilo.
Imports System.Drawing.Imaging
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Funciones.XML
Imports System.Drawing.Drawing2D
Imports ZenriTor.Core.Funciones.Formularios

Public Class ImagenCorporativa


  ''' <summary>
  ''' Loaded from the project resources when the class is first used; the setter swaps the shared
  ''' reference for every caller.
  ''' </summary>
  Private Shared _BackgroundImagen As Image = My.Resources.BackgroundFormularios
  Public Shared Property BackgroundImagen() As Image
    Get
      Return _BackgroundImagen
    End Get
    Set(value As Image)
      _BackgroundImagen = value
    End Set
  End Property


  Private Shared _DesktopIcon As Icon = My.Resources.Icono
  Public Shared Property DesktopIcon() As Icon
    Get
      Return _DesktopIcon
    End Get
    Set(value As Icon)
      _DesktopIcon = value
    End Set
  End Property


  Private Shared _DesktopImage16 As Image = My.Resources.ZenriTor_16
  Public Shared Property DesktopImage16() As Image
    Get
      Return _DesktopImage16
    End Get
    Set(value As Image)
      _DesktopImage16 = value
    End Set
  End Property


  Private Shared _DesktopImage32 As Image = My.Resources.ZenriTor_32
  Public Shared Property DesktopImage32() As Image
    Get
      Return _DesktopImage32
    End Get
    Set(value As Image)
      _DesktopImage32 = value
    End Set
  End Property


  ''' <summary>
  ''' An empty string means no style file, so InicializaEstilo skips loading unless XML text is
  ''' passed to it directly.
  ''' </summary>
  Private Shared _ArchivoEstilo As String = ""
  Public Shared Property ArchivoEstilo() As String
    Get
      Return _ArchivoEstilo
    End Get
    Set(value As String)
      _ArchivoEstilo = value
      ' Assigning the property applies the style at once; assigning "" runs InicializaEstilo but
      ' changes nothing, because both inputs are empty.
      InicializaEstilo()
    End Set
  End Property


  Private Shared _NotificacionesImagen As Image = My.Resources.Ayuda_16
  Public Shared Property NotificacionesImagen() As Image
    Get
      Return _NotificacionesImagen
    End Get
    Set(value As Image)
      _NotificacionesImagen = value
    End Set
  End Property


  Private Shared _NotificacionesSymbol As String = "&Hf06a"
  Public Shared Property NotificacionesSymbol() As String
    Get
      Return _NotificacionesSymbol
    End Get
    Set(value As String)
      _NotificacionesSymbol = value
    End Set
  End Property


  Private Shared _NotificacionesErrorImagen As Image = My.Resources.Eliminar2_16
  Public Shared Property NotificacionesErrorImagen() As Image
    Get
      Return _NotificacionesErrorImagen
    End Get
    Set(value As Image)
      _NotificacionesErrorImagen = value
    End Set
  End Property


  Private Shared _NotificacionesErrorSymbol As String = "&Hf057"
  Public Shared Property NotificacionesErrorSymbol() As String
    Get
      Return _NotificacionesErrorSymbol
    End Get
    Set(value As String)
      _NotificacionesErrorSymbol = value
    End Set
  End Property


  Private Shared _Logotipo As Image = Nothing
  Public Shared Property Logotipo() As Image
    Get
      Return _Logotipo
    End Get
    Set(value As Image)
      _Logotipo = value
    End Set
  End Property


  Private Shared _LogotipoMarcaAgua As Image = Nothing
  Public Shared Property LogotipoMarcaAgua() As Image
    Get
      Return _LogotipoMarcaAgua
    End Get
    Set(value As Image)
      _LogotipoMarcaAgua = value
    End Set
  End Property


  ''' <summary>
  ''' Non-empty XMLEstilo wins over ArchivoEstilo. If neither is set, or the document has no nodes,
  ''' StyleManager and Estilo keep their current contents.
  ''' </summary>
  Public Shared Sub InicializaEstilo(Optional XMLEstilo As String = "")
    If ArchivoEstilo <> "" OrElse XMLEstilo <> "" Then
      Dim m As New Core.Funciones.XML
      If XMLEstilo <> "" Then
        m.LeerXML(XMLEstilo)
      Else
        m.Leer(ArchivoEstilo)
      End If
      ' Only the first top-level node is used: its attributes set the global style, and its child
      ' nodes fill Estilo.
      If m.Nodos.Count > 0 Then
        ' Defaults for attributes the root node omits; pt stays Nothing, which for a Color
        ' structure is Color.Empty.
        Dim pe As eStyle = eStyle.Metro
        Dim pt As Color = Nothing
        Dim pc As Color = Color.FromArgb(240, 240, 240)
        Dim pb As Color = Color.FromArgb(240, 240, 240)
        For Each a In m.Nodos(0).Atributos
          Select Case a.Nombre
            Case "Estilo" : pe = CType(GetSpecialValue(a.Valor), eStyle)
            ' The three color attributes must use a form that GetSpecialValue turns into a Color
            ' (ColorRGB, ColorARGB or ColorInt), or the assignment fails.
            Case "TintColor" : pt = GetSpecialValue(a.Valor)
            Case "CanvasColor" : pc = GetSpecialValue(a.Valor)
            Case "BaseColor" : pb = GetSpecialValue(a.Valor)
          End Select
        Next
        StyleManager.Style = pe
        StyleManager.ColorTint = pt
        StyleManager.MetroColorGeneratorParameters = New DevComponents.DotNetBar.Metro.ColorTables.MetroColorGeneratorParameters(pc, pb)
        Estilo.Clear()
        ' Each child node becomes one entry keyed by its name, holding copies of its attributes
        ' with their values already converted.
        For Each n As Nodo In m.Nodos(0).Nodos
          Dim At As New List(Of Atributo)
          For Each a In n.Atributos
            At.Add(New Atributo With {.Nombre = a.Nombre, .Valor = GetSpecialValue(a.Valor)})
          Next
          ' Estilo is cleared before this loop, so node names need only be unique within one style:
          ' Dictionary.Add throws on an existing key.
          Estilo.Add(n.Nombre, At)
        Next
      End If
    End If
  End Sub
  ''' <summary>
  ''' Returns Nothing when the node name is missing or the attribute is absent; that looks the same
  ''' as a value stored through "Nothing(...)". If an attribute name repeats, the first match wins.
  ''' </summary>
  Public Shared Function GetEstiloValue(Nombre As String, Atributo As String) As Object
    Dim Valor As Object = Nothing
    If Estilo.ContainsKey(Nombre) Then
      Dim At As List(Of Atributo) = Estilo(Nombre)
      If At IsNot Nothing Then
        For Each a In At
          If a.Nombre = Atributo Then
            Valor = a.Valor
            Exit For
          End If
        Next
      End If
    End If
    Return Valor
  End Function

  ''' <summary>
  ''' Filled only by InicializaEstilo; readers should expect it to be empty until a style has been
  ''' loaded.
  ''' </summary>
  Public Shared Estilo As New Dictionary(Of String, List(Of Atributo))
  ''' <summary>
  ''' Converts tagged strings, for example "CInt(12)" to 12, "CBool(True)" to True,
  ''' "ColorRGB(255,0,0)" to opaque red and "ColorARGB(128,0,0,255)" to half-transparent blue.
  ''' Untagged values come back unchanged. Text that does not convert, such as "CInt(abc)", throws.
  ''' </summary>
  Private Shared Function GetSpecialValue(Valor As Object) As Object
    If Valor Is Nothing Then Return Valor
    Dim r = Valor
    If r.ToString.StartsWith("CInt(") AndAlso r.ToString.EndsWith(")") Then
      r = CInt(Valor.ToString.Replace("CInt(", "").Replace(")", ""))
    ElseIf r.ToString.StartsWith("CDbl(") AndAlso r.ToString.EndsWith(")") Then
      r = CDbl(Valor.ToString.Replace("CDbl(", "").Replace(")", ""))
    ElseIf r.ToString.StartsWith("CByte(") AndAlso r.ToString.EndsWith(")") Then
      r = CByte(Valor.ToString.Replace("CByte(", "").Replace(")", ""))
    ElseIf (r.ToString.StartsWith("ColorRGB(") AndAlso r.ToString.EndsWith(")")) OrElse
           (r.ToString.StartsWith("ColorARGB(") AndAlso r.ToString.EndsWith(")")) Then
      ' Both prefixes are stripped together, so ColorRGB with four numbers is also read as alpha
      ' first, and ColorARGB with three is read as opaque.
      r = r.ToString.Replace("ColorRGB(", "").Replace("ColorARGB(", "").Replace(")", "")
      ' Any other count of parts leaves r as the stripped text, e.g. "1,2", not a Color.
      If Split(r.ToString, ",").Length = 4 Then
        r = Color.FromArgb(CInt(Split(r.ToString, ",")(0)), CInt(Split(r.ToString, ",")(1)), CInt(Split(r.ToString, ",")(2)), CInt(Split(r.ToString, ",")(3)))
      ElseIf Split(r.ToString, ",").Length = 3 Then
        r = Color.FromArgb(CInt(Split(r.ToString, ",")(0)), CInt(Split(r.ToString, ",")(1)), CInt(Split(r.ToString, ",")(2)))
      End If
    ElseIf r.ToString.StartsWith("ColorInt(") AndAlso r.ToString.EndsWith(")") Then
      ' One signed integer packs all four channels, e.g. ColorInt(-16777216) is 0xFF000000, opaque
      ' black.
      r = Color.FromArgb(CInt(r.ToString.Replace("ColorInt(", "").Replace(")", "")))
    ElseIf r.ToString.StartsWith("CBool(") AndAlso r.ToString.EndsWith(")") Then
      r = CBool(r.ToString.Replace("CBool(", "").Replace(")", ""))
    ElseIf r.ToString.StartsWith("Nothing(") AndAlso r.ToString.EndsWith(")") Then
      r = Nothing
    End If
    Return r

  End Function


End Class
