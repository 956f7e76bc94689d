''' <summary>
''' Texto oculto (a.l) de Evaluaciones y Fechas. No se descifra: cada accesor devuelve su propio nombre.
''' </summary>
Friend NotInheritable Class a
    ''' <summary>
    ''' Each property is a Shared ReadOnly auto-property set once when the class is first used, so
    ''' callers write a.l.fu with no instance. The properties do not depend on one another, so their
    ''' order here has no effect.
    ''' </summary>
    Friend NotInheritable Class l
        Friend Shared ReadOnly Property fu As String = "fu"
        Friend Shared ReadOnly Property fv As String = "fv"
        Friend Shared ReadOnly Property fw As String = "fw"
        Friend Shared ReadOnly Property fx As String = "fx"
        Friend Shared ReadOnly Property fy As String = "fy"
        Friend Shared ReadOnly Property fz As String = "fz"
        Friend Shared ReadOnly Property ga As String = "ga"
        Friend Shared ReadOnly Property gb As String = "gb"
        Friend Shared ReadOnly Property ey As String = "ey"
        Friend Shared ReadOnly Property fb As String = "fb"
        Friend Shared ReadOnly Property gc As String = "gc"
        Friend Shared ReadOnly Property gd As String = "gd"
        Friend Shared ReadOnly Property ge As String = "ge"
        Friend Shared ReadOnly Property gf As String = "gf"
        Friend Shared ReadOnly Property gg As String = "gg"
        Friend Shared ReadOnly Property gh As String = "gh"
    End Class
End Class
