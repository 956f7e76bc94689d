' Shows a dialog for picking a style name. CargarEstilos fills the list with the built-in names
' and then adds the user names read from UserEstilos.txt. Picking an item copies it into the edit
' box. Aceptar cleans up the typed name and appends it to that file when the list does not already
' have it. Both Aceptar and Cancelar hide the form rather than close it, so the caller can read
' Cancelado and ctrEstilo.Text afterwards and reuse the same instance, calling CargarEstilos again
' to see names saved earlier.
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Forms.Funciones
Imports System.ComponentModel
Imports System.IO

Namespace Editores
<ToolboxItem(False)>
Public Class EstiloProviderEditor

#Region "Variables Privadas"
    ''' <summary>
    ''' A relative path, so the file is found through the process's current directory; loading and
    ''' saving both use it.
    ''' </summary>
    Private Const _EstilosFile As String = "UserEstilos.txt"
#End Region

#Region "Propiedades Públicas"
    ''' <summary>
    ''' True after Cancelar or Escape, False after Aceptar; callers check it once the form hides to
    ''' decide whether to use ctrEstilo.Text.
    ''' </summary>
    Public Cancelado As Boolean = False
#End Region

#Region "Métodos Públicos"
    ''' <summary>
    ''' Clearing first lets repeated calls rebuild the list without duplicating entries; custom
    ''' names go after the built-ins in file order, one per line, with no duplicate check.
    ''' </summary>
    Public Sub CargarEstilos()
        ctrListado.Items.Clear()
        ctrListado.Items.Add("AreaDeTrabajo")
        ctrListado.Items.Add("AreaDeTrabajoPrincipal")
        ctrListado.Items.Add("BarraAviso")
        ctrListado.Items.Add("BarraBotones")
        ctrListado.Items.Add("BarraEstado")
        ctrListado.Items.Add("BarraEstadoBotón")
        ctrListado.Items.Add("BarraEstadoBotónDefault")
        ctrListado.Items.Add("BarraEstadoMensaje")
        ctrListado.Items.Add("BarraEstadoProgreso")
        ctrListado.Items.Add("BarraHerramientasBotón")
        ctrListado.Items.Add("BarraInformación")
        ctrListado.Items.Add("BarraInformaciónTítulo")
        ctrListado.Items.Add("BarraInformaciónDescripción")
        ctrListado.Items.Add("BarraMenú")
        ctrListado.Items.Add("BarraHerramientas")
        ctrListado.Items.Add("BarraProgreso")
        ctrListado.Items.Add("BarraProgresoPaso")
        ctrListado.Items.Add("BarraProgresoPasos")
        ctrListado.Items.Add("Botón")
        ctrListado.Items.Add("BotónDefault")
        ctrListado.Items.Add("BotónInPanel")
        ctrListado.Items.Add("CheckBox")
        ctrListado.Items.Add("CircularPictureBox")
        ctrListado.Items.Add("CircularProgress")
        ctrListado.Items.Add("ConsultaGrid")
        ctrListado.Items.Add("ConsultaEditor")
        ctrListado.Items.Add("ComboBox")
        ctrListado.Items.Add("DataGrid")
        ctrListado.Items.Add("DateTime")
        ctrListado.Items.Add("DragDropControl")
        ctrListado.Items.Add("HTMLEditor")
        ctrListado.Items.Add("LabelFlash")
        ctrListado.Items.Add("LabelGroup")
        ctrListado.Items.Add("LabelNormal")
        ctrListado.Items.Add("Link")
        ctrListado.Items.Add("Listado")
        ctrListado.Items.Add("MensajeDontAsk")
        ctrListado.Items.Add("MensajeLink")
        ctrListado.Items.Add("MensajeTítulo")
        ctrListado.Items.Add("MenúItem")
        ctrListado.Items.Add("NumericTextBox")
        ctrListado.Items.Add("Paginación")
        ctrListado.Items.Add("Panel")
        ctrListado.Items.Add("PanelExpandible")
        ctrListado.Items.Add("Switch")
        ctrListado.Items.Add("Tabulador")
        ctrListado.Items.Add("TextBoxNormal")
        ctrListado.Items.Add("ToolItem")
        ctrListado.Items.Add("ToolTip")

        'CARGAR PERSONALIZADOS
        If (IO.File.Exists(_EstilosFile)) Then
            ' Each line becomes one entry exactly as written, so a blank line in the file would
            ' appear as an empty item.
            For Each Líneas As String In IO.File.ReadAllLines(_EstilosFile)
                ctrListado.Items.Add(Líneas)
            Next
        End If
    End Sub
#End Region

#Region "Controles"
    Private Sub ctrEstilo_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles ctrEstilo.PreviewKeyDown, ctrListado.PreviewKeyDown
        ' Escape only sets the flag and does not hide the form, so the dialog stays open until a
        ' button hides it.
        If e.KeyCode = Keys.Escape Then Cancelado = True
    End Sub

    Private Sub ctrListado_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ctrListado.SelectedIndexChanged
        ' SelectedIndex is -1 when the selection is cleared, for example by Items.Clear in
        ' CargarEstilos, and the edit box then keeps its text.
        If ctrListado.SelectedIndex >= 0 Then
            ctrEstilo.Text = ctrListado.Text
        End If
    End Sub

    Private Sub ctrListado_DoubleClick(sender As Object, e As EventArgs) Handles ctrListado.DoubleClick
        ' Goes through the Aceptar handler, so a double-click cleans up and saves the name the
        ' same way as pressing the button.
        ctrAceptar.PerformClick()
    End Sub

    Private Sub ctrCancelar_Click(sender As Object, e As EventArgs) Handles ctrCancelar.Click
        Cancelado = True
        Me.Hide()
    End Sub

    Private Sub ctrAceptar_Click(sender As Object, e As EventArgs) Handles ctrAceptar.Click
        Cancelado = False

        ' The name is cleaned up before the lookup, so the name compared, saved and left in the
        ' edit box is the same string.
        ctrEstilo.Text = AjustaEstilo()

        ' FindStringExact matches the whole name without regard to case, so "barraaviso" matches
        ' "BarraAviso" and is not saved.
        If ctrListado.FindStringExact(ctrEstilo.Text) = -1 Then
            ' The new name goes into the file only; the list on screen does not show it until
            ' CargarEstilos runs again. Any read or write error is caught and the dialog still
            ' hides.
            Try
                Dim Cadena As String = ""

                If (IO.File.Exists(_EstilosFile)) Then
                    Cadena = File.ReadAllText(_EstilosFile)
                End If

                If Cadena = "" Then
                    Cadena = ctrEstilo.Text
                Else
                    ' Lines are joined with vbNewLine and no trailing break, so ReadAllLines reads
                    ' the file back as one name per line.
                    Cadena = Cadena & vbNewLine & ctrEstilo.Text
                End If

                IO.File.WriteAllText(_EstilosFile, Cadena)
            Catch ex As Exception

            End Try
        End If

        Me.Hide()
    End Sub

    Private Function AjustaEstilo() As String
        ' Removes spaces, '=', double quotes and single quotes anywhere in the name, so " Mi
        ' Estilo='x' " becomes "MiEstilox"; Trim then removes any tabs or line breaks left at the
        ' ends.
        Return ctrEstilo.Text.Replace(" ", "").Replace("=", "").Replace("""", "").Replace("'", "").Trim()
    End Function
#End Region

End Class
End Namespace
