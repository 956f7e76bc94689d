Namespace Formularios.Compras

    ' Lo que Aplicaciones.vb nombra.
    Partial Class Aplicaciones

        ''' <summary>Textos y formatos que Aplicaciones.vb lee como Strings.X (tapan a Microsoft.VisualBasic.Strings sólo aquí).</summary>
        Private NotInheritable Class Strings
            ''' <summary>Sin proveedor de referencia hasta que quien abre la pantalla lo asigna.</summary>
            Public Const General As String = ""
            ''' <summary>Total inicial (nada aplicado).</summary>
            Public Const Dinero As String = "0"
            ''' <summary>Formato de las fechas de emisión y vencimiento de cada fila.</summary>
            Public Const Fechahora As String = "dd/MM/yyyy"
        End Class

    End Class

End Namespace
