Namespace Database.Módulos.Comunes

    ''' <summary>Sufijos de los nombres de parámetro de una copia del registro (Punto de venta, Inventarios).</summary>
    Partial Public NotInheritable Class Sufijos
        ''' <summary>Los valores del registro original (RegistroOriginal).</summary>
        Public Const Original As String = "_Original"
    End Class

End Namespace
