Namespace Formularios.Bancos

    ''' <summary>
    ''' Nombres que las pantallas de Bancos leen sin calificar.
    ''' </summary>
    Friend Module BancosTextos
        ' Texto con que quedan los campos al limpiarse; un nombre igual a él no se puede guardar.
        Friend Const DefaultControlText As String = ""
        ' Atributo de estilo con el color con que se tiñen los íconos de los botones de búsqueda.
        Friend Const ObjetoModificadoImageForeColor As String = "ForeColor"
    End Module

    ''' <summary>Textos de la barra de estado de las pantallas de Bancos.</summary>
    Friend NotInheritable Class Translate
        Friend NotInheritable Class Traduccion
            Friend Const Listo As String = "Listo"
        End Class
    End Class

End Namespace
