Namespace Database.Módulos.Cooperativas.Viajes
    ' Reportes (007): no hay clase ni tabla de viajes; los reportes de cooperativas sólo nombran estas
    ' variables (importes de un viaje), que reciben en cero.
    Public NotInheritable Class Propiedades
        Public Shared ReadOnly Pagar As Propiedad = Propiedad.Variable("Pagar")
        Public Shared ReadOnly Total As Propiedad = Propiedad.Variable("Total")
        Public Shared ReadOnly Compras As Propiedad = Propiedad.Variable("Compras")
        Public Shared ReadOnly Ventas As Propiedad = Propiedad.Variable("Ventas")
        Public Shared ReadOnly Gastos As Propiedad = Propiedad.Variable("Gastos")
        Public Shared ReadOnly Anticipo As Propiedad = Propiedad.Variable("Anticipo")
        Public Shared ReadOnly Abonos As Propiedad = Propiedad.Variable("Abonos")
        Public Shared ReadOnly PagoDirecto As Propiedad = Propiedad.Variable("PagoDirecto")
        Public Shared ReadOnly Ajustes As Propiedad = Propiedad.Variable("Ajustes")
    End Class
End Namespace
