Namespace Global.ZenriTor.My
    ''' <summary>
    ''' Filtros: tipos de letra del ambiente que Filtros/Compras/Auxiliar.Designer nombra
    ''' (ZenriTor.My.Ambiente.Estilo); no existe en 003/006: los de la fuente de la interfaz.
    ''' </summary>
    Public NotInheritable Class Ambiente
        Public NotInheritable Class Estilo
            Public Shared ReadOnly Property FamiliaTipoLetraTitulos As String = "Segoe UI"
            Public Shared ReadOnly Property FamiliaTipoLetraDatos As String = "Segoe UI"
        End Class
    End Class
End Namespace
