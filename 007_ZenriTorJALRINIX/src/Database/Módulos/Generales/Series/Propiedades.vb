Namespace Database.Módulos.Generales.Series
    ' Reportes (007): no hay clase de series generales; los reportes sólo nombran estos argumentos de su
    ' función ProximoTimbre.
    Public Module SeriesGenerales
        Public ReadOnly Serie As Propiedad = Propiedad.Variable("Serie")
        Public ReadOnly TablaActual As Propiedad = Propiedad.Variable("TablaActual")
        Public ReadOnly Sucursal As Propiedad = Propiedad.Variable("Sucursal")
        Public ReadOnly Año As Propiedad = Propiedad.Variable("Año")
    End Module
End Namespace
