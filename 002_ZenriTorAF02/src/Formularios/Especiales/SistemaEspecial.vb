Namespace Formularios.Especiales
Public Class SistemaEspecial
    ''' <summary>
    ''' Read only in Load, so set it before showing the form; it defaults to VersiónDemostrativa,
    ''' the first enum value.
    ''' </summary>
    Public TipoSistemaEspecial As TipoSistemaEspecialEnum
    Public Enum TipoSistemaEspecialEnum
        VersiónDemostrativa
    End Enum

    ''' <summary>
    ''' Constructor de la clase donde se inicializan los componentes
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub New()
        ' Llamada necesaria por el diseñador.
        InitializeComponent()
    End Sub


    Private Sub Me_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Stays the wait cursor until Me_Shown restores the default.
        Me.Cursor = Cursors.WaitCursor

        Dim imagen As Image = Nothing
        Select Case Me.TipoSistemaEspecial
            Case TipoSistemaEspecialEnum.VersiónDemostrativa
                imagen = My.Resources.VersiónDemostrativa
        End Select
        ' Any type without a Case leaves imagen as Nothing, which clears the banner set in the
        ' designer.
        Me.ctrPanelWorkArea.Style.BackgroundImage = imagen

        '--- Forzamos el dibujado del formulario
        Me.Show()
        '--- Actualizamos el formulario
        Me.Refresh()
    End Sub


    ''' <summary>
    ''' Evento que se dispara una vez mostrado el formulario
    ''' </summary>
    Private Sub Me_Shown(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Shown
        '--- Liberamos el mouse
        Me.Cursor = Cursors.Default
    End Sub

End Class
End Namespace
