Namespace Módulos
    ' Bancos y Compras formularios: textos que Formularios/Bancos y Formularios/Compras leen de Constantes (valores de sus nombres y usos).
    Partial Public Module Constantes
        ''' <summary>Texto de un campo vaciado (Bancos/Configuración/Movimientos limpia con él nombre, abreviatura y folio).</summary>
        Public Const EnBlanco As String = ""
        ''' <summary>Cadena vacía (Bancos/Movimientos inicia y compara con ella sus textos).</summary>
        Public Const CadenaVacía As String = ""
        ''' <summary>
        ''' Bancos/Movimientos lee los tipos con Where = "bcm_cod<3 OR bcm_cod NOT IN ('5','7')" (My.Resources ID,
        ''' mod_autorizacion_definido, IN): los tipos 1 y 2 siempre, los demás salvo los que el usuario tiene retirados en
        ''' sus acciones especiales (en todo el programa la acción listada retira el derecho). Esta pieza separa esos códigos.
        ''' </summary>
        Public Const PalabraInclusión As String = "','"
        ''' <summary>Sin acciones retiradas, la lista (My.Resources.SI y esta pieza) sólo lleva el código 0, que ningún tipo tiene.</summary>
        Public Const ValorParámetroIncluir As String = "','0"
        ''' <summary>Cierra el último valor de los Where de Bancos/Movimientos (la lista de tipos, la sucursal, el folio).</summary>
        Public Const FinParametroWhere As String = "')"
        ''' <summary>Propiedades del registro que muestran las listas y búsquedas (DisplayMember/ValueMember, columnas).</summary>
        Public Const ColCódigo As String = "Código"
        Public Const ColNombre As String = "Nombre"
        ''' <summary>Orden de los tipos de movimiento de bancos (por su nombre).</summary>
        Public Const ColDescripcion As String = "bcm_nom"
        ''' <summary>Título de la búsqueda de documentos por folio (Compras/Movimientos).</summary>
        Public Const BúsquedaCódigo As String = "Búsqueda por código"
        Public Const Slash As String = "/"
        Public Const Guión As String = "-"
        Public Const Uno As String = "1"
        ''' <summary>Marcas (negrita) que encierran el código de un tipo de movimiento en las acciones especiales del usuario (Compras/Movimientos).</summary>
        Public Const ValueNegrita As String = "<b>"
        Public Const FinNegrita As String = "</b>"
        ''' <summary>Aviso de la barra de estado al terminar la carga de Compras/Aplicaciones.</summary>
        Public Const MensajeInformaciónCargada As String = "Información cargada."
    End Module
End Namespace
