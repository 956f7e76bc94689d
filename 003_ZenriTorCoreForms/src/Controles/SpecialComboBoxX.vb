' ComboBoxEx that can open its drop-down list whenever it receives focus, controlled by
' AutoExpandOnFocus.
Namespace Controles
Public Class SpecialComboBoxX
    Inherits DevComponents.DotNetBar.Controls.ComboBoxEx

    Private _AutoExpandOnFocus As Boolean = False

    <System.ComponentModel.Category("ZenriTor"), System.ComponentModel.Description("Devuelve o establece el valor que indica si el control debe expandirse al recibir el foco")> _
    Public Property AutoExpandOnFocus() As Boolean
        Get
            Return _AutoExpandOnFocus
        End Get
        Set(ByVal value As Boolean)
            _AutoExpandOnFocus = value
        End Set
    End Property

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().

    End Sub

    Private Sub Me_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        ' The flag is assigned directly, so gaining focus with it False also closes a list that
        ' was open.
        Me.DroppedDown = Me.AutoExpandOnFocus
    End Sub
End Class
End Namespace
