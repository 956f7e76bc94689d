Namespace Módulos
    Partial Public Module Constantes
        ' Filtros (007), Ventas/RecepciónDePagos: piezas que nombra el filtro, escritas de sus nombres y usos.
        Public Const TextoVacío As String = ""
        ''' <summary>Barra de estado: "longitud de máximo" (rCaracteresDisponibles de los otros filtros).</summary>
        Public Const CaracteresDe As String = " de "
        ''' <summary>Une los estatus marcados en ctrEstatus.Tag; Aceptar lo separa en ",".</summary>
        Public Const SeparadorDeElementos As String = ","
        ''' <summary>Texto del botón de estatus cuando no hay ninguno marcado ("Estatus: - ").</summary>
        Public Const TextoSeparadorN As String = "-"
        ''' <summary>Cierra el paréntesis abierto de cada condición de la sentencia.</summary>
        Public Const Paréntesis As String = ")"
        ''' <summary>Une dos condiciones de la sentencia.</summary>
        Public Const ConectorY As String = " AND "
    End Module
End Namespace
