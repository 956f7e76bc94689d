Imports DevComponents.DotNetBar

Namespace Templates
Partial Public Class CatalogForm

    ''' <summary>
    ''' Botón de acciones especiales de la barra (oculto hasta que un catálogo le agrega sus
    ''' acciones como SubItems). Los diseñadores de los catálogos le asignan estilo; sus subacciones
    ''' se informan, como los demás botones sin grupo, por ToolBarItemActionChange.
    ''' </summary>
    Protected WithEvents ctrToolItemEspeciales As New ButtonItem With {.Name = "ctrToolItemEspeciales", .Text = "Especiales", .Visible = False}

    Private Sub AgregaToolItemEspeciales(sender As Object, e As EventArgs) Handles MyBase.Load
        If Not ctrToolBar.Items.Contains(ctrToolItemEspeciales) Then
            ctrToolBar.Items.Insert(ctrToolBar.Items.IndexOf(ctrToolItemSeradorTítuloDerecho), ctrToolItemEspeciales)
        End If
    End Sub

End Class
End Namespace
