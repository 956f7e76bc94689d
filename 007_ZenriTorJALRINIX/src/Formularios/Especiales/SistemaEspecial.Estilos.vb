Namespace Formularios.Especiales
Partial Public Class SistemaEspecial
    ' Nombres de estilo que SistemaEspecial.Designer da a sus controles
    ' (el proveedor de estilos los busca por nombre en el archivo de estilos).
    Friend Class jalrinix
        Friend Const EstiloInformationBar As String = "BarraInformación"
        Friend Const EstiloPanel As String = "Panel"
        Friend Const EstiloSuperTooltip As String = "SuperTooltip"
        Friend Const EstiloInformationItemTitulo As String = "InformaciónTítulo"
        Friend Const EstiloInformationItemDescripcion As String = "InformaciónDescripción"
    End Class
    Friend Class Aviso
        Friend Const EstiloDetalleAviso As String = "DetalleAviso"
    End Class
End Class
End Namespace
