Namespace Database.Módulos.Comunes.Reportes
    ' Reportes (007): columnas como las nombra Módulos/Reportes.vb (Campo, Select = tabla.columna, Nombre en el reporte).
    ' Salvo Código, son variables que el reporte recibe (fechas del filtro, saldos y acumulados iniciales).
    Public NotInheritable Class Propiedades
        ''' <summary>
        ''' With table "reportes", Select becomes "reportes.rep_cod", which keeps WHERE clauses over
        ''' joins unambiguous, while Campo stays "rep_cod" and Nombre is "Código".
        ''' </summary>
        Public Shared ReadOnly Código As New Propiedad("reportes", "rep_cod", "Código")
        Public Shared ReadOnly Nombre As New Propiedad("reportes", "rep_nom", "Nombre")
        ''' <summary>
        ''' Nombre and Descripción are also table columns and are built the same way as Código, so
        ''' their Select also carries the "reportes." prefix.
        ''' </summary>
        Public Shared ReadOnly Descripción As New Propiedad("reportes", "rep_des", "Descripción")
        ''' <summary>
        ''' Variable passes an empty table, so Campo, Nombre and Select all equal the given name
        ''' (here "FechaInicial") with no table prefix.
        ''' </summary>
        Public Shared ReadOnly FechaInicial As Propiedad = Propiedad.Variable("FechaInicial")
        Public Shared ReadOnly FechaFinal As Propiedad = Propiedad.Variable("FechaFinal")
        Public Shared ReadOnly IncluirNúmerosDeSerie As Propiedad = Propiedad.Variable("IncluirNúmerosDeSerie")
        ''' <summary>
        ''' Each field is Shared ReadOnly and is built once with the class, so every caller reads
        ''' the same instance.
        ''' </summary>
        Public Shared ReadOnly SaldoAcumuladoInicial As Propiedad = Propiedad.Variable("SaldoAcumuladoInicial")
        Public Shared ReadOnly SaldoAcumuladoAnterior As Propiedad = Propiedad.Variable("SaldoAcumuladoAnterior")
        Public Shared ReadOnly EntradaInicial As Propiedad = Propiedad.Variable("EntradaInicial")
        Public Shared ReadOnly SalidaInicial As Propiedad = Propiedad.Variable("SalidaInicial")
        ''' <summary>
        ''' The Inicial, Anterior and Actual entries for Entrada and Salida follow the same Variable
        ''' rule: the given name is used unchanged as Select.
        ''' </summary>
        Public Shared ReadOnly EntradaAnterior As Propiedad = Propiedad.Variable("EntradaAnterior")
        Public Shared ReadOnly SalidaAnterior As Propiedad = Propiedad.Variable("SalidaAnterior")
        Public Shared ReadOnly EntradaActual As Propiedad = Propiedad.Variable("EntradaActual")
        Public Shared ReadOnly SalidaActual As Propiedad = Propiedad.Variable("SalidaActual")
        Public Shared ReadOnly CapitalInicial As Propiedad = Propiedad.Variable("CapitalInicial")
        Public Shared ReadOnly CapitalAnterior As Propiedad = Propiedad.Variable("CapitalAnterior")
        Public Shared ReadOnly SaldoInicial As Propiedad = Propiedad.Variable("SaldoInicial")
    End Class
End Namespace
