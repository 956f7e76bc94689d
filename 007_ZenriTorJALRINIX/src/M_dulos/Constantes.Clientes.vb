Namespace Módulos
    ' Formulario de Clientes (Clientes formulario)
    Partial Public Module Constantes
        ''' <summary>Aviso de la barra al terminar una carga, búsqueda o grabación del formulario de Clientes.</summary>
        Public Const NotificaciónListo As String = "Listo"
        ''' <summary>Último carácter del primer código de la serie: con un código de 10 caracteres, "0000000001"
        ''' (Ventas.Clientes.Constantes.ClientePúblicoGeneral).</summary>
        Public Const CaracterInicialSerie As String = "1"
        ''' <summary>Cierran cada comparación de los WHERE de Clientes.7.vb, que abre Definición.X.Equal ("columna='"):
        ''' Or la une con la siguiente; And cierra la última.</summary>
        Public Const ConsultaSQLOr As String = "' OR "
        Public Const ConsultaSQLAnd As String = "'"
        ''' <summary>Se añade a la clave del formulario (VENCLI) para abrir sus parámetros especiales: VENCLIPARESP
        ''' (la clave de Aplicaciones.vb).</summary>
        Public Const ClaveAutorizadaTlbbarButtonEditar As String = "PARESP"
    End Module
End Namespace
