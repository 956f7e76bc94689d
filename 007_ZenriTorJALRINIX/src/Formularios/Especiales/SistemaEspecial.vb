' Shows a form whose work-area background image depends on TipoSistemaEspecial, which the caller
' must set before the form loads because the Load handler reads it only then. The Load handler
' sets a wait cursor, and the Shown handler restores the default cursor.
Imports ZenriTor.Core.General

Namespace Formularios.Especiales
Public Class SistemaEspecial
#Region "Variables"
    Public TipoSistemaEspecial As TipoSistemaEspecialEnum
#End Region
#Region "Enumeraciones"
    Public Enum TipoSistemaEspecialEnum
        VersiónDemostrativa = 0
        ErrorPAC = 1
    End Enum
#End Region
#Region "Métodos"
    Public Sub New()
        InitializeComponent()
    End Sub
    Private Sub CargaInicial(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        Dim Imagen As Image = Nothing
        ' Any value other than the two enum members leaves Imagen as Nothing, so the panel gets no
        ' background image.
        Select Case TipoSistemaEspecial
            Case TipoSistemaEspecialEnum.VersiónDemostrativa
                Imagen = My.Resources.SistemaDemo
            Case TipoSistemaEspecialEnum.ErrorPAC
                Imagen = My.Resources.[Error]
        End Select

        Me.ctrPanelWorkArea.Style.BackgroundImage = Imagen
        Me.Show()
        Me.Refresh()
    End Sub
    Private Sub FinAspectos(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Me.Cursor = Cursors.Default
    End Sub
    Private Sub Apaga(ByVal sender As Object, ByVal e As System.EventArgs)
    End Sub
#End Region
End Class
End Namespace
