Imports Xunit
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Forms.Templates

Public Class PlantillasTests

    Public Sub New()
        ' xUnit builds a new instance of the class for every Fact, so AbrePantalla runs before
        ' each test.
        AbrePantalla()
    End Sub

    ''' <summary>A search box that receives typed characters as the window system sends them (WM_CHAR).</summary>
    Private Class Teclado
        Inherits SearchTextBoxX
        Public Sub Teclear(texto As String)
            For Each c In texto
                ' The character code goes in WParam and LParam stays zero. Calling WndProc
                ' directly handles each character at once, in order, without going through the
                ' message queue.
                Dim m = Message.Create(Handle, &H102, New IntPtr(AscW(c)), IntPtr.Zero)
                WndProc(m)
            Next
        End Sub
    End Class

    ''' <summary>A catalog window with a search box and a capture grid opens,
    ''' takes typed text, and a click on a toolbar button raises ToolBarItemActionChange with its tag.</summary>
    <Fact>
    Public Sub CatálogoAbreTomaTextoYLaBarraAvisaLaAcción()
        Using f As New CatalogForm()
            Dim búsqueda As New Teclado With {.Name = "ctrBuscar", .Location = New Point(10, 100), .Width = 200}
            Dim rejilla As New CaptureGrid With {.Location = New Point(10, 140), .Size = New Size(300, 120)}
            f.Controls.Add(búsqueda)
            f.Controls.Add(rejilla)
            Dim acciones As New List(Of String)
            AddHandler f.ToolBarItemActionChange, Sub(a) acciones.Add(a)
            f.Show()
            f.Activate()
            Eventos()
            búsqueda.Select()
            Eventos()
            búsqueda.Teclear("ABC")
            Eventos()
            Assert.Equal("ABC", búsqueda.Text)

            ' The save button is clicked as the user does: through the strip the bar shows.
            Dim guardar = Control(Of ButtonItem)(f, "ctrToolItemSave")
            guardar.Enabled = True
            Dim barra = Control(Of Bar)(f, "ctrToolBar")
            Dim tira = barra.Controls.OfType(Of ToolStrip)().Single()
            ' The strip item is matched by having the save ButtonItem as its Tag. Single fails the
            ' test if no item, or more than one, carries it.
            Dim botón = tira.Items.Cast(Of ToolStripItem)().Single(Function(i) i.Tag Is guardar)
            botón.PerformClick()

            ' Exactly one action must arrive, and it must be the save item's tag text. A second
            ' event or a different tag breaks the comparison.
            Assert.Equal({CStr(guardar.Tag)}, acciones.ToArray())
        End Using
    End Sub

    <Fact>
    Public Sub MarcarNuevoPoneAñadirYApagaLaBúsqueda()
        Using f As New CatalogForm With {.CanSearch = True}
            Dim cambios As Integer = 0
            ' Counts every raised DatabaseActionChanged, so the final check can show how many mode
            ' switches fired it.
            AddHandler f.DatabaseActionChanged, Sub() cambios += 1
            Dim buscar = Control(Of ButtonItem)(f, "ctrToolItemSearch")

            ' Checked is set directly rather than clicked. Checking New alone must switch the
            ' action to Añadir and turn searching off.
            Control(Of ButtonItem)(f, "ctrToolItemNew").Checked = True
            Assert.Equal(CatalogForm.DatabaseAcciónEnum.Añadir, f.DatabaseAcción)
            Assert.False(buscar.Enabled)

            Control(Of ButtonItem)(f, "ctrToolItemEdit").Checked = True
            Assert.Equal(CatalogForm.DatabaseAcciónEnum.Modificar, f.DatabaseAcción)
            Assert.True(buscar.Enabled)
            ' Two events means one per Checked assignment. Checking Edit must not add a separate
            ' event for New being unchecked.
            Assert.Equal(2, cambios)
        End Using
    End Sub

    <Fact>
    Public Sub LosBotonesDeGrupoNoAvisanAcción()
        Using f As New CatalogForm()
            Dim acciones As New List(Of String)
            AddHandler f.ToolBarItemActionChange, Sub(a) acciones.Add(a)
            Dim borrar = Control(Of ButtonItem)(f, "ctrToolItemDelete")
            borrar.Enabled = True
            ' RaiseClick goes straight to the item's click. The delete button still switches the
            ' action to Eliminar but raises no toolbar action.
            borrar.RaiseClick()
            Assert.Empty(acciones)
            Assert.Equal(CatalogForm.DatabaseAcciónEnum.Eliminar, f.DatabaseAcción)
        End Using
    End Sub

    <Fact>
    Public Sub ElMensajeDevuelveElBotónPulsado()
        ' The timer ticks on the UI thread while Mensaje.Show below keeps its dialog open, so the
        ' click happens from inside that wait.
        Dim t As New Timer With {.Interval = 300}
        AddHandler t.Tick, Sub()
                               Dim m = Application.OpenForms.OfType(Of MessageForm)().FirstOrDefault()
                               If m Is Nothing OrElse Not m.Visible Then Return
                               ' Stopping before the click makes the button press happen once,
                               ' even if later ticks arrive while the form closes.
                               t.Stop()
                               ' With YesNo buttons, the second button is expected to give
                               ' DialogResult.No.
                               Control(Of ButtonX)(m, "ctrBotón2").PerformClick()
                           End Sub
        t.Start()
        Dim r = ZenriTor.Core.Forms.Mensaje.Show(Nothing, "Texto", "Encabezado", Botones:=MessageBoxButtons.YesNo)
        t.Dispose()
        Assert.Equal(DialogResult.No, r.Resultado)
    End Sub

End Class
