' Constantes, enumeraciones y textos comunes que los programas toman de ZenriTor.Core por estos
' nombres. Son espacios de nombres (no clases) para no chocar con las clases y módulos de los
' programas que se llaman igual (Constantes, Comunes) cuando un archivo importa ZenriTor.Core.

Namespace Comunes
    Public NotInheritable Class Constantes
        Public Const CadenaVacía As String = ""
    End Class
End Namespace

Namespace Constantes
    Public Module Formatos
        ''' <summary>Formato de una fecha como inicio del día, para comparar en SQL.</summary>
        Public Const FormatoFechaInicial As String = "yyyy-MM-dd 00:00:00"
    End Module

    Public NotInheritable Class Errores
        Public Const ErrorDatos As String = "Error en los datos"
    End Class
End Namespace

Namespace Enumeradores
    ''' <summary>Tipo del dato de un campo al armar una condición SQL.</summary>
    Public Enum TipoDato
        Cadena
        Entero
        Booleano
    End Enum
End Namespace

Namespace FuncionesTa
    Public Module Apariencia
        ''' <summary>Clase de estilo del borde de las cajas de texto (con imágenes).</summary>
        Public Const NombreImágenesConTextBox As String = "TextBoxBorder"
        ''' <summary>Familia de letra general de los controles.</summary>
        Public Const TipoDeLetraGeneral As String = "Segoe UI"
    End Module
End Namespace

Namespace MIVOTRACore.Globalization
    ''' <summary>Textos de estado de las operaciones con registros.</summary>
    Public NotInheritable Class Translations
        Public Shared Function Cargando_Registros() As String
            Return "Cargando registros..."
        End Function

        Public Shared Function Actualizando_Registros() As String
            Return "Actualizando registros..."
        End Function

        Public Shared Function Eliminando_Registros() As String
            Return "Eliminando registros..."
        End Function

        Public Shared Function [Error]() As String
            Return "Error"
        End Function

        Public Shared Function Ready() As String
            Return "Listo"
        End Function
    End Class
End Namespace

Namespace Aplicación
    Public Module Información
        ''' <summary>Versión del programa en ejecución (Major.Minor.Build.Revision).</summary>
        Public ReadOnly Property Version As String
            Get
                Return Versión.GetVersión()
            End Get
        End Property
    End Module
End Namespace

Namespace Database
    Public Module Extensiones
        ''' <summary>El texto como literal de cadena de SQL: entre comillas simples, escapado.</summary>
        <Runtime.CompilerServices.Extension()>
        Public Function ToSqlValue(ByVal Texto As String) As String
            Return "'" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(Texto, "")) & "'"
        End Function
    End Module
End Namespace
