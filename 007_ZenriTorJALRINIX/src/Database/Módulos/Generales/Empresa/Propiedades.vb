Namespace Database.Módulos.Generales.Empresa
    ' Reportes (007): categoría de las variables de la empresa en los reportes.
    Public Module PropiedadesEmpresa
        Public ReadOnly Nombre As New Propiedad("genemp", "gemp_nom_fis")
    End Module
End Namespace
