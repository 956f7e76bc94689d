Namespace Database.Módulos.PuntoDeVenta.Temporales
    ' Ticket window: the columns of a ticket kept waiting (pvtatem) by name, as Documentos.Acciones.vb asks them.
    Partial Public Class Registro
        Public Enum CamposEnum
            Sucursal
            Caja
            Nombre
            Información
        End Enum

        ''' <summary>La columna de pvtatem de cada campo.</summary>
        Public Shared Function Columna(Campo As CamposEnum) As String
            Select Case Campo
                Case CamposEnum.Caja : Return "pvtem_caj"
                Case CamposEnum.Nombre : Return "pvtem_nom"
                Case CamposEnum.Información : Return "pvtem_inf"
                Case Else : Return "pvtem_suc"
            End Select
        End Function
    End Class
End Namespace
