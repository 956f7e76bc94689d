Namespace Database.Módulos.Ventas.Documentos

    Partial Public Class Registro
        ''' <summary>Columnas de vendoc por las que Punto de venta busca la nota de un ticket (su tipo y folio).</summary>
        Public NotInheritable Class TblCampos
            Public Shared ReadOnly Sucursal As New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Sucursal", .Campo = "vdoc_suc"}
            Public Shared ReadOnly TipoRef As New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Tipo", .Campo = "vdoc_tip"}
            Public Shared ReadOnly Referencia As New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Folio", .Campo = "vdoc_fol"}
        End Class
    End Class

End Namespace
