Namespace Módulos
    Partial Public Module Mensajes
        ' Inicio (007): aviso de Especiales/SeleccionarEmpresa mientras lee la lista de empresas.
        Public Const CargandoRegistros As String = "Cargando registros..."
    End Module
End Namespace
