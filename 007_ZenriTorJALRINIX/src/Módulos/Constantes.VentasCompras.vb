Namespace Módulos
    ' Formularios de Ventas y Compras (Configuración)
    Partial Public Module Constantes
        ''' <summary>Aviso de la barra mientras el catálogo está a la vista.</summary>
        Public Const ConsultarCatálogo As String = "Consultar catálogo"
        ''' <summary>Pregunta al cerrar con cambios sin grabar.</summary>
        Public Const MensajeConfirmarAlgunosDatosNoGrabados As String = "Algunos datos no se han grabado. ¿Desea continuar?"
        ''' <summary>Lo que queda en un campo limpio; un nombre igual a él no se graba.</summary>
        Public Const ValorCero As String = ""
        ''' <summary>Columnas de código y nombre que busca Compras/Configuración/Tipos (comcfgtip; su único usuario).</summary>
        Public Const NombreCampoCódigo As String = "cct_cod"
        Public Const NombreCampoNombre As String = "cct_nom"
        ''' <summary>Aviso de la barra al terminar una operación.</summary>
        Public Const MensajeListo As String = "Listo"
        ''' <summary>Último dígito del primer código propuesto ("000000001").</summary>
        Public Const Número1 As String = "1"
        ''' <summary>Une los caracteres escritos con el máximo en la barra de estado: "3 de 10".</summary>
        Public Const DivisorStatusBar As String = " de "
        ''' <summary>Búsquedas de Ventas/Configuración/Giros (vencfggir; su único usuario): código exacto al agregar,
        ''' código o nombre que contienen el texto al buscar.</summary>
        Public Const WhereFolio1 As String = "vcg_cod='"
        Public Const WhereFolio2 As String = "'"
        Public Const WhereBuscar1 As String = "vcg_cod LIKE '%"
        Public Const WhereBuscar2 As String = "%' OR vcg_nom LIKE '%"
        Public Const WhereBuscar3 As String = "%'"
        Public Const OrderBuscar As String = "vcg_cod"
        ''' <summary>Nombre armado en Ventas/ClientesNombre: un apellido materno vacío no se agrega; las partes van separadas por un espacio.</summary>
        Public Const NO_EXISTE As String = ""
        Public Const MUESTRA_ESPACIO As String = " "
    End Module
End Namespace
