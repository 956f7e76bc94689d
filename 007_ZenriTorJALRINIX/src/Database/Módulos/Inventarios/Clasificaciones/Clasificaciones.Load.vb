Imports ZenriTor.Core.Database

Namespace Database.Módulos.Inventarios.Clasificaciones
    ' Clasificaciones: the members the classification window's code lookup calls (Formularios/Inventarios/
    ' Clasificaciones.vb, its worker's GetRegistro and the completion that reads the result).
    Partial Public Class Colección

        ''' <summary>
        ''' Loads the classifications whose code (COD) and name (NOM) meet the filter, as the window writes it
        ''' (e.g. "NOM LIKE '%x%' OR COD LIKE 'x%'", ordered by NOM).
        ''' </summary>
        Public Function Load(Optional ByVal Parámetros As Parámetros = Nothing) As Integer
            If Parámetros Is Nothing Then Return FillRecords()
            Return FillRecords(New Parámetros With {
                .Where = If(String.IsNullOrEmpty(Parámetros.Where), Parámetros.Where, "iclf_cod IN (SELECT COD FROM (SELECT iclf_cod AS COD, iclf_nom AS NOM FROM invclf) AS Clasificaciones WHERE " & Parámetros.Where & ")"),
                .OrderBy = If(Parámetros.OrderBy, "").Replace("NOM", "iclf_nom").Replace("COD", "iclf_cod")})
        End Function

        ''' <summary>Number of classifications loaded.</summary>
        Public ReadOnly Property Rows As Integer
            Get
                Return Count
            End Get
        End Property

    End Class
End Namespace
