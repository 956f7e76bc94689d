Namespace Formularios.Ventas.Configuración
    ' Ventas/Compras formularios (007): textos de la lista y del editor de Movimientos.
    Partial Public Class Movimientos
        ''' <summary>Textos de la columna y del combo Tipo (el orden del combo da el Tipo grabado).</summary>
        Private Const ctrItemSumar As String = "Sumar al saldo"
        Private Const ctrItemDescontar As String = "Descontar del saldo"
        Private Const ctrItemNinguno As String = "Ninguno"
        ''' <summary>Folio y reporte de los movimientos fijos (código 0 o menor).</summary>
        Private Const ctrItemIgnorar As String = "-"
        ''' <summary>Etiqueta del código sin fila seleccionada, y lo que sigue al código con una seleccionada.</summary>
        Private Const ctrTítuloSinSeleccionar As String = "-"
        Private Const ctrTítuloSeleccionado As String = "."
        ''' <summary>Une los caracteres escritos con el máximo en la barra de estado: "3 de 10".</summary>
        Private Const ctrTítuloCaracteres As String = " de "
    End Class
End Namespace
