Namespace Database.Módulos.Ventas.Aplicaciones

    Partial Public Class Registro
        ''' <summary>Columnas de venapl por las que Punto de venta busca lo que un pago aplicó a la nota de un ticket.</summary>
        Public NotInheritable Class TblCampos
            Public Shared ReadOnly SucOrig As New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Sucursal", .Campo = "vapl_suc"}
            Public Shared ReadOnly TipoDocOrig As New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Tipo", .Campo = "vapl_tip"}
            Public Shared ReadOnly FolioDocOrig As New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Folio", .Campo = "vapl_fol"}
            Public Shared ReadOnly TipoDocApli As New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Tipo aplicado", .Campo = "vapl_ref_tip"}
            Public Shared ReadOnly FolioDocApli As New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Folio aplicado", .Campo = "vapl_ref_fol"}
        End Class
    End Class

End Namespace
