Namespace Módulos
    ' Formulario de Clientes (Clientes formulario)
    Partial Public Module Constantes
        ''' <summary>Aviso de la barra al terminar una carga, búsqueda o grabación del formulario de Clientes.</summary>
        Public Const NotificaciónListo As String = "Listo"
        ''' <summary>Último carácter del primer código de la serie: con un código de 10 caracteres, "0000000001"
        ''' (Ventas.Clientes.Constantes.ClientePúblicoGeneral).</summary>
        Public Const CaracterInicialSerie As String = "1"
        ''' <summary>Cierran cada comparación de los WHERE de Clientes.BotonesYSegundoPlano.vb, que abre Definición.X.Equal ("columna='"):
        ''' Or la une con la siguiente; And cierra la última.</summary>
        Public Const ConsultaSQLOr As String = "' OR "
        Public Const ConsultaSQLAnd As String = "'"
        ''' <summary>Se añade a la clave del formulario (VENCLI) para abrir sus parámetros especiales: VENCLIPARESP
        ''' (la clave de Aplicaciones.vb).</summary>
        Public Const ClaveAutorizadaTlbbarButtonEditar As String = "PARESP"
        ' Ventas/ClientesResumido.vb
        ''' <summary>Atributo de estilo con el color de la imagen del botón de búsqueda del código.</summary>
        Public Const ButtonCustomImageColor As String = "ButtonCustomImageColor"
        ''' <summary>Aviso de la barra en reposo (tras cargar, buscar o grabar).</summary>
        Public Const MensajeInicial As String = "Listo"
        ''' <summary>Pregunta al cerrar con cambios sin grabar.</summary>
        Public Const MensajeCerrando As String = "Hay cambios sin grabar. ¿Desea cerrar la ventana?"
        ''' <summary>Piezas de los WHERE de ClientesResumido. Código exacto: columna, AndEqual, valor, TextoComillaSimple.
        ''' Búsqueda: tres veces columna, Like, valor y TextoComillaSimple, unidas por AndLike y cerradas por un solo
        ''' TextoParéntesisDer: "vcli_cod LIKE CONCAT('%','x','%') OR … OR vcli_nom_com LIKE CONCAT('%','x')".</summary>
        Public Const AndEqual As String = "='"
        Public Const TextoComillaSimple As String = "'"
        Public Const [Like] As String = " LIKE CONCAT('%','"
        Public Const AndLike As String = ",'%') OR "
        Public Const TextoParéntesisDer As String = ")"
        ''' <summary>Último carácter del primer código que se propone cuando no hay código anterior: "0000000001".</summary>
        Public Const TextoFolioConfiguraciónInválido As String = "1"
    End Module
End Namespace
