' Shows one row for applying a payment to a pending document: branch, type, folio, issue and due
' dates, balance, and the amount to apply. The amount is held to the balance in two ways: its
' MaxValue follows each balance change, and validation lowers any larger value. After validation
' the control raises ImporteChanged so the host can react. The color properties copy one value
' onto all seven editors, and resizing lays out the columns from right to left.
Imports DevComponents.Editors
Namespace Controles
Public Class AplicaciónPagos

    Public Event ImporteChanged(sender As Object)

    Private pObligarPagosTotales As Boolean
    ''' <summary>
    ''' When true, only the amount editor is disabled; the amount itself is left as it is.
    ''' </summary>
    Public Property ObligarPagosTotales() As Boolean
        Get
            Return pObligarPagosTotales
        End Get
        Set(ByVal value As Boolean)
            pObligarPagosTotales = value

            ctrImporte.Enabled = Not pObligarPagosTotales
        End Set
    End Property

#Region " Propiedades " 

#Region " Colores de letras y fondos de controles "
    ''' <summary>
    ''' The getter reads only ctrTipo, because the setter gives every editor the same color.
    ''' </summary>
    Public Property ControlesBackColor() As System.Drawing.Color
        Get
            Return ctrTipo.BackColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            ctrSucursal.BackColor = value
            ctrTipo.BackColor = value
            ctrFolio.BackColor = value
            ctrFechaEmisión.BackColor = value
            ctrFechaVencimiento.BackColor = value

            ctrSaldo.BackColor = value
            ctrImporte.BackColor = value
        End Set
    End Property

    Public Property ControlesForeColor() As System.Drawing.Color
        Get
            Return ctrTipo.ForeColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            ctrSucursal.ForeColor = value
            ctrTipo.ForeColor = value
            ctrFolio.ForeColor = value
            ctrFechaEmisión.ForeColor = value
            ctrFechaVencimiento.ForeColor = value

            ctrSaldo.ForeColor = value
            ctrImporte.ForeColor = value
        End Set
    End Property

    Public Property FocusHighlightColor() As Color
        Get
            Return ctrTipo.FocusHighlightColor
        End Get
        Set(value As Color)
            ctrSucursal.FocusHighlightColor = value
            ctrTipo.FocusHighlightColor = value
            ctrFolio.FocusHighlightColor = value
            ctrFechaEmisión.FocusHighlightColor = value
            ctrFechaVencimiento.FocusHighlightColor = value

            ctrSaldo.FocusHighlightColor = value
            ctrImporte.FocusHighlightColor = value
        End Set
    End Property
#End Region

#End Region

#Region " Controles "

    ''' <summary>
    ''' This handles Validated rather than ValueChanged, so the event fires once per committed edit,
    ''' after the clamp in ctrImporte_Validating has run.
    ''' </summary>
    Private Sub ctrImporte_ValueChanged(sender As Object, e As EventArgs) Handles ctrImporte.Validated
        RaiseEvent ImporteChanged(Me)
    End Sub

    Private Sub ctrImporte_Validating(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles ctrImporte.Validating
        ' Example: with a balance of 500, a typed 750 becomes 500 before ImporteChanged is raised.
        If ctrImporte.Value > ctrSaldo.Value Then
            ctrImporte.Value = ctrSaldo.Value
        End If
    End Sub

    Private Sub AplicaciónPagos_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        ctrFolio.Focus()
    End Sub

    Private Sub ctrMovimientoPendiente_GotFocus(sender As Object, e As EventArgs) _
        Handles ctrTipo.GotFocus, ctrSucursal.GotFocus,
                ctrFolio.GotFocus, ctrFechaEmisión.GotFocus, ctrFechaVencimiento.GotFocus
        ' The sender is late-bound, so each editor listed must expose SelectAll.
        sender.SelectAll()
    End Sub

#End Region

#Region " General "

    Private Sub ctrSaldo_ValueChanged(sender As Object, e As EventArgs) Handles ctrSaldo.ValueChanged
        ' This keeps the editor's own upper limit in step with the balance.
        ctrImporte.MaxValue = ctrSaldo.Value
    End Sub

    Private Sub AplicaciónPagosICB_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize

        ' Example with width 600, a 100-wide amount and balance, and 80-wide dates and folio: the
        ' amount's Left is 500 and the balance's 394. The due date gets 208, the issue date 122
        ' and the folio 36, leaving 30.
        Dim vColumnasWidth As Integer = Me.Width
        Dim vSeparador As Integer = 6

        Try
            ctrImporte.Left = vColumnasWidth - ctrImporte.Width
            vColumnasWidth = vColumnasWidth - ctrImporte.Width - vSeparador

            ctrSaldo.Left = vColumnasWidth - ctrSaldo.Width
            vColumnasWidth = vColumnasWidth - ctrSaldo.Width - vSeparador

            ctrFechaVencimiento.Left = vColumnasWidth - ctrFechaVencimiento.Width
            vColumnasWidth = vColumnasWidth - ctrFechaVencimiento.Width - vSeparador

            ctrFechaEmisión.Left = vColumnasWidth - ctrFechaEmisión.Width
            vColumnasWidth = vColumnasWidth - ctrFechaEmisión.Width - vSeparador

            ctrFolio.Left = vColumnasWidth - ctrFolio.Width
            vColumnasWidth = vColumnasWidth - ctrFolio.Width - vSeparador

            ' The branch is pinned to the left edge, and the type's width takes what remains minus
            ' one separator.
            ctrSucursal.Left = 0
            vColumnasWidth = vColumnasWidth - ctrSucursal.Width

            ctrTipo.Width = vColumnasWidth - vSeparador
        Catch ex As Exception

        End Try

    End Sub
#End Region

End Class
End Namespace
