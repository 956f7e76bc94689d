Namespace Database.Módulos.Ventas.Configuración.Parámetros

    ''' <summary>Valores con que Registro guarda sus parámetros especiales.</summary>
    Friend Module TextosParámetros
        ''' <summary>Código de los parámetros especiales del módulo: no se aplican a un registro.</summary>
        Friend Const NoAplica As String = "NP_NA"
    End Module

End Namespace
