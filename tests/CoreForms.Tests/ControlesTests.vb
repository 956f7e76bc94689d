Imports Xunit
Imports DevComponents.AdvTree
Imports ZenriTor.Core.Forms.Controles

' One test at a time: the WinForms of Mono (X11, GDI+, Pango) is not safe to use from several threads at once.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Public Class ControlesTests

    Public Sub New()
        ' Each test class calls AbrePantalla in its constructor, before any control is created.
        AbrePantalla()
    End Sub

    ''' <summary>
    ''' Subclass that exposes the protected OnKeyDown, so a test can press keys without showing a
    ''' window.
    ''' </summary>
    Private Class Búsqueda
        Inherits SearchTextBoxX
        Public Sub Tecla(k As Keys)
            OnKeyDown(New KeyEventArgs(k))
        End Sub
    End Class

    <Fact>
    Public Sub EnterSinTextoBuscaSóloSiNoPuedeQuedarVacío()
        ' With CanBeEmpty True, Enter on empty text starts no search; once it is False, the same
        ' key raises IniciarBúsqueda exactly once.
        Dim b As New Búsqueda With {.CanBeEmpty = True}
        Dim búsquedas As Integer = 0
        AddHandler b.IniciarBúsqueda, Sub(s) búsquedas += 1
        b.Tecla(Keys.Enter)
        Assert.Equal(0, búsquedas)
        b.CanBeEmpty = False
        b.Tecla(Keys.Enter)
        Assert.Equal(1, búsquedas)
    End Sub

    <Fact>
    Public Sub CambiarElTextoSueltaElRegistro()
        Dim b As New Búsqueda With {.RegistroSeleccionado = "registro"}
        Dim avisos As New List(Of Object)
        AddHandler b.RegistroChanged, Sub(s, r) avisos.Add(r)
        ' Changing the text drops the selected record and raises RegistroChanged once, with
        ' Nothing as the record.
        b.Text = "otro"
        Assert.Null(b.RegistroSeleccionado)
        Assert.Equal(New Object() {Nothing}, avisos.ToArray())
    End Sub

    <Fact>
    Public Sub UnaSolaCoincidenciaSeSeleccionaSinVentana()
        Dim t As New DataTable()
        t.Columns.Add("Código")
        t.Columns.Add("Nombre")
        t.Rows.Add("A1", "Uno")
        t.Rows.Add("B2", "Dos")
        ' Only the second row matches B2, so MostrarResultados selects that row directly instead
        ' of offering a list.
        Dim b As New Búsqueda With {.Text = "B2"}
        b.MostrarResultados(t, {"Código", "Nombre"}, {50, 100})
        Assert.Equal("Dos", CType(b.RegistroSeleccionado, DataRow)("Nombre"))
    End Sub

    ''' <summary>
    ''' Adds a header for each column with the column object in Tag, then writes the list straight
    ''' into the private _Columnas field by reflection; renaming that field breaks every test that
    ''' uses this helper.
    ''' </summary>
    Private Shared Function Rejilla(ParamArray columnas As CaptureGrid.Columna()) As CaptureGrid
        Dim g As New CaptureGrid With {.PermitirDuplicados = False}
        For Each c In columnas
            g.Columns.Add(New ColumnHeader(c.Texto) With {.Tag = c})
        Next
        ' InicializaColumnas keeps the list; the headers are added here without touching the registry.
        Dim lista = columnas.ToList()
        GetType(CaptureGrid).GetField("_Columnas", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(g, lista)
        Return g
    End Function

    <Fact>
    Public Sub LosRenglonesDuplicadosSeCancelanYLaSumaOmiteTextos()
        Dim g = Rejilla(New CaptureGrid.Columna With {.Texto = "Código", .ChecarDuplicados = True},
                        New CaptureGrid.Columna With {.Texto = "Importe"})
        ' The handler cancels every duplicate, so the second A in Código is refused and AddNewRow
        ' returns Nothing.
        AddHandler g.RegistroDuplicado, Sub(ByRef n As Node, ByRef cancelar As Boolean) cancelar = True
        Assert.NotNull(g.AddNewRow("A", "10"))
        Assert.Null(g.AddNewRow("A", "99"))
        Assert.NotNull(g.AddNewRow("B", "abc"))
        Assert.NotNull(g.AddNewRow("C", "2.5"))
        ' A row with fewer values than columns is refused too, which leaves three rows.
        Assert.Null(g.AddNewRow("solo uno"))
        Assert.Equal(3, g.Nodes.Count)
        ' 10 + 2.5 = 12.5: abc cannot be read as a number and is left out of the sum.
        Assert.Equal(12.5, g.SumarColumna("Importe"))
    End Sub

    <Fact>
    Public Sub LaSumaLeeElTextoDeLaEtiquetaDeLaCelda()
        Dim g = Rejilla(New CaptureGrid.Columna With {.Texto = "Código"},
                        New CaptureGrid.Columna With {.Texto = "Importe"})
        Dim n = g.AddNewRow("A", "10")
        g.AddNewRow("B", "2")
        ' The comment on A's Importe cell replaces the value that is read back: 5 + 2 = 7 for the
        ' whole column, and 5 when filtered to Código = A.
        g.AddComentario(n, "Importe", "5", False)
        Assert.Equal("5", g.GetColumnaValue(n, "Importe"))
        Assert.Equal(7.0, g.SumarColumna("Importe"))
        Assert.Equal(5.0, g.SumarColumnaWhere("Importe", "Código", "A"))
    End Sub

    <Fact>
    Public Sub UnSegundoEstiloReemplazaAlPrimero()
        ' StyleManager settings are global; they are saved here and restored in the Finally, with
        ' the corporate Estilo cleared, so later tests start from the same look.
        Dim Estilo = DevComponents.DotNetBar.StyleManager.Style
        Dim Tinte = DevComponents.DotNetBar.StyleManager.ColorTint
        Dim Metro = DevComponents.DotNetBar.StyleManager.MetroColorGeneratorParameters
        Try
            ' The second call replaces the first style instead of merging with it, so Alto reads
            ' back as the integer 2.
            ZenriTor.Core.Forms.ImagenCorporativa.InicializaEstilo("<Estilo><Barra Alto=""CInt(1)"" /></Estilo>")
            ZenriTor.Core.Forms.ImagenCorporativa.InicializaEstilo("<Estilo><Barra Alto=""CInt(2)"" /></Estilo>")
            Assert.Equal(Of Object)(2, ZenriTor.Core.Forms.ImagenCorporativa.GetEstiloValue("Barra", "Alto"))
        Finally
            ZenriTor.Core.Forms.ImagenCorporativa.Estilo.Clear()
            DevComponents.DotNetBar.StyleManager.Style = Estilo
            DevComponents.DotNetBar.StyleManager.ColorTint = Tinte
            DevComponents.DotNetBar.StyleManager.MetroColorGeneratorParameters = Metro
        End Try
    End Sub

    <Fact>
    Public Sub BorrarRenglonesSeleccionaElQueOcupaSuLugar()
        Dim g = Rejilla(New CaptureGrid.Columna With {.Texto = "Código"})
        g.PermitirDuplicados = True
        For Each c In {"A", "B", "C", "D"}
            g.AddNewRow(c)
        Next
        Dim avisos As Integer = 0
        AddHandler g.ContenidoChanged, Sub(s) avisos += 1
        ' Deleting B at index 1 leaves C in its place and selected, and ContenidoChanged is raised
        ' once for the whole deletion.
        g.SelectedNode = g.Nodes(1)
        g.DeleteSelectedRows()
        Assert.Equal({"A", "C", "D"}, g.Nodes.Cast(Of Node)().Select(Function(n) n.Text).ToArray())
        Assert.Equal("C", g.SelectedNode.Text)
        Assert.Equal(1, avisos)
    End Sub

    ''' <summary>Con sólo TODOS en el rango (elegido mientras no hay registros), el total que llega después es el tamaño de la página.</summary>
    <Fact>
    Public Sub ConSóloTodosLaPáginaTomaElTotalQueLlega()
        ' The range is set before any total exists; setting TotalRegistros to 2 then raises
        ' PáginaChanged once, with 2 records per page.
        Dim p As New PaginationControl With {.RangoRegistros = ""}
        Dim tamaños As New List(Of Integer)
        AddHandler p.PáginaChanged, Sub(s, Página, PorPágina, Limit) tamaños.Add(PorPágina)
        p.TotalRegistros = 2
        Assert.Equal({2}, tamaños.ToArray())
    End Sub

End Class

Public Class TeléfonoTests

    Public Sub New()
        AbrePantalla()
    End Sub

    ''' <summary>A phone box that receives typed characters as the window system sends them (WM_CHAR).</summary>
    Private Class Teléfono
        Inherits PhoneControl
        Public Sub Teclear(texto As String)
            For Each c In texto
                ' Each character goes straight to WndProc as a window message, so the control's
                ' own typing path runs; reading Handle creates the window handle when it does not
                ' exist yet.
                Dim m = Message.Create(Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero)
                WndProc(m)
            Next
        End Sub
    End Class

    <Fact>
    Public Sub LaLadaDaElEstadoYUnaDesconocidaBorraElNúmero()
        Using t As New Teléfono()
            Dim estados As New List(Of ZenriTor.Core.Enumeraciones.EstadosMexicanosEnum)
            Dim errores As Integer = 0
            AddHandler t.ClaveLadaValidada, Sub(s, e) estados.Add(e)
            AddHandler t.ErrorClaveLada, Sub(s) errores += 1
            ' Once 424 is typed it is recognized as Tlaxcala with no error; six digits do not make
            ' a valid number yet, and after 4567 the ten digits do.
            t.Teclear("424123")
            Assert.Equal({ZenriTor.Core.Enumeraciones.EstadosMexicanosEnum.Tlaxcala}, estados.ToArray())
            Assert.Equal(0, errores)
            Assert.Equal("424123", t.Text)
            Assert.False(t.IsValid())
            t.Teclear("4567")
            Assert.True(t.IsValid())
        End Using
        Using t As New Teléfono()
            Dim errores As Integer = 0
            AddHandler t.ErrorClaveLada, Sub(s) errores += 1
            ' An unknown lada raises ErrorClaveLada once and clears the text, and an empty box
            ' counts as valid.
            t.Teclear("000")
            Assert.Equal(1, errores)
            Assert.Equal("", t.Text)
            Assert.True(t.IsValid())
        End Using
    End Sub

End Class

Public Class CódigoPostalTests
    Implements IClassFixture(Of ServidorCódigosPostales)

    ''' <summary>
    ''' The fixture parameter makes xUnit start the stub server before these tests; its value is not
    ''' used here.
    ''' </summary>
    Public Sub New(Servidor As ServidorCódigosPostales)
        AbrePantalla()
    End Sub

    <Fact>
    Public Sub ElCódigoConocidoDaSusColoniasYCambiarloPideOtraBúsqueda()
        ' Value 1000 finds the colonias that the stub gives for code 01000.
        Using c As New CódigoPostalControl With {.Usuario = "usuario", .Value = 1000}
            Dim verificados As Integer = 0
            AddHandler c.CódigoPostalVerificado, Sub(s) verificados += 1
            c.IniciaValidación()
            Assert.True(c.Verificado)
            Assert.Equal({"San Ángel", "San Ángel Inn"}, c.Colonias.Rows.Cast(Of DataRow)().Select(Function(r) r("name").ToString()).OrderBy(Function(n) n).ToArray())
            ' Unlike the raw service rows checked in CódigosPostalesTests, adminName1 here is in
            ' upper case and reads Ciudad de México instead of Distrito Federal.
            Assert.Equal("CIUDAD DE MÉXICO", c.Colonias.Rows(0)("adminName1"))
            Assert.Equal("Álvaro Obregón", c.Colonias.Rows(0)("adminName2"))

            ' Changing Value clears Verificado at once; validating the unknown code still raises
            ' CódigoPostalVerificado, for 2 in all, and leaves an empty table.
            c.Value = 99999
            Assert.False(c.Verificado)
            c.IniciaValidación()
            Assert.Equal(0, c.Colonias.Rows.Count)
            Assert.Equal(2, verificados)
        End Using
    End Sub

End Class
