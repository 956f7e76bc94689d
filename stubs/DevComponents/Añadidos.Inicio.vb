' Stand-in for DevComponents DotNetBar (commercial suite): members that 007's main window calls.
Namespace DevComponents.DotNetBar
    Partial Public Class Bar
        ''' <summary>The dock tab shown by the bar: selecting one brings its panel to the front.</summary>
        Public Property SelectedDockContainerItem As DockContainerItem
            Get
                If SelectedDockTab < 0 OrElse SelectedDockTab >= Items.Count Then Return Nothing
                Return TryCast(Items(SelectedDockTab), DockContainerItem)
            End Get
            Set(value As DockContainerItem)
                SelectedDockTab = Items.IndexOf(value)
                If value IsNot Nothing AndAlso value.Control IsNot Nothing Then value.Control.BringToFront()
            End Set
        End Property
    End Class
End Namespace
