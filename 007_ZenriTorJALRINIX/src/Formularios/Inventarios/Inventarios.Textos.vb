Namespace Formularios.Inventarios

    ''' <summary>
    ''' Atributos de estilo que leen las pantallas de Inventarios (nombre de la propiedad del control
    ''' que el estilo asigna).
    ''' </summary>
    Friend Class ModificacionesEstiloAtributos
        ''' <summary>Color de la fuente del estilo (VerificadorDePrecios recolorea con él su icono).</summary>
        Friend Const EstiloFuente As String = "ForeColor"
    End Class

End Namespace

Namespace util.globales

    ''' <summary>
    ''' Códigos de los símbolos de la barra (fuente de símbolos de DotNetBar) que nombra
    ''' Formularios/Inventarios/Configuración/ListaDePrecios.
    ''' </summary>
    Friend Enum símbolosdotnetbar
        Eliminar = &HF1F8
    End Enum

End Namespace

Namespace Database.Módulos.Contabilidad

    ''' <summary>
    ''' Valor del registro de Windows (bajo la carpeta de la empresa) donde Inventarios/Configuración/
    ''' Parámetros guarda, por equipo, si el precio incluye impuesto.
    ''' </summary>
    Public Class ValidarUUID
        Public Const KeyText As String = "PrecioIncluyeImpuesto"
    End Class

End Namespace
