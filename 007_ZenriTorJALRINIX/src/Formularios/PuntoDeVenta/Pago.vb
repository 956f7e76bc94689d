Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Extensiones
Imports ZenriTor.Core.Forms.Extensiones
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.PuntoDeVenta
Public Class Pago
    ''' <summary>
    ''' TotalVenta must be set before the form loads, because the load step uses it for the limits
    ''' and the initial amounts.
    ''' </summary>
    Public TotalVenta As Double = 0.0

    Public PagoTotalPorDefault As Boolean
    Public PagoEfectivo As Double = 0.0
    Public PagoTarjeta As Double = 0.0
    Public PagoTransferencia As Double = 0.0
    Public PagoDébito As Double = 0.0
    Public PagoCambio As Double = 0.0

    Sub New()
        ' Llamada requerida por el diseñador.
        InitializeComponent()
        ' Inicialización de controles.
        InicializaControles()
    End Sub

    'Se ejecuta justo antes de que se muestre el formulario
    Private Sub FormularioAlCargar(sender As Object, e As EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor

        'Agregamos a la lista de controles a bloquear durante una operación en ejecución
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrButtonsBar)

        ctrAyuda.Visible = False

        'Totales
        ctrTarjeta.MaxValue = TotalVenta
        ' Card, debit and transfer are capped at the sale total, so an amount above the total can
        ' only come from cash. For example, a total of 100 paid with 150 cash leaves 50 change.
        ctrDébito.MaxValue = TotalVenta
        ctrTransferencia.MaxValue = TotalVenta
        ctrTotalVenta.Value = TotalVenta
        If PagoTotalPorDefault Then
            ' This prefills cash with the whole sale so the cashier can accept at once.
            ctrEfectivo.Value = TotalVenta
        Else
            ctrEfectivo.Value = 0
        End If
        ctrTarjeta.Value = 0
        ctrDébito.Value = 0
        ctrTransferencia.Value = 0

        'Mostramos el formulario antes de iniciar código que pueda retrasar su visualizacion
        Show()
        Refresh()
    End Sub

    'Se ejecuta cuando el formulario es mostrado
    Private Sub FormularioOnShow(sender As Object, e As EventArgs) Handles Me.Shown
        ChangeNotificación(Módulos.Constantes.MensajeEsperando)
        Me.Cursor = Cursors.Default
        ' The first change display is computed here from the amounts set at load.
        CalcularCambio()
        ctrEfectivo.Focus()
    End Sub

    'Captura el evento para saber si se presiona la tecla Enter y actuar en consecuencia
    Private Sub FormularioAlPresionarTecla(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            Select Case True
                Case Me.ActiveControl Is ctrTotalVenta
                    ctrEfectivo.Focus()
                Case Me.ActiveControl Is ctrEfectivo
                    ' From cash, Enter follows the tab order. From card, debit and transfer it
                    ' cycles back to cash.
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrTarjeta
                    ctrDébito.Focus()
                Case Me.ActiveControl Is ctrDébito
                    ctrTransferencia.Focus()
                Case Me.ActiveControl Is ctrTransferencia
                    ctrEfectivo.Focus()
                Case Me.ActiveControl Is ctrCambio
                    ctrEfectivo.Focus()
            End Select
        End If
    End Sub

    'Muestra la ayuda al recibir el control el foco
    Private Sub ctrEfectivo_GotFocus(sender As Object, e As EventArgs) Handles ctrEfectivo.GotFocus, ctrTarjeta.GotFocus, ctrTransferencia.GotFocus, ctrDébito.GotFocus
        ctrAyuda.Visible = True
    End Sub

    'Se ejecuta al perder el control el foco
    Private Sub CtrEfectivoOnLostFocus(sender As Object, e As EventArgs) Handles ctrEfectivo.LostFocus, ctrTarjeta.LostFocus, ctrTransferencia.LostFocus, ctrDébito.LostFocus
        ctrAyuda.Visible = False
    End Sub

    'Completa el importe del control activo con el remanente de la venta
    Private Sub ctrEfectivo_KeyDown(sender As Object, e As KeyEventArgs) Handles ctrEfectivo.KeyDown, ctrTarjeta.KeyDown, ctrTransferencia.KeyDown, ctrDébito.KeyDown
        Select Case e.KeyCode
            Case Keys.F2
                Dim Acumulado As Double = 0.0
                Select Case True
                    Case Me.ActiveControl Is ctrEfectivo
                        Acumulado = ctrTarjeta.Value + ctrDébito.Value + ctrTransferencia.Value
                        ' The focused field receives whatever the other three leave of the total.
                        ' For example, a total of 100 with 30 card and 20 debit fills cash with
                        ' 50.
                        ctrEfectivo.Value = TotalVenta - Acumulado
                    Case Me.ActiveControl Is ctrTarjeta
                        Acumulado = ctrEfectivo.Value + ctrDébito.Value + ctrTransferencia.Value
                        ctrTarjeta.Value = TotalVenta - Acumulado
                    Case Me.ActiveControl Is ctrDébito
                        Acumulado = ctrEfectivo.Value + ctrTarjeta.Value + ctrTransferencia.Value
                        ctrDébito.Value = TotalVenta - Acumulado
                    Case Me.ActiveControl Is ctrTransferencia
                        Acumulado = ctrEfectivo.Value + ctrTarjeta.Value + ctrDébito.Value
                        ctrTransferencia.Value = TotalVenta - Acumulado
                End Select
        End Select
    End Sub

    'Calcular remanente e indicar cambio en caso de tenerlo
    Private Sub CambioVenta(sender As Object, e As EventArgs) Handles ctrEfectivo.ValueChanged, ctrTarjeta.ValueChanged, ctrTransferencia.ValueChanged, ctrDébito.ValueChanged
        'No iniciar el control mientras el formulario está siendo construido
        If Not sender.Builded Then
            Exit Sub
        End If

        Modificado = True

        'Actualizamos los caracteres disponibles en el control de texto de tipo TextBoxX
        If TypeOf (sender) Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf (sender) Is Core.Forms.Controles.PasswordTextBoxX Then
            ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Módulos.Constantes.CaracteresDisponibles & FormatNumber(sender.MaxLength, 0)
        End If

        'Calcula el cambio
        CalcularCambio()

        'Activa o desactiva el botón de 'Aceptar'
        ctrAceptar.Enabled = (ctrTarjeta.Value + ctrDébito.Value + ctrTransferencia.Value) <= TotalVenta
    End Sub

    'Salvar el control-objeto
    Private Sub SalvarControles(sender As Object, e As EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click
        If Not sender.Constructing Then
            Exit Sub
        End If

        Select Case True
            Case sender Is ctrAceptar
                PagoEfectivo = ctrEfectivo.Value
                PagoTarjeta = ctrTarjeta.Value
                PagoDébito = ctrDébito.Value
                PagoTransferencia = ctrTransferencia.Value
                ' PagoCambio is written only on overpayment; otherwise it keeps its prior value,
                ' which starts at zero. For example, a total of 100 paid with 120 cash gives 20.
                If PagoEfectivo + PagoTarjeta + PagoDébito + PagoTransferencia > TotalVenta Then
                    PagoCambio = (PagoEfectivo + PagoTarjeta + PagoDébito + PagoTransferencia) - TotalVenta
                End If
                ' Accept reports DialogResult.Yes, not OK.
                DialogResult = DialogResult.Yes
            Case sender Is ctrCancelar
                DialogResult = DialogResult.Cancel
        End Select
    End Sub

    'Calcular remanente e indicar cambio en caso de tenerlo
    Private Sub CalcularCambio()
        ' A positive difference is change and a negative one is still missing. For example, a
        ' total of 100 paid with 60 cash and 30 card gives -10, shown as "Complementar" 10.
        Dim Diferencia As Double = ctrEfectivo.Value + ctrTarjeta.Value + ctrDébito.Value + ctrTransferencia.Value - TotalVenta

        If Diferencia >= 0 Then
            ctrMensaje.Text = "Cambio"
        Else
            ctrMensaje.Text = "Complementar"
        End If
        ' The sign is carried by the message text, and ctrCambio has a minimum of zero, so only
        ' the magnitude is stored.
        ctrCambio.Value = Math.Abs(Diferencia)
    End Sub
End Class
End Namespace
