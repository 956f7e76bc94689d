Namespace Database.Módulos.Comunes.Mensajes
    Partial Public Class Registro

        ''' <summary>
        ''' Columnas y parámetros de la tabla mensajes que usa Registro (valores de Estructura.ListaCampos).
        ''' </summary>
        Public Class Campos
            ''' <summary>
            ''' GetSentenciaUpdate builds each SET clause as one of these columns set equal to its
            ''' matching parameter.
            ''' </summary>
            Public Const Código As String = "men_cod"
            Public Const Nombre As String = "men_nom"
            Public Const Contenido As String = "men_con"
            ''' <summary>
            ''' Each parameter is its column name with @ in front, and AddParámetros may add a
            ''' suffix for the original values used in WHERE.
            ''' </summary>
            Public Const CódigoParámetroSalvar As String = "@men_cod"
            Public Const NombreParámetroSalvar As String = "@men_nom"
            Public Const ContenidoParámetroSalvar As String = "@men_con"
            Public Const ListaCamposForReports As String = Estructura.ListaCamposForReports
            Public Const GetListaCamposForInsert As String = " (" & Estructura.ListaCampos & ")"
            ''' <summary>
            ''' Values are matched to the insert columns by position, so keep the same order.
            ''' </summary>
            Public Const ValorParámetrosSalvar As String = "(@men_cod,@men_nom,@men_con)"
        End Class

    End Class
End Namespace
