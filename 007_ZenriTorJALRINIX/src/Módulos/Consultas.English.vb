Namespace Módulos

    ''' <summary>
    ''' Textos y piezas SQL que Módulos.Consultas nombra como English.X (Reportes y Consultas, 007).
    ''' Las piezas WHERE comparan con la sucursal de trabajo como valor @Sucursal (el código
    ''' de una consulta, @Código) y usan las columnas de sql/01-esquema.sql.
    ''' Clase y no módulo: sus nombres (Código, Tipo, Fecha…) no deben verse sin calificar.
    ''' </summary>
    Friend NotInheritable Class English

        ' Títulos, textos y ayudas
        Public Const IniciaConsulta As String = "IniciaConsulta"
        Public Const Modificar_diseño_de_consulta As String = "Modificar diseño de consulta"
        ''' <summary>Texto de la llamada y centinela de CreateConsultaData para la carga de muestra del diseñador.</summary>
        Public Const Modificar_esta_configuración As String = "Modificar esta configuración"
        Public Const Configuración As String = "Configuración"
        Public Const TítuloError As String = "Se ha detectado un error inesperado..."
        Public Const TítuloConsulta As String = "Consulta"
        Public Const ClaveMensaje As String = "NO VOLVER A PREGUNTAR"
        Public Const No_hay_información_a_mostrar As String = "No hay información a mostrar"

        ' Consulta por código (tabla consultas)
        Public Const cod As String = "con_cod=@Código"

        ' Cierra la comilla del estatus
        Public Const ConSucursal As String = "'"

        ' Bancos (bandoc no tiene sucursal: la da su cuenta)
        Public Const where_Bancos_Documentos_Modulo_sucursal_codigo As String = "(SELECT bcta_suc FROM bancta WHERE bcta_cod=bdoc_cta)=@Sucursal"
        Public Const Tipo As String = " AND bdoc_tip="
        Public Const Tipo_auditoría As String = " AND bdoc_tip<>"
        Public Const Estatus____ As String = " AND bdoc_sta='"
        Public Const Código As String = "bdoc_fol"

        ' Inventarios
        Public Const where_ajuste_ As String = "idoc_suc=@Sucursal"
        Public Const Ajuste_estat_ As String = " AND idoc_sta='"
        Public Const codAs As String = "idoc_fol"
        Public Const Artículo As String = "iren_art"

        ' Compras
        Public Const Comp_docu_modulo_sucursal_codigo As String = "cdoc_suc=@Sucursal"
        Public Const Compras_Documento__tipo__ As String = " AND cdoc_tip="
        Public Const Compras_estatus_ As String = " AND cdoc_sta='"
        Public Const Proveedor As String = "cdoc_pro"
        Public Const Fecha As String = "cdoc_fch"

        ' Ventas
        Public Const modulo_sucursal_codigo As String = "vdoc_suc=@Sucursal"
        Public Const Ventas_Documento__tipo__ As String = " AND vdoc_tip="
        Public Const ConSucursal__estat_ As String = " AND vdoc_sta='"
        Public Const Tipo_ As String = " AND vapl_tip="
        Public Const Cliente As String = "vdoc_cli"
        Public Const Ventas_cliente As String = "vdoc_cli"
        Public Const fch_alta As String = "vdoc_fch"
        Public Const Aplicaciones_fecha As String = "vapl_fch"

    End Class

End Namespace
