Namespace Database.Módulos.Sat.Banco

    ''' <summary>Columnas de satban con que el formulario Formularios/SAT/Bancos arma sus búsquedas.</summary>
    Public NotInheritable Class Propiedades
        Public Const Codigo As String = "sban_cod"
        Public Const Nombre As String = "sban_nom"
    End Class

    ''' <summary>Nombre con que el formulario Formularios/SAT/Bancos carga la colección.</summary>
    Partial Public Class Colección

        ''' <summary>Carga los bancos que cumplen los parámetros (todos sin ellos).</summary>
        Public Function CargarDatos(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
            Return FillRecords(Parámetros)
        End Function

    End Class

End Namespace
