Namespace Módulos
    Partial Public Module VariablesGlobales
        ' Reportes y Consultas (007): varias ventanas leen el usuario de trabajo sin calificarlo
        ' (UsuarioDeTrabajo.GetAcciónParams...): es el de la estructura global.
        Public ReadOnly Property UsuarioDeTrabajo As Database.Módulos.Generales.Usuarios.Registro
            Get
                Return EstructuraGlobal.UsuarioDeTrabajo
            End Get
        End Property
    End Module
End Namespace
