Namespace Bases
    ''' <summary>
    ''' Valores que nombran las clases de datos de Compras: textos de estado de EstatusChanged, la
    ''' sentencia vacía ("nada que hacer") y la lista de campos que trae todas las columnas.
    ''' </summary>
    Public NotInheritable Class Actividades
        ''' <summary>Sin actividad: estado vacío y sentencia vacía (no hay cambios que guardar).</summary>
        Public Const Ninguna As String = ""
        Public Const Guardando As String = "Guardando..."
        Public Const ObteniendoDatos As String = "Obteniendo datos..."
        ''' <summary>Todas las columnas (SELECT *).</summary>
        Public Const Todos As String = "*"
        ''' <summary>Cadena vacía que no se manda como texto de SQL (folio sin asignar).</summary>
        Public Const CadenaVacíaSinSQL As String = ""
        ''' <summary>Marca del folio original mientras se incrementa el consecutivo.</summary>
        Public Const Incrementando As String = "Incrementando"
    End Class
End Namespace
