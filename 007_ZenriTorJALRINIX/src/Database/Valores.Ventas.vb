Namespace Database

    ''' <summary>Valores de las clases de datos de Ventas (Configuración.Parámetros).</summary>
    Public Module ValoresDatabaseVentas
        ''' <summary>Columna de parametrosespeciales con el catálogo (módulo) al que pertenecen.</summary>
        Public Const CampoAplicación As String = "pes_cat"
        Public Const ComillaSimple As String = "'"
    End Module

End Namespace
