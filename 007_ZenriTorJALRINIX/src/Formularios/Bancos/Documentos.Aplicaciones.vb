' Adds a private collection field to the partial Documentos catalog form.
Namespace Formularios.Bancos
Partial Public Class Documentos
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Declaraciones"

    ''' <summary>
    ''' Every other partial part of Documentos can read and set this field.
    ''' </summary>
    Private AplicacionesSeleccionadas As Database.Módulos.Compras.Aplicaciones.Colección

#End Region

End Class
End Namespace
