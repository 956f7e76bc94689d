Namespace Database.Módulos.Generales.Documentos
    ' Reportes (007): no hay clase de documentos generales; los reportes nombran de ella el código de
    ' cualquier registro (Nombre de la propiedad Código, que no se copia a las variables) y, cuando el
    ' filtro no eligió productor, cliente o proveedor, la condición "Código = RegistroPredeterminado",
    ' que aquí es "1= 1" (todos los renglones).
    Public NotInheritable Class Propiedades
        Public Shared ReadOnly Código As New Propiedad("", "1", "Código")
        Public Shared ReadOnly Descripción As Propiedad = Propiedad.Variable("Descripción")
    End Class
    Public Module DocumentosGenerales
        Public Const RegistroPredeterminado As Integer = 1
    End Module
End Namespace
