Namespace Formularios.Ventas
Partial Public Class Movimientos

    ' Ventas Movimientos (007): nombres y textos que las piezas leen.

    ''' <summary>Código de rol de la forma (el módulo de ventas).</summary>
    Private Const atrVentas As String = "VEN"
    ''' <summary>Atributo de estilo con el color de los símbolos (como Ventas Tipos lee "ColorSymbolEstandar").</summary>
    Private Const constCaracter As String = "ColorSymbolEstandar"
    Private Const String_Empty As String = ""
    ''' <summary>Separador entre la abreviatura del tipo y el folio de un documento aplicado.</summary>
    Private Const _Delimitador As String = "-"
    ''' <summary>Título de la búsqueda de movimientos del tipo elegido.</summary>
    Private Const _CódigoReferencia As String = "Código de referencia"
    ''' <summary>
    ''' Título de la búsqueda de clientes y el código que no admite movimientos: vacío (un cliente sin código
    ''' no se puede procesar).
    ''' </summary>
    Private Const _Dependencia As String = ""
    Private Const MensajeCaracteresDisponiblesTextdoxX As String = " de "
    ''' <summary>Aviso de la barra de estado cuando cambia la captura.</summary>
    Private Const TipoCambio As String = "Información modificada"
    ''' <summary>Apartado del registro de Windows antes del directorio de la empresa (como Báscula).</summary>
    Private Const LlaveRegistro As String = "ZenriTor\"
    Private Const Mensaje_Descripción As String = "Descripción"
    ''' <summary>Texto del UUID de un documento aplicado, en la descripción del renglón del pago.</summary>
    Private Const String_Folio_No As String = " (Folio fiscal: "
    Private Const String_Identificador_01 As String = ")"
    Private Const Comillas As String = "'"
    ' Nombres que no dicen su valor (ayudas, artículo del concepto y su filtro): devuelven su propio nombre.
    Private Const STR_IN_REF_13_5_3_1 As String = "STR_IN_REF_13_5_3_1"
    Private Const STR_InRefID_22_15_12_2 As String = "STR_InRefID_22_15_12_2"
    Private Const STR_In_RefID_3_1 As String = "STR_In_RefID_3_1"
    Private Const String_ArtículoTipo_13_ConceptoIvaParaIdentificarSaldosAFavor As String = "String_ArtículoTipo_13_ConceptoIvaParaIdentificarSaldosAFavor"

    ''' <summary>Formatos de fecha con que se guarda el movimiento (fecha y hora; fecha de vencimiento).</summary>
    Private NotInheritable Class Format_Date_Time_2
        Friend NotInheritable Class Formatting
            Friend Const Format As String = "yyyy-MM-dd HH:mm:ss"
        End Class
    End Class
    Private NotInheritable Class Format_Date_4
        Friend NotInheritable Class Formatting
            Friend Const Format As String = "yyyy-MM-dd"
        End Class
    End Class

    ''' <summary>
    ''' Columnas de venapl con que se busca la aplicación de un pago (Código es el título de la búsqueda de
    ''' la cuenta bancaria).
    ''' </summary>
    Private NotInheritable Class Campos
        Friend Const Código As String = "Código"
        Friend Const Sucursal As String = "vapl_suc"
        Friend Const IDTipo As String = "vapl_tip"
        Friend Const Folio As String = "vapl_fol"
        Friend Const ReferenciaTipo As String = "vapl_ref_tip"
    End Class

    Private NotInheritable Class Notificaciones
        Friend Const OperaciónCancelada As String = "Operación cancelada por el usuario"
        ''' <summary>Descripción del renglón único de un pago (5) y de una nota de crédito (6); le siguen los documentos aplicados.</summary>
        Friend Const ImportePorConceptosRelacionadosAlPago5 As String = "Pago de los documentos relacionados"
        Friend Const ImportePorConceptosRelacionadosAlPago6 As String = "Nota de crédito de los documentos relacionados"
    End Class

    ''' <summary>
    ''' Los parámetros de ventas de la sucursal que .SegundoPlano carga (objConfiguraciónVentas): sus parámetros especiales
    ''' dicen si se cobra a clientes de otras sucursales (como lo lee Ventas Aplicaciones).
    ''' </summary>
    Private ReadOnly Property objSucursal As Database.Módulos.Ventas.Configuración.Parámetros.Registro
        Get
            Return objConfiguraciónVentas
        End Get
    End Property

    ''' <summary>La ventana principal (la pantalla donde está decide el ancho de la forma); si no hay, la propia forma.</summary>
    Private Function ObtenerVentanaPrincipal() As Control
        For Each Forma As Form In Application.OpenForms
            If TypeOf Forma Is Global.ZenriTor.JALRINIX.Formularios.Principal Then Return Forma
        Next
        Return Me
    End Function

    ''' <summary>
    ''' Los nombres de estilo que el Designer da a cada control (Estilos.Instancia.X): cada uno es su propio nombre.
    ''' </summary>
    Friend NotInheritable Class Estilos
        Friend Shared ReadOnly Property Instancia As New Estilos
        Friend ReadOnly Property BarraBotón As String = "BarraBotón"
        Friend ReadOnly Property BarraEstado As String = "BarraEstado"
        Friend ReadOnly Property BarraEstadoElemento As String = "BarraEstadoElemento"
        Friend ReadOnly Property BarraEstadoProgreso As String = "BarraEstadoProgreso"
        Friend ReadOnly Property BarraInformación As String = "BarraInformación"
        Friend ReadOnly Property BarraInformaciónTítulo As String = "BarraInformaciónTítulo"
        Friend ReadOnly Property Botón As String = "Botón"
        Friend ReadOnly Property ControlSuperToolTip As String = "ControlSuperToolTip"
        Friend ReadOnly Property Entrada As String = "Entrada"
        Friend ReadOnly Property EntradaCombo As String = "EntradaCombo"
        Friend ReadOnly Property EntradaFecha As String = "EntradaFecha"
        Friend ReadOnly Property EntradaTexto As String = "EntradaTexto"
        Friend ReadOnly Property Etiqueta As String = "Etiqueta"
        Friend ReadOnly Property EtiquetaEstatus As String = "EtiquetaEstatus"
        Friend ReadOnly Property EtiquetaSímbolo As String = "EtiquetaSímbolo"
        Friend ReadOnly Property ImagenTítulo As String = "ImagenTítulo"
        Friend ReadOnly Property NúmeroPorcentaje As String = "NúmeroPorcentaje"
        Friend ReadOnly Property Panel As String = "Panel"
        Friend ReadOnly Property PanelBotón As String = "PanelBotón"
        Friend ReadOnly Property PanelÁreaDeTrabajo As String = "PanelÁreaDeTrabajo"
        Friend ReadOnly Property Título As String = "Título"
    End Class

End Class
End Namespace
