' Especiales InformaciónTimbradoPago: lo que el formulario nombra.
Namespace Formularios.Especiales

    Partial Public Class InformaciónTimbradoPago

        Private NotInheritable Class Traducción
            Public NotInheritable Class IdiomaActual
                Public Const Cadena_Vacía As String = ""
                ''' <summary>Atributo de estilo con el color del botón de búsqueda.</summary>
                Public Const Estilos_ButtonCustomForeColorChanged As String = "ButtonCustomForeColorChanged"
                ''' <summary>Título del selector de formas de pago.</summary>
                Public Const CienPorCiento As String = "100%"
                ''' <summary>Entre los caracteres escritos y los máximos ("3 de 10").</summary>
                Public Const Cadena_Separador As String = " de "
                ''' <summary>La búsqueda arma "(sfpa_cod='clave')": trae la forma de pago con la clave escrita.</summary>
                Public Const Cadena_Inicio_Parentesis As String = "("
                Public Const Igualdad As String = "="
                Public Const Cadena_Fin_Paréntesis As String = ")"
            End Class
        End Class

        Private NotInheritable Class ConstantesDatabase
            Public NotInheritable Class UnidadMedida
                ''' <summary>Clave de las formas de pago (satforpag): condición y orden de su búsqueda.</summary>
                Public Const ColumnasDefault As String = "sfpa_cod"
            End Class
            ''' <summary>Columnas del selector: propiedades del registro de forma de pago.</summary>
            Public NotInheritable Class SATFORPAG
                Public Const Clave As String = "Código"
                Public Const Descripcion As String = "Nombre"
            End Class
        End Class

    End Class

End Namespace
