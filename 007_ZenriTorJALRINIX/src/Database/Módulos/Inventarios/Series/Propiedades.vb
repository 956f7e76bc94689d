Namespace Database.Módulos.Inventarios.Series
    ' Reportes (007): argumentos de la función ProximoFolio que los reportes registran (Campo y Nombre).
    Public Module PropiedadesSeries
        Public ReadOnly Serie As New Propiedad("invser", "iser_ser", "Serie")
        Public ReadOnly Año As Propiedad = Propiedad.Variable("Año")
        Public ReadOnly NoSerie As Propiedad = Propiedad.Variable("NoSerie")
        Public ReadOnly Decimales As Propiedad = Propiedad.Variable("Decimales")
    End Module
End Namespace
