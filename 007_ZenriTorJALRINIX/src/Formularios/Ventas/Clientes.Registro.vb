' Declares a Registro field for the partial Clientes form built on CatalogForm.
Imports ZenriTor.Core
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Catálogos
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Constantes
Imports DevComponents.DotNetBar

Namespace Formularios.Ventas
Partial Public Class Clientes
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Atributos"
    ''' <summary>
    ''' WithEvents lets Handles clauses in this partial class catch the object's events, and
    ''' assigning a new instance moves those handlers to it.
    ''' </summary>
    Public WithEvents objRegistro As ZenriTor.JALRINIX.Database.Módulos.Ventas.Clientes.Registro
#End Region

End Class
End Namespace
