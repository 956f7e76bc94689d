Namespace Filtros.Gerenciales.Inventarios
    ' Filtros (007): piezas que el filtro del auxiliar de artículos lee por nombre. rPY, rY y rN no dicen nada: devuelven su
    ' propio nombre; las legibles llevan el valor que fijan su nombre y su uso.
    Partial Public Class Auxiliar
        ''' <summary>Separa, en la barra de estado, los caracteres escritos del máximo ("3 de 40").</summary>
        Private Const rCaracteresDisponibles As String = " de "
        Private Const rPY As String = "rPY"
        Private Const rY As String = "rY"
        Private Const rN As String = "rN"

        ''' <summary>Columnas del documento de inventarios que el filtro compara.</summary>
        Private NotInheritable Class GeneralForm
            ''' <summary>Estatus del documento (invdoc).</summary>
            Public Const rCampoEstatus As String = "idoc_sta"
        End Class
    End Class
End Namespace
