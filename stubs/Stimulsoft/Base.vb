' Stand-in for Stimulsoft.Base (licence key, designer level, localization) and for the Stimulsoft
' DotNetBar style manager, with the members that ZenriTor.JALRINIX (007) sets at start and in its
' report designer and viewer. The viewer and designer of this stand-in paint their background with
' StyleManager.MetroColorGeneratorParameters.CanvasColor when it is set.
Imports System.IO
Imports System.Xml.Linq

Namespace Stimulsoft.Base

    ''' <summary>Clave de licencia del motor; el stand-in la guarda sin validarla (no limita nada).</summary>
    Public NotInheritable Class StiLicense
        Private Sub New()
        End Sub
        Public Shared Property Key As String
    End Class

    ''' <summary>Nivel de usuario del diseñador.</summary>
    Public Enum StiDesignerSpecification
        Developer
    End Enum

End Namespace

Namespace Stimulsoft.Base.Localization

    ''' <summary>Textos del diseñador y del visor, leídos de un archivo XML de localización.</summary>
    Public NotInheritable Class StiLocalization
        Private Sub New()
        End Sub

        Public Shared Property Language As String
        Public Shared Property DirectoryLocalization As String

        ''' <summary>Textos cargados: "Categoría.Clave" → texto.</summary>
        Friend Shared ReadOnly Textos As New Dictionary(Of String, String)

        ''' <summary>Carga el archivo de localización (&lt;Localization&gt;&lt;Categoría&gt;&lt;Clave&gt;texto...).</summary>
        Public Shared Sub Load(file As String)
            Dim Ruta As String = file
            If Not IO.File.Exists(Ruta) AndAlso Not String.IsNullOrEmpty(DirectoryLocalization) Then Ruta = Path.Combine(DirectoryLocalization, file)
            Dim Documento As XDocument = XDocument.Load(Ruta)
            Textos.Clear()
            If Documento.Root.Attribute("language") IsNot Nothing Then Language = Documento.Root.Attribute("language").Value
            For Each Categoría As XElement In Documento.Root.Elements
                For Each Texto As XElement In Categoría.Elements
                    Textos(Categoría.Name.LocalName & "." & Texto.Name.LocalName) = Texto.Value
                Next
            Next
        End Sub
    End Class

End Namespace

Namespace Stimulsoft.Controls.Win.DotNetBar

    ''' <summary>Estilo de los controles de Stimulsoft (compartido por todo el proceso).</summary>
    Public NotInheritable Class StyleManager
        Private Sub New()
        End Sub
        ''' <summary>Estilo visual (el valor del estilo de DevComponents que la aplicación copia).</summary>
        Public Shared Property Style As Integer
        Public Shared Property MetroColorGeneratorParameters As Metro.ColorTables.MetroColorGeneratorParameters
    End Class

End Namespace

Namespace Stimulsoft.Controls.Win.DotNetBar.Metro.ColorTables

    ''' <summary>Colores base del estilo Metro.</summary>
    Public Class MetroColorGeneratorParameters
        Public Sub New(canvasColor As Color, baseColor As Color)
            Me.CanvasColor = canvasColor
            Me.BaseColor = baseColor
        End Sub
        Public Property CanvasColor As Color
        Public Property BaseColor As Color
    End Class

End Namespace
