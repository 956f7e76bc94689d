Imports ZenriTor.Core.Forms

Namespace Formularios
Partial Class Principal
    Inherits Templates.ApplicationForm

    Friend WithEvents ctrExentasPS As DevComponents.Editors.DoubleInput
    Friend WithEvents LabelX21 As DevComponents.DotNetBar.LabelX
    Friend WithEvents ctrPercepcionesPS As DevComponents.Editors.DoubleInput
    Friend WithEvents ctrEtiquetaError As DevComponents.DotNetBar.LabelX

    Private Structure ConceptoExentoStruct
        Public Clave As String
        Public Tope As Double
    End Structure
End Class
End Namespace
