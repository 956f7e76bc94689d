Namespace Database.Módulos.Compras.Documentos
    ' Valores de Módulos.Constantes que Registro lee como Constantes.X (esta clase los tapa en el espacio Documentos).
    Partial Public Class Constantes
        Public Shared ReadOnly Property MóduloCompras As String
            Get
                Return JALRINIX.Módulos.Constantes.MóduloCompras
            End Get
        End Property
        Public Shared ReadOnly Property EstatusActivo As String
            Get
                Return JALRINIX.Módulos.Constantes.EstatusActivo
            End Get
        End Property
        Public Shared ReadOnly Property EstatusCancelado As String
            Get
                Return JALRINIX.Módulos.Constantes.EstatusCancelado
            End Get
        End Property
    End Class
End Namespace

Namespace Database.Módulos.Inventarios
    ''' <summary>Columnas de Inventarios (invcfgmov, invdoc) que nombran los documentos de Compras.</summary>
    Public Module CamposCompras
        Public Const CampoCmiMov As String = "icm_cod"
        Public Const CampoCdocSuc As String = "idoc_suc"
        Public Const CampoCdocRefMod As String = "idoc_ref_mod"
        Public Const CampoCdocRefTip As String = "idoc_ref_tip"
        Public Const CampoCdocFolModCom As String = "idoc_ref_fol"
        Public Const CampoCdocRefEsp As String = "idoc_ref_esp"
        Public Const CampoCdocSta As String = "idoc_sta"
        ''' <summary>Tipo de movimiento de inventarios de las compras (entrada, invcfgmov 1).</summary>
        Public Const MovimientoCompra As Short = 1
    End Module
End Namespace
