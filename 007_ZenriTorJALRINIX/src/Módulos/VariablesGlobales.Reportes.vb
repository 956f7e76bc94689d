Namespace Módulos
    Partial Public Module VariablesGlobales
        ' Reportes y Consultas (007): varias ventanas leen el usuario de trabajo sin calificarlo
        ' (UsuarioDeTrabajo.GetAcciónParams...): es el de la estructura global.
        Public ReadOnly Property UsuarioDeTrabajo As Database.Módulos.Generales.Usuarios.Registro
            Get
                Return EstructuraGlobal.UsuarioDeTrabajo
            End Get
        End Property

        ' Reportes (007): Visualizador y Diseñador de reportes toman el tamaño de la pantalla de la
        ' ventana principal (usApplication.MainForm, FormularioDeTrabajo.MDIWorkArea): la ventana marco.
        Public ReadOnly Property usApplication As VentanaDeTrabajo
            Get
                Return New VentanaDeTrabajo
            End Get
        End Property
        Public ReadOnly Property FormularioDeTrabajo As VentanaDeTrabajo
            Get
                Return New VentanaDeTrabajo
            End Get
        End Property
        Public NotInheritable Class VentanaDeTrabajo
            Public ReadOnly Property MainForm As Form
                Get
                    Return My.Forms.Marco
                End Get
            End Property
            Public ReadOnly Property MDIWorkArea As Control
                Get
                    Return My.Forms.Marco
                End Get
            End Property
        End Class
    End Module
End Namespace
