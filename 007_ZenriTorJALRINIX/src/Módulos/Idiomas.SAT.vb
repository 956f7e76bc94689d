Namespace Módulos
    ' SAT (Unidades)
    ''' <summary>Textos de los formularios SAT que los nombran como Idiomas.X.</summary>
    Partial Public NotInheritable Class Idiomas
        ''' <summary>Atributo del estilo del código del que se toma el color del icono del botón.</summary>
        Public Const ICONCOLOR As String = "ForeColor"
        ''' <summary>Mensaje de la barra de estado cuando el formulario espera la siguiente acción.</summary>
        Public Const MENSAJEINICIOMODULO As String = "Listo"
        ''' <summary>Encabezado de la pregunta al cerrar con cambios sin grabar.</summary>
        Public Const ESCERRARVENTANA As String = "¿ Desea cerrar la ventana sin guardar los cambios ?"
        ''' <summary>Título del buscador del catálogo.</summary>
        Public Const CATÁLOGOBUSCAR As String = "Seleccione el registro deseado"
    End Class
End Namespace
