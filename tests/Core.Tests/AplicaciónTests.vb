Imports Xunit
Imports ZenriTor.Core.Aplicación
Imports ZenriTor.Core.Enumeraciones

Public Class AplicaciónTests

    ''' <summary>
    ''' Expected strings are built from the entry assembly's version rather than written out, so
    ''' they follow whatever assembly the process started from.
    ''' </summary>
    Private Shared ReadOnly V As Version = Reflection.Assembly.GetEntryAssembly().GetName.Version

    <Fact>
    Public Sub Versión_Formatos()
        Assert.Equal($"{V.Major}.{V.Minor}", Versión.GetVersión(VersiónFormatEnum.SoloDosDígitos))
        ' Build and Revision are -1 when the version leaves them undefined; Math.Max turns that
        ' into 0, which is how the Normal format is expected to show them.
        Assert.Equal($"{V.Major}.{V.Minor}.{Math.Max(V.Build, 0)}.{Math.Max(V.Revision, 0)}", Versión.GetVersión(VersiónFormatEnum.Normal))
        ' CustomFormat is shared state, so the Finally sets it back to empty whether or not the
        ' assert passes.
        Versión.CustomFormat = "v{0}-{1}"
        Try
            Assert.Equal($"v{V.Major}-{V.Minor}", Versión.GetVersión(VersiónFormatEnum.Personalizado))
        Finally
            Versión.CustomFormat = ""
        End Try
    End Sub

    <Fact>
    Public Sub Título_MarcaVersiónNombreYPersonalizado()
        TítuloFormularios.TítuloFormat = TítuloFormatEnum.MarcaVersiónNombre
        Assert.Equal($"{Ensamblado.Marca} {V.Major}.{V.Minor} - {Ensamblado.Nombre}", TítuloFormularios.GetTítulo())
        TítuloFormularios.TítuloFormat = TítuloFormatEnum.TítuloPersonalizado
        ' {0} takes the brand and {1} the name, so this format gives "Nombre de Marca"; the
        ' Finally restores Full and an empty format for later tests.
        TítuloFormularios.CustomFormat = "{1} de {0}"
        Try
            Assert.Equal($"{Ensamblado.Nombre} de {Ensamblado.Marca}", TítuloFormularios.GetTítulo())
        Finally
            TítuloFormularios.TítuloFormat = TítuloFormatEnum.Full
            TítuloFormularios.CustomFormat = ""
        End Try
    End Sub

End Class
