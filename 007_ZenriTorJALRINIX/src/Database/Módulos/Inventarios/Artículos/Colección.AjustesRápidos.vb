Namespace Database.Módulos.Inventarios.Artículos

    ' Inventarios: la pantalla de ajustes rápidos llena la colección con Add(Parámetros) (late-bound).
    Partial Public Class Colección

        ''' <summary>Agrega a la colección los artículos que cumplen Parámetros (los de FillRecords).</summary>
        Public Overloads Sub Add(ByVal Parámetros As ZenriTor.Core.Database.Parámetros)
            Dim Leídos As New Colección
            Leídos.FillRecords(Parámetros)
            AddRange(Leídos)
        End Sub

    End Class

End Namespace
