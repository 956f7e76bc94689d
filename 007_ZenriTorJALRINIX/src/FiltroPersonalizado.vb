' A user control that pairs a title label with a search box for picking an article, customer,
' branch or salesperson record. TipoBúsqueda decides which lookup opens when the box's custom
' button is clicked or F6 is pressed inside it. The chosen record's Código goes into the box text
' and the record into its Registroseleccionado, and then RegistroChanged is raised with the box.
' Focus given to the control is passed to the box, which selects its text.
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.JALRINIX.Database.Módulos
Imports ZenriTor.JALRINIX.Módulos
Namespace Filtros.Personalizados


Public Class FiltroPersonalizado


#Region "Atributos"


    ''' <summary>
    ''' A control whose TipoBúsqueda is never set searches branches.
    ''' </summary>
    Private zTipoBúsqueda As TipoBúsquedaEnum = TipoBúsquedaEnum.Sucursal


#End Region

#Region "Eventos"

    Public Event RegistroChanged(ByVal sender As Object)

#End Region

#Region "Propiedades"

    ''' <summary>
    ''' These expose the inner label and box, so the host can change the title or read the box's
    ''' text and selected record directly.
    ''' </summary>
    Public ReadOnly Property TítuloControl() As LabelX
        Get
            Return Me.ctrTítulo
        End Get
    End Property

    Public ReadOnly Property RegistroControl() As SearchTextBoxX
        Get
            Return Me.ctrRegistro
        End Get
    End Property

    Public Property TipoBúsqueda As TipoBúsquedaEnum
        Get
            Return zTipoBúsqueda
        End Get
        Set(value As TipoBúsquedaEnum)
            zTipoBúsqueda = value
        End Set
    End Property


#End Region


#Region "Constructor"

    Public Sub New()

        ' Llamada necesaria para el diseñador.
        InitializeComponent()

        ' Agregue cualquier inicialización después de la llamada a InitializeComponent().
        ctrRegistro.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.ImagenBusquedaMini, 12, 12)

    End Sub


#End Region

    Private Sub FiltroPersonalizado_GotFocus(sender As Object, e As EventArgs) Handles Me.GotFocus
        ctrRegistro.Focus()
    End Sub


    Private Sub ctrRegistro_GotFocus(sender As Object, e As EventArgs) Handles ctrRegistro.GotFocus
        ' sender is typed as Object, so SelectAll is resolved at run time against the search box.
        sender.SelectAll()
    End Sub

    Private Sub ctrRegistro_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ctrRegistro.KeyDown
        Select Case e.KeyCode
            ' F6 is marked handled and suppressed so it never reaches the box as input. It
            ' triggers the same lookup as a button click, but only while the box is the active
            ' control.
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True
                If Me.ActiveControl Is ctrRegistro Then
                    ctrRegistro.PerformButtonCustomClick()
                End If
            Case Else
                ' Omisión...
        End Select
    End Sub

    Private Sub ctrRegistro_ButtonCustomClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrRegistro.ButtonCustomClick
        ' When the box is not Activo, nothing happens and RegistroChanged is not raised.
        If Not sender.Activo Then
            ' Omisión...
        Else
            Select Case zTipoBúsqueda
                Case TipoBúsquedaEnum.Artículo
                    Dim Registro As New Database.Módulos.Inventarios.Artículos.Registro
                    ' The record built on the previous line is replaced by the lookup result. The
                    ' text and selection change only when a record with a non-empty Código comes
                    ' back, so cancelling the lookup leaves both as they were.
                    Registro = Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.INVART, ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.Contiene, "", 0, "", False)
                    If Registro IsNot Nothing Then
                        If Registro.Código <> "" Then
                            sender.text = Registro.Código
                            sender.Registroseleccionado = Registro
                        Else
                            ' pass
                        End If
                    Else
                        ' pass
                    End If
                Case TipoBúsquedaEnum.Cliente
                    Dim Registro As New Database.Módulos.Ventas.Clientes.Registro
                    Registro = Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.VENCLI, ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.Contiene, "", 0, "", False)
                    If Registro IsNot Nothing Then
                        If Registro.Código <> "" Then
                            sender.text = Registro.Código
                            sender.Registroseleccionado = Registro
                        Else
                            ' pass
                        End If
                    Else
                        ' pass
                    End If
                Case TipoBúsquedaEnum.Sucursal
                    Dim Registro As New Generales.Sucursales.Registro
                    Registro = Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.GENSUC, ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.Contiene, "", 0, "", False)
                    If Registro IsNot Nothing Then
                        If Registro.Código <> "" Then
                            sender.text = Registro.Código
                            sender.Registroseleccionado = Registro
                        Else
                            ' pass
                        End If
                    Else
                        ' pass
                    End If
                Case TipoBúsquedaEnum.Vendedor
                    Dim Registro As New Database.Módulos.Ventas.Vendedores.Registro
                    Registro = Búsquedas.BuscarRegistro(Me, Aplicaciones.AplicacionesEnum.VENVEN, ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.Contiene, "", 0, "", False)
                    If Registro IsNot Nothing Then
                        If Registro.Código <> "" Then
                            sender.text = Registro.Código
                            sender.Registroseleccionado = Registro
                        Else
                            ' pass
                        End If
                    Else
                        ' pass
                    End If
                Case Else
                    ' pass
            End Select
            ' Raised after every lookup attempt, including a cancelled one or an unmatched
            ' TipoBúsqueda, so handlers should read Registroseleccionado rather than assume it
            ' changed.
            RaiseEvent RegistroChanged(Me.ctrRegistro)
        End If
    End Sub


    Private Sub ctrRegistro_TextChanged(sender As Object, e As EventArgs) Handles ctrRegistro.TextChanged
        ' Text changes made while the box lacks focus are ignored.
        If Not sender.TieneElFoco Then
            ' Si no tiene el foco, no hace nada...
        Else
            Dim xTextoModificado As Boolean = True
            ' Si procede iniciar la búsqueda.
            If sender Is Me.ctrRegistro Then
                ' Typed edits clear the box's Tag. Because this handler is wired only to
                ' ctrRegistro, this branch is the one that runs, and xTextoModificado is always
                ' True.
                sender.Tag = ""
            ElseIf Not xTextoModificado Then
                ' Se omite'...
            Else
                ' Omisión...
            End If
        End If
    End Sub

    ''' <summary>
    ''' The values are fixed at 0 to 3 and select the lookup run in ctrRegistro_ButtonCustomClick.
    ''' </summary>
    Enum TipoBúsquedaEnum
        Artículo = 0
        Cliente = 1
        Sucursal = 2
        Vendedor = 3
    End Enum

End Class
End Namespace
