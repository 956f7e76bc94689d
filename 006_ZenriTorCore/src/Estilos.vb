Namespace Estilos

    ' Nombres de los estilos que EstiloProvider (ZenriTor.Core.Forms) aplica a los controles;
    ' cada nombre es "Grupo.Estilo" y es la clave del estilo en el archivo XML de estilos.

    Public NotInheritable Class Barras
        ''' <summary>
        ''' Because these are constants, their values are compiled into the callers, so changing a
        ''' value also requires changing the matching key in the XML styles file.
        ''' </summary>
        Public Const AccountBar As String = "Barras.AccountBar"
        Public Const BotonesFlotantes As String = "Barras.BotonesFlotantes"
        Public Const Elementos As String = "Barras.Elementos"
    End Class

    Public NotInheritable Class Botones
        Public Const FlatGreen As String = "Botones.FlatGreen"
    End Class

    Public NotInheritable Class Captions
        Public Const InfoTitle As String = "Captions.InfoTitle"
        Public Const Title As String = "Captions.Title"
    End Class

    Public NotInheritable Class Etiquetas
        Public Const EtiquetaFormulario As String = "Etiquetas.EtiquetaFormulario"
    End Class

    Public NotInheritable Class InfoBox
        Public Const Información As String = "InfoBox.Información"
    End Class

    Public NotInheritable Class Paneles
        Public Const AreaDeTrabajo As String = "Paneles.AreaDeTrabajo"
        Public Const General As String = "Paneles.General"
    End Class

    ''' <summary>
    ''' Inside namespace Estilos, unqualified StatusBar and TextBox refer to these constant holders,
    ''' not to control types with the same names.
    ''' </summary>
    Public NotInheritable Class StatusBar
        ''' <summary>
        ''' The brackets escape the keyword Global, and callers write StatusBar.Global.
        ''' </summary>
        Public Const [Global] As String = "StatusBar.Global"
        Public Const Item As String = "StatusBar.Item"
        Public Const Progreso As String = "StatusBar.Progreso"
    End Class

    ''' <summary>
    ''' Its only constant names the style for text boxes that show images.
    ''' </summary>
    Public NotInheritable Class TextBox
        Public Const TextBoxWithImages As String = "TextBox.TextBoxWithImages"
    End Class

    Public NotInheritable Class Tooltips
        Public Const Help As String = "Tooltips.Help"
    End Class

End Namespace
