Namespace Filtros.Compras
    ' Filtros: textos y piezas SQL que nombra el filtro auxiliar de Compras (OBSOLETO)
    ' (tabla comdoc). Su WHERE (sucursal, proveedor, periodo, estatus) es SQL de MariaDB; su
    ' ConsultaInicial sigue siendo una condición suelta (no una consulta que el reporte pueda correr).
    Partial Public Class Auxiliar

        ''' <summary>Constantes de este filtro (evita la ambigüedad entre Core.Database.Constantes y Módulos.Constantes).</summary>
        Private NotInheritable Class Constantes
            Public Const ValorCadenaNula As String = ""
            ''' <summary>Separa los estatus marcados: Aceptar divide el Tag de ctrEstatus por ",".</summary>
            Public Const SQLCamposSeparador As String = ","
            Public Const SQLCamposUnion As String = " - "
            Public Const FormatoServidor8 As String = "yyyyMMdd"
            Public Const FormatoServidor6 As String = "yyMMdd"
            Public Shared ReadOnly Property EstatusActivo As String
                Get
                    Return Módulos.Constantes.EstatusActivo
                End Get
            End Property
            Public Shared ReadOnly Property MensajeGrabandoInformación As String
                Get
                    Return Módulos.Constantes.MensajeGrabandoInformación
                End Get
            End Property
            Public Shared ReadOnly Property MensajeListo As String
                Get
                    Return Módulos.Constantes.MensajeListo
                End Get
            End Property
            Public Shared ReadOnly Property ParámetroAgregar As String
                Get
                    Return Módulos.Constantes.ParámetroAgregar
                End Get
            End Property
            Public Shared ReadOnly Property ParámetroEditar As String
                Get
                    Return Módulos.Constantes.ParámetroEditar
                End Get
            End Property
            Public Shared ReadOnly Property ParámetroEliminar As String
                Get
                    Return Módulos.Constantes.ParámetroEliminar
                End Get
            End Property
        End Class

        ''' <summary>Piezas SQL de la condición sobre comdoc.</summary>
        Private NotInheritable Class FiltroSql
            Public Const Where As String = "cdoc_suc = '"
            Public Const CerrarComillas As String = "'"
            Public Const Unir As String = " AND "
            Public Const Abrir As String = " AND ("
            Public Const Abrir2 As String = ")"
            Public Const FuncionDeCampo As String = "(cdoc_sta = '"
            Public Const FuncionCerrarParéntesis As String = "')"
            Public Const CamposSeparador As String = "' AND cdoc_sta = '"
            Public Const SoloSucursal As String = "cdoc_suc = "
            Public Const Mayor As String = " >= "
        End Class

        Private Const Comillas As String = "'"

    End Class
End Namespace

Namespace Database.Módulos.Compras.Documentos
    ''' <summary>Filtros: lo que Filtros/Compras/Auxiliar nombra de los documentos de compras.</summary>
    Public Module ConstantesFiltros
        ''' <summary>Título de la búsqueda del proveedor (BuscarRegistro lo recibe como TextoTítulo).</summary>
        Public Const CampoCódigo As String = "Código del proveedor"
    End Module
    Public NotInheritable Class Campos
        Public NotInheritable Class Fechas
            Public Const FechaCaptura As String = "cdoc_fch"
        End Class
    End Class
End Namespace
