''' <summary>
''' Switches between two full-size panels by step number and keeps a message list that follows its
''' newest entry. The constructor shows the first panel, matching Progreso's starting value of 1.
''' </summary>
Public Class WizardControl
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.ctrPanel1.Visible = True
        Me.ctrPanel2.Visible = False

        Me.ctrPanel1.Dock = DockStyle.Fill
        Me.ctrPanel2.Dock = DockStyle.Fill
    End Sub

    Private _Progreso As Integer = 1
    Public Property Progreso() As Integer
        Get
            Return Me._Progreso
        End Get
        Set(ByVal value As Integer)
            Me._Progreso = value

            ' Values other than 1 or 2 are stored but leave the panel visibility unchanged.
            Select Case Me._Progreso
                Case 1
                    Me.ctrPanel1.Visible = True
                    Me.ctrPanel2.Visible = False
                Case 2
                    Me.ctrPanel2.Visible = True
                    Me.ctrPanel1.Visible = False

            End Select
        End Set
    End Property

    Public Sub LimpiarMensajes()
        Me.ctrListado.Items.Clear()
    End Sub

    Public Sub AddMensaje(ByVal Mensaje As String)
        Me.ctrListado.Items.Add(Mensaje)
        ' Selecting the last item scrolls the newest message into view.
        Me.ctrListado.SelectedIndex = Me.ctrListado.Items.Count - 1
    End Sub

End Class
