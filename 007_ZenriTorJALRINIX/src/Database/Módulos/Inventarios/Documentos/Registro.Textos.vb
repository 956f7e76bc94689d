Namespace Database.Módulos.Inventarios.Documentos

    ''' <summary>
    ''' Documentos.Constantes (tipos de documento) tapa a Módulos.Constantes dentro de este espacio de nombres:
    ''' aquí se reenvían los miembros de Módulos.Constantes que leen Registro, Colección y Renglones.
    ''' </summary>
    Partial Public Class Constantes
        Public Shared ReadOnly Property MóduloInventarios As String
            Get
                Return Global.ZenriTor.JALRINIX.Módulos.Constantes.MóduloInventarios
            End Get
        End Property
        Public Shared ReadOnly Property MóduloCompras As String
            Get
                Return Global.ZenriTor.JALRINIX.Módulos.Constantes.MóduloCompras
            End Get
        End Property
        Public Shared ReadOnly Property MóduloVentas As String
            Get
                Return Global.ZenriTor.JALRINIX.Módulos.Constantes.MóduloVentas
            End Get
        End Property
        Public Shared ReadOnly Property EstatusActivo As String
            Get
                Return Global.ZenriTor.JALRINIX.Módulos.Constantes.EstatusActivo
            End Get
        End Property
        Public Shared ReadOnly Property EstatusCancelado As String
            Get
                Return Global.ZenriTor.JALRINIX.Módulos.Constantes.EstatusCancelado
            End Get
        End Property
        ' Formatos de las columnas numéricas de la búsqueda de renglones.
        Public Const FormatoEntero As String = "#,##0"
        Public Const FormatoDecimal As String = "#,##0.00"
    End Class

    Partial Public Class Registro
        ''' <summary>Columnas de invdoc (y la abreviatura del tipo, de invcfgmov) que lee el documento.</summary>
        Private NotInheritable Class Campos
            Public Const Sucursal As String = "idoc_suc"
            Public Const Tipo As String = "idoc_tip"
            Public Const Folio As String = "idoc_fol"
            Public Const Fecha As String = "idoc_fch"
            Public Const Estatus As String = "idoc_sta"
            Public Const Concepto As String = "idoc_con"
            Public Const Importe As String = "idoc_imp"
            Public Const ReferenciaMódulo As String = "idoc_ref_mod"
            Public Const ReferenciaTipo As String = "idoc_ref_tip"
            Public Const ReferenciaFolio As String = "idoc_ref_fol"
            Public Const ReferenciaEspecial As String = "idoc_ref_esp"
            Public Const FechaDeCancelación As String = "idoc_fch_can"
            Public Const TipoAbreviatura As String = "icm_abr"
        End Class
    End Class

End Namespace
