Namespace Database.Módulos.Generales.Usuarios
    Partial Public Class Registro
        ''' <summary>Identificador del usuario (su código), con el que Búsquedas arma el conteo de registros.</summary>
        Public ReadOnly Property Id As String
            Get
                Return Me.Código
            End Get
        End Property
    End Class
End Namespace
