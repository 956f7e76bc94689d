Namespace Database.Módulos.Comunes.ParámetrosEspeciales

    Partial Public Class Registro
        ''' <summary>Columnas de parametrosespeciales por las que filtran los que las piden (Punto de venta).</summary>
        Public NotInheritable Class TblCampos
            ''' <summary>El catálogo (sistema o módulo) dueño de los parámetros.</summary>
            Public Shared ReadOnly Sistema As New ZenriTor.Core.Database.Bases.Columna With {.Texto = "Catálogo", .Campo = "pes_cat"}
        End Class
    End Class

End Namespace
