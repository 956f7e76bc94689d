Namespace Módulos
    ''' <summary>
    ''' Conteos y parámetros especiales: title of Formularios/Inventarios/Artículo/ParámetrosEspeciales (its designer reads
    ''' Módulos.Constantes.ParámetrosEspeciales), value written from its name.
    ''' </summary>
    Partial Public Module Constantes
        Public Const ParámetrosEspeciales As String = "Parámetros especiales"
    End Module
End Namespace
