Namespace Filtros.Personalizados
    ' Filtros (007): piezas que el filtro de SQL personalizado lee por nombre; valores según su nombre y su uso.

    ''' <summary>Textos de estado del filtro.</summary>
    Friend NotInheritable Class IOPermisoManager
        Friend NotInheritable Class Constantes
            Public Const MensajeProgramaListo As String = "Listo."
        End Class
    End Class

    ''' <summary>Formatos genéricos de la interfaz.</summary>
    Friend NotInheritable Class Padrones_Genéricos
        Friend NotInheritable Class UI
            ''' <summary>Fechas dentro de una sentencia SQL de MariaDB ('{0}' y '{1}' de ConsultaSql).</summary>
            Public Const Fecha_SQL As String = Módulos.Constantes.FormatoFechasSQL
        End Class
    End Class

    ''' <summary>Nombres de los miembros que el formulario llama por nombre (CallByName) sobre un filtro.</summary>
    Friend NotInheritable Class PropiedadesControl
        ''' <summary>F6 sobre un filtro abre su búsqueda.</summary>
        Public Const ControlExpandir As String = NameOf(FiltroPersonalizado.Expandir)
    End Class
End Namespace
