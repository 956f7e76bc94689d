Namespace Funciones

    ''' <summary>
    ''' Constantes de texto de la impresión directa: operadores de las condiciones de los campos
    ''' y las directivas (logotipo, fuente, relleno) que puede llevar el texto de un campo.
    ''' </summary>
    Public Module FuncionesBase

        Public Const TextoVacío As String = ""
        Public Const CARACTER_SEPARADOR_LISTA As String = ","

        Public Function OPERADOR_IGUAL() As String
            Return "="
        End Function
        Public Function OPERADOR_DIFERENTE() As String
            Return "<>"
        End Function
        Public Function OPERADOR_MAYOR_QUE() As String
            Return ">"
        End Function
        Public Function OPERADOR_MENOR_QUE() As String
            Return "<"
        End Function
        Public Function OPERADOR_MAYOR_IGUAL() As String
            Return ">="
        End Function
        Public Function OPERADOR_MENOR_IGUAL() As String
            Return "<="
        End Function
        ''' <summary>Separa los dos lados de una condición una vez quitado su operador.</summary>
        Public Function CARACTER_REEMPLAZO_CONDICION() As String
            Return "|"
        End Function
        Public Function Cierto() As String
            Return "CIERTO"
        End Function
        Public Function LOGOTIPO() As String
            Return "LOGOTIPO"
        End Function
        Public Function CONFIGURA_FUENTE() As String
            Return "CONFIGURA_FUENTE"
        End Function
        Public Function RELLENAR_CAMPOS_VACÍOS() As String
            Return "RELLENAR_CAMPOS_VACÍOS"
        End Function
        Public Function IMPRESORA_NO_ENCONTRADA() As String
            Return "Impresora no encontrada"
        End Function
        Public Function FontEstándar() As String
            Return "Courier New"
        End Function

    End Module

End Namespace
