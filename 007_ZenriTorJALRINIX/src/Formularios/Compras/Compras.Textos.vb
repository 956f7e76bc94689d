Namespace Formularios.Compras

    ''' <summary>
    ''' Textos que nombran las pantallas de Compras.
    ''' </summary>
    Friend Module TextosCompras
        ''' <summary>Une los caracteres escritos con el máximo en la barra de estado: "3 de 40".</summary>
        Friend Const MensajeRestantesMensaje As String = " de "
        Friend Const MensajeCambiosSinGuardar As String = "Cambios sin guardar"
        Friend Const MensajeListoParaComenzar As String = "Listo para comenzar"
        Friend Const MensajeCampoVacío As String = ""
        Friend Const MayorMenorQue As String = "<>"
    End Module

End Namespace
