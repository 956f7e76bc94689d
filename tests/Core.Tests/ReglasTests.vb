Imports System.Globalization
Imports Xunit
Imports ZenriTor.Core.Enumeraciones
Imports ZenriTor.Core.Funciones

Public Class ReglasTests

    <Fact>
    Public Sub Ladas_ClaveConocidaDaSuEstado_YUnaAjenaNoDaEstado()
        ' Looked up without a state, 424 resolves to Tlaxcala.
        Assert.Equal(EstadosMexicanosEnum.Tlaxcala, Ladas.GetClaveLada("424").Estado)
        ' Una clave que el estado no tiene deja Estado en 0.
        Dim Fallo = Ladas.GetClaveLada("424", "Baja California Sur")
        ' A failed lookup returns an empty ClaveLada rather than throwing.
        Assert.Equal("", Fallo.ClaveLada)
        Assert.Equal(0, CInt(Fallo.Estado))
    End Sub

    <Fact>
    Public Sub Numéricas_ImporteEnLetraContable()
        Dim Anterior = Threading.Thread.CurrentThread.CurrentCulture
        ' The invariant culture keeps the number formatting fixed, so the text does not depend on
        ' the machine's culture; the Finally restores the previous culture.
        Threading.Thread.CurrentThread.CurrentCulture = CultureInfo.InvariantCulture
        Try
            Assert.Equal("UN MIL DOSCIENTOS TREINTA Y CUATRO Pesos 56 CVOS.", Numéricas.GetImporteEnLetra(1234.56))
            ' Zero takes a different shape from nonzero amounts, with no words before Pesos and
            ' the cents written as 00/100.
            Assert.Equal("$Pesos CON 00/100 CVOS.", Numéricas.GetImporteEnLetra(0))
            Assert.Equal("DOS MILLONES TRESCIENTOS CUARENTA Y CINCO MIL SEISCIENTOS SETENTA Y OCHO Pesos 90 CVOS.", Numéricas.GetImporteEnLetra(2345678.9))
        Finally
            Threading.Thread.CurrentThread.CurrentCulture = Anterior
        End Try
    End Sub

    <Fact>
    Public Sub Folios_SiguienteConservaPrefijoYCeros()
        ' With True the numeric tail keeps its width (A0009 gives A0010) and grows only when it
        ' must (F99 gives F100); with False the zeros are dropped (0009 gives 10), and empty text
        ' gives 1.
        Assert.Equal("A0010", Folios.GetSiguienteFolio("A0009", True))
        Assert.Equal("F100", Folios.GetSiguienteFolio("F99", True))
        Assert.Equal("10", Folios.GetSiguienteFolio("0009", False))
        Assert.Equal("1", Folios.GetSiguienteFolio("", True))
    End Sub

End Class
