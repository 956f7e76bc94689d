' Provides a masked phone input that checks the first digits as an area code through
' Ladas.GetClaveLada. A match raises ClaveLadaValidada with the state. A failed three-digit prefix
' raises ErrorClaveLada and clears the input. _Estatus records progress: "" while pending,
' "LADAVALIDA" once a prefix matched, and "VALIDADO" when the field is empty or has passed
' validation. Validating and IsValid both reject a partly filled number, but only Validating
' clears it.
Imports DevComponents.DotNetBar.Controls

Namespace Controles
<ToolboxBitmap("C:\ZenriTor\Core\2020\ZenriTor.Core.Forms\ToolBoxBitmaps\PhoneControl.bmp")>
Public Class PhoneControl

  Private _Estatus As String = "VALIDADO"

  Public Event ErrorClaveLada(sender As Object)
  Public Event ClaveLadaValidada(sender As Object, ByVal Estado As Core.Enumeraciones.EstadosMexicanosEnum)

  Private _AutoValidar As Boolean = True

  Public Property AutoValidar As Boolean
    Get
      Return _AutoValidar
    End Get
    Set
      _AutoValidar = Value
    End Set
  End Property

  Public Sub New()
    ' Initialize everything...
    InitializeComponent()
  End Sub

  Private Sub PhoneControl_TextChanged(sender As Object, e As EventArgs) Handles Me.TextChanged

    ' With AutoValidar off, no lookup runs, and marking the status LADAVALIDA keeps the
    ' three-digit branch from ever firing.
    If Not Me.AutoValidar Then
      Me.Mask = "000-000-0000"
      Me._Estatus = "LADAVALIDA"
    Else
      If Me.Text.Length = 0 Then

        Me.Mask = "000-000-0000"
        Me._Estatus = "VALIDADO"

      ElseIf Me.Text.Length < 2 Then

        Me.Mask = "000-000-0000"
        Me._Estatus = ""
      ElseIf Me.Text.Length = 2 Then

        ' A two-digit prefix that does not match is not an error here; the status stays empty, so
        ' the third digit still gets checked.
        With Core.Funciones.Ladas.GetClaveLada(Me.Text)

          If .Estado <> Nothing Then
            Me.Mask = "000-000-0000"
            Me._Estatus = "LADAVALIDA"
            RaiseEvent ClaveLadaValidada(Me, .Estado)
          Else
            Me._Estatus = ""
            Exit Sub
          End If
        End With

      ElseIf Me.Text.Length = 3 AndAlso (Me._Estatus <> "LADAVALIDA" AndAlso Me._Estatus <> "VALIDADO") Then

        ' This lookup runs only if no two-digit prefix matched. After a match at two digits the
        ' status is LADAVALIDA, so typing a third digit skips it.
        With Core.Funciones.Ladas.GetClaveLada(Me.Text)

          If .Estado <> Nothing Then
            Me.Mask = "000-000-0000"
            Me._Estatus = "LADAVALIDA"
            RaiseEvent ClaveLadaValidada(Me, .Estado)
          Else
            RaiseEvent ErrorClaveLada(Me)
            Me.Mask = "000-000-0000"
            Me.Text = ""
            Me._Estatus = ""
            Me.SelectStart()
          End If

        End With

      End If

    End If
  End Sub

  Private Sub PhoneControl_Validating(sender As Object, e As ComponentModel.CancelEventArgs) Handles Me.Validating
    ' For example, "555-12" is cleared and focus is kept by setting Cancel, while an empty field
    ' passes.
    If Me.Text.Length > 0 AndAlso Not Me.MaskCompleted Then
      Me.Text = ""
      Me._Estatus = ""
      Me.SelectStart()
      e.Cancel = True
    Else
      Me._Estatus = "VALIDADO"
    End If
  End Sub

  Private Sub PhoneControl_Enter(sender As Object, e As EventArgs) Handles Me.Enter

    If Me.Text <> "" Then

      ' The selection is posted through BeginInvoke so that it runs after Enter handling finishes
      ' and is not overridden by the default caret placement.
      Me.FindForm().BeginInvoke(New MethodInvoker(Sub()
                                                    Me.MaskedTextBox.Select(0, 13)
                                                  End Sub))
    Else

      Me.FindForm.BeginInvoke(New MethodInvoker(Sub()
                                                  Me.MaskedTextBox.SelectionLength = 0
                                                  Me.MaskedTextBox.SelectionStart = Me.MaskedTextBox.Text.Length
                                                End Sub))
    End If

  End Sub

  Public Sub SelectEnd()

    Me.MaskedTextBox.SelectionStart = 0

    For i As Integer = 1 To Me.Text.Length
      SendKeys.Send("{RIGHT}")
    Next

  End Sub

  Public Sub SelectStart()

    Me.MaskedTextBox.SelectionStart = 0

    ' Queues one LEFT keystroke per mask character to push the caret to the start of the focused
    ' box.
    For i As Integer = 1 To Me.Mask.Length
      SendKeys.Send("{LEFT}")
    Next

  End Sub

  ''' <summary>
  ''' Applies the same rule as Validating, but without clearing the text or changing the status.
  ''' </summary>
  Public Function IsValid() As Boolean

    If Me.Text.Length = 0 Then
      Return True
    ElseIf Me.Text.Length > 0 AndAlso Not Me.MaskCompleted Then
      Return False
    Else
      Return True
    End If
  End Function

End Class
End Namespace
