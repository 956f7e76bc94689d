' Works on the user's Parámetros text, which holds one entry per action. Each entry starts with
' SeparadorAcciones, the action name and SeparadorNombreParams, and is read up to the next
' SeparadorAcciones. Two lookups extract one entry's text, and UpdateFromGrupo merges a user
' group's parameters into the user's own. GetSiguienteCódigo derives the next user code from the
' highest stored one.
Imports MySql.Data.MySqlClient
Imports ZenriTor.JALRINIX.Módulos


Namespace Database.Módulos.Generales.Usuarios

Partial Public Class Registro
Inherits Estructura

    ''' <summary>
    ''' A Nothing action is treated as empty, and both the action name used for the search and the
    ''' returned text are uppercased.
    ''' </summary>
    Public Function GetAcciónParams(Acción As String) As String
        If Acción Is Nothing Then Acción = ""
        Return ZenriTor.Core.Funciones.Textos.GetSubCadena(Parámetros, Constantes.Caracteres.SeparadorAcciones & Acción.ToUpper & Constantes.Caracteres.SeparadorNombreParams, Constantes.Caracteres.SeparadorAcciones).ToUpper   ' @2.2.0.9 20200403
    End Function

    Public Function GetAcciónEspecialParams(Acción As String) As String
        If Acción Is Nothing Then Acción = ""
        GetAcciónEspecialParams = ZenriTor.Core.Funciones.Textos.GetSubCadena(Parámetros, Constantes.Caracteres.SeparadorAcciones & Acción.ToUpper & Constantes.Caracteres.SeparadorNombreParams, Constantes.Caracteres.SeparadorAcciones)
        ' Only the text after the first SeparadorEspeciales is kept. For a five-character entry
        ' with the separator at index 2, Substring(3) returns the last two characters. If the
        ' separator is absent or is the last character, the result is empty.
        Dim Index = GetAcciónEspecialParams.IndexOf(Constantes.Caracteres.SeparadorEspeciales)
        If Index = -1 OrElse Index >= GetAcciónEspecialParams.Length - 1 Then    ' @2.2.0.9 20200407 - Validar Length para el SubString.
            GetAcciónEspecialParams = ""
        Else
            GetAcciónEspecialParams = GetAcciónEspecialParams.Substring(Index + 1)
        End If
        Return GetAcciónEspecialParams.ToUpper    ' @2.2.0.9 20200403
    End Function

    ''' <summary>
    ''' Works on a local copy and cuts the user's own branch-access, initial-branch and group
    ''' entries out of it. Whatever remains is then swapped inside Me.Parámetros for the group's
    ''' parameters, so those three entries stay with the user.
    ''' </summary>
    Public Sub UpdateFromGrupo()
        Dim Parámetros As String = Me.Parámetros
        Dim GrupoUsuarios = ZenriTor.Core.Funciones.Textos.GetSubCadena(Parámetros, Constantes.Caracteres.SeparadorAcciones & Constantes.AcciónGrupoUsuarios & Constantes.Caracteres.SeparadorNombreParams, Constantes.Caracteres.SeparadorAcciones)
        If GrupoUsuarios <> "" Then

            Dim RegGrupoUsuarios As New Generales.GruposUsuarios.Registro
            With RegGrupoUsuarios
                ' The group code is bound as a parameter instead of being concatenated into the
                ' filter.
                .FillRecord(New ZenriTor.Core.Database.Parámetros With {.Where = "ggus_cod=@Grupo", .Valores = New Dictionary(Of String, Object) From {{"@Grupo", GrupoUsuarios}}})

                Dim SucursalesDeAcceso = ZenriTor.Core.Funciones.Textos.GetSubCadena(Parámetros, Constantes.Caracteres.SeparadorAcciones & Constantes.AcciónSucursalesDeAcceso & Constantes.Caracteres.SeparadorNombreParams, Constantes.Caracteres.SeparadorAcciones)  ' @2.2.0.13 20200615
                ' An entry is removed only when its value is non-blank. The search text includes
                ' both separators, so exactly that entry is cut out.
                If SucursalesDeAcceso.Trim <> "" Then Parámetros = Parámetros.Replace(Constantes.Caracteres.SeparadorAcciones & Constantes.AcciónSucursalesDeAcceso & Constantes.Caracteres.SeparadorNombreParams & SucursalesDeAcceso & Constantes.Caracteres.SeparadorAcciones, "")

                Dim SucursalInicial = ZenriTor.Core.Funciones.Textos.GetSubCadena(Parámetros, Constantes.Caracteres.SeparadorAcciones & Constantes.AcciónSucursalInicial & Constantes.Caracteres.SeparadorNombreParams, Constantes.Caracteres.SeparadorAcciones)          ' @2.2.0.13 20200615
                If SucursalInicial.Trim <> "" Then Parámetros = Parámetros.Replace(Constantes.Caracteres.SeparadorAcciones & Constantes.AcciónSucursalInicial & Constantes.Caracteres.SeparadorNombreParams & SucursalInicial & Constantes.Caracteres.SeparadorAcciones, "")

                ' The group entry is looked up again on the already reduced copy before it is
                ' removed.
                Dim GruposUsuario = ZenriTor.Core.Funciones.Textos.GetSubCadena(Parámetros, Constantes.Caracteres.SeparadorAcciones & Constantes.AcciónGrupoUsuarios & Constantes.Caracteres.SeparadorNombreParams, Constantes.Caracteres.SeparadorAcciones)                ' @2.2.0.13 20200615
                If GruposUsuario.Trim <> "" Then Parámetros = Parámetros.Replace(Constantes.Caracteres.SeparadorAcciones & Constantes.AcciónGrupoUsuarios & Constantes.Caracteres.SeparadorNombreParams & GruposUsuario & Constantes.Caracteres.SeparadorAcciones, "")

                ' The replacement takes effect only if what is left of the local copy still
                ' appears as one contiguous run inside Me.Parámetros; with nothing left (a user with no rights of
                ' its own) the group's parameters follow the kept entries.
                If Parámetros = "" Then Me.Parámetros &= RegGrupoUsuarios.Parámetros Else Me.Parámetros = Me.Parámetros.Replace(Parámetros, RegGrupoUsuarios.Parámetros)

            End With
        End If
    End Sub

    ''' <summary>
    ''' Takes the highest gusu_cod in descending sort order and passes it to GetSiguienteFolio.
    ''' Any failure is passed on to the caller.
    ''' </summary>
    Public Shared Function GetSiguienteCódigo() As String
        GetSiguienteCódigo = ""
        Dim Reg As New Registro
        Try
            ' Requests one record ordered by gusu_cod descending. On an empty table nothing is
            ' read, so Código stays as the empty string set by the constructor, and that is what
            ' GetSiguienteFolio receives.
            Reg.FillRecord(New ZenriTor.Core.Database.Parámetros With {.OrderBy = "gusu_cod DESC", .NúmeroRegistros = 1})
            GetSiguienteCódigo = Reg.Código
            GetSiguienteCódigo = ZenriTor.Core.Funciones.Folios.GetSiguienteFolio(GetSiguienteCódigo, True)
        Catch ex As MySqlException
            Throw ex
        Catch ex As Exception
            Throw ex
        End Try
        Return GetSiguienteCódigo.ToUpper   ' @2.2.0.9 20200403
    End Function

End Class
End Namespace
