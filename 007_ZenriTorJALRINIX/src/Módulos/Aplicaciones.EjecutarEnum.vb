' Starts an application chosen by enum value by handing all arguments to the string-named
' EjecutaAplicación overload.
Imports ZenriTor.Core.Forms.Templates.CatalogForm

Namespace Módulos
Partial Public Module Aplicaciones
    Public Function EjecutaAplicación(ByVal Aplicación As AplicacionesEnum, Optional Parámetros As String = "", Optional ParentForm As IWin32Window = Nothing, Optional CatálogoDatabaseAction As DatabaseAcciónEnum = DatabaseAcciónEnum.Ninguna, Optional AutoHideParentForm As Boolean = False, Optional Referencias As Referencias = Nothing) As Object
        ' ToString passes the enum member's name, not its numeric value, to the string overload.
        Return EjecutaAplicación(Aplicación.ToString, Parámetros, ParentForm, CatálogoDatabaseAction, AutoHideParentForm, Referencias)
    End Function
End Module
End Namespace
