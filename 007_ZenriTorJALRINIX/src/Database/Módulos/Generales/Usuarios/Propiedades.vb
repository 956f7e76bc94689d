Namespace Database.Módulos.Generales.Usuarios
    ' Reportes (007): Usuario es la categoría de las variables del usuario; Contraseña y Confirmación son
    ' los nombres de las propiedades que nunca pasan al reporte.
    Public Module PropiedadesUsuarios
        Public ReadOnly Usuario As New Propiedad("genusu", "gusu_cod")
        Public ReadOnly Contraseña As New Propiedad("genusu", "gusu_pas", "Contraseña")
        Public ReadOnly Confirmación As Propiedad = Propiedad.Variable("Confirmación")
    End Module
End Namespace
