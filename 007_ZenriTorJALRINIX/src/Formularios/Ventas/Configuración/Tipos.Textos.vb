Namespace Formularios.Ventas.Configuración
    ' Ventas Tipos (007): atributo de estilo que lee el formulario.
    Partial Public Class Tipos
        ''' <summary>Atributo del estilo del código con el color de los símbolos; sin él el icono de búsqueda queda como está.</summary>
        Private Const ctrEstiloPropiedadAnimación As String = "ColorSymbolEstandar"
    End Class
End Namespace
