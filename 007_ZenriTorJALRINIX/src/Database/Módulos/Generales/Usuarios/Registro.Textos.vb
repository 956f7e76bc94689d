Namespace Database.Módulos.Generales.Usuarios

Partial Public Class Registro

    ''' <summary>
    ''' Table and column names that Registro builds its statements from (Estructura.TableName and
    ''' its ListaCampos). Parameter names are the column names.
    ''' </summary>
    Private NotInheritable Class CamposDatabase
        Public Const Tabla As String = Estructura.TableName
        Public Const gusu_cod As String = "gusu_cod"
        Public Const gusu_nom As String = "gusu_nom"
        Public Const gusu_pas As String = "gusu_pas"
        Public Const gusu_par As String = "gusu_par"
    End Class

    ''' <summary>
    ''' SQL pieces joined around CamposDatabase.Tabla. The WHERE of UPDATE names the original code
    ''' (parameters with SufijoParámetrosWhere); DELETE names the current one.
    ''' </summary>
    Private NotInheritable Class Comandos
        Public Const [SELECT] As String = "SELECT "
        Public Const FROM As String = " FROM "
        Public Const SELECTFOREPORTS As String = "SELECT gusu_cod AS Código, gusu_nom AS Nombre FROM "
        Public Const INSERT As String = "INSERT INTO "
        Public Const INSERTFROMCSV As String = " (gusu_cod,gusu_nom,gusu_pas,gusu_par) VALUES (@gusu_cod,@gusu_nom,@gusu_pas,@gusu_par)"
        Public Const DELETE As String = "DELETE FROM "
        Public Const DELETEFROMCSV As String = " WHERE gusu_cod=@gusu_cod"
        Public Const UPDATE As String = "UPDATE "
        Public Const [SET] As String = " SET "
        Public Const IGUAL As String = "=@"
        Public Const UPDATEITEM As String = ","
        Public Const STANDARDWHERE As String = " WHERE gusu_cod=@gusu_cod" & Core.Database.Constantes.SufijoParámetrosWhere
    End Class

End Class

End Namespace
