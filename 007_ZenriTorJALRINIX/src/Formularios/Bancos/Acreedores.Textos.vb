Namespace Formularios.Bancos
Partial Public Class Acreedores

    ' Acreedores (007): textos y valores que las piezas nombran.

    ''' <summary>Campo vacío (.Acciones limpia los cuadros con él).</summary>
    Private Const NóDefinido As String = ""

    ''' <summary>Pregunta al cerrar con cambios sin guardar (.Formulario).</summary>
    Private ReadOnly Property ModificarMensaje As String
        Get
            Return Módulos.Constantes.PreguntarGuardarCambios
        End Get
    End Property

    ''' <summary>Formato del código postal guardado (.Botones): cinco cifras.</summary>
    Private NotInheritable Class ValoresDeTexto
        Public Const FormatoDeNúmeroDeCódigoPostal As String = "00000"
    End Class

End Class
End Namespace

Namespace My.Resources
    ''' <summary>Textos de la ventana de acreedores que lee Acreedores.Designer.vb.</summary>
    Friend Module RecursosJALRINIX
        Public Const JALRINIX_Acreedores As String = "Acreedores"
        Public Const JALRINIX_Acreedores_Tooltip_NoCuenta As String = "Nombre del acreedor"
        Public Const JALRINIX_Acreedores_Tooltip_NoCuenta_Actual As String = "Código del acreedor"
        ''' <summary>Símbolo del título (como los demás Symbol del diseñador, un código de glifo).</summary>
        Public Const JALRINIX_Acreedores_32 As String = "57611"
    End Module
End Namespace
