Imports DevComponents.Editors
Imports System.Windows.Forms
Imports System.ComponentModel

Namespace Controles
''' <summary>
''' A paging bar. Every change to the total, the page size or the page goes through
''' ActualizaControl, which refreshes the buttons and labels and raises PáginaChanged.
''' </summary>
Public Class PaginationControl
    ''' <summary>
    '''  Se declara un delegado para el manejo del evento
    ''' </summary>
    ''' <param name="sender">Objeto que puede estar vacío</param>
    ''' <param name="Página">Número de página [1,2,3]</param>
    ''' <param name="RegistrosPorPágina">Registros por página [10,25,50,100]</param>
    ''' <param name="SentenciaLimit">Cadena lista para utilizar en un LIMIT de SQL</param>
    Public Delegate Sub PáginaChangedEventHandler(sender As Object, ByVal Página As Integer, ByVal RegistrosPorPágina As Integer, ByVal SentenciaLimit As String)

    ''' <summary>
    ''' Evento que se ejecutará cuando cambie el número de página
    ''' </summary>
    Public Event PáginaChanged As PáginaChangedEventHandler

    ''' <summary>
    ''' Número de página que se está mostrando
    ''' </summary>
    Private _PáginaActual As Integer = 0

    ''' <summary>
    ''' Número de registros que se están mostrado por página
    ''' </summary>
    Private _RegistrosPorPágina As Integer = 0

    ''' <summary>
    ''' Indica cuantas páginas se pueden mostrar
    ''' </summary>
    Private _TotalPáginas As Integer = 0

    ''' <summary>
    ''' Proporciona unas les acceso al comportamiento de los eventos (Disparar o no disparar)
    ''' </summary>
    Private _FireEvents As Boolean = True

    <Browsable(False)>
    Public Property FireEvents As Boolean
        Get
            Return _FireEvents
        End Get
        Set(value As Boolean)
            ' When false, page state and labels are still updated but PáginaChanged is not raised.
            _FireEvents = value
        End Set
    End Property


    Private _RangoRegistros As String = "10,25,50,100"

    ''' <summary>
    ''' Establece las opciones válidas que pueden mostrarse para los registros por página (Valores seperados por comas (10,25,50))
    ''' </summary>
    Public Property RangoRegistros As String
        Get
            Return _RangoRegistros
        End Get
        Set(value As String)
            _RangoRegistros = value

            ''' Se limpia la lista de la lista de Registros por página
            ''' para recargarlos
            ctrRegistrosPorPágina.Items.Clear()

            ''' Se elimina el espacio del string y se separan los valores por coma para 
            ''' crear un array, se pasan los valores enteros y si son válidos 
            ''' entonces se agregan a la lista de registros por página
            For Each n As String In _RangoRegistros.Split(New Char() {","c}, StringSplitOptions.RemoveEmptyEntries)
                n = n.Trim
                Dim ValorEntero As New Integer
                If Int32.TryParse(n, ValorEntero) Then
                    ctrRegistrosPorPágina.Items.Add(New ComboItem() With {.Text = CInt(n), .TextAlignment = StringAlignment.Near})
                End If
            Next

            '' Se agrega la opción TODOS al combo de Registros por página
            If IncluirTodosEnRango Then ctrRegistrosPorPágina.Items.Add(New ComboItem() With {.Text = "TODOS", .TextAlignment = StringAlignment.Near})
            ''' Se selecciona el primer elemento del combo
            ctrRegistrosPorPágina.SelectedIndex = 0

            _TotalPáginas = Math.Ceiling(_TotalRegistros / _RegistrosPorPágina)

            ''' Se actualiza el control
            ActualizaControl()
        End Set
    End Property

    Private _TotalRegistros As Integer = 0

    ''' <summary>
    ''' Establece cuantos se van a mostrar y recalcula cuantas
    ''' </summary>
    <Browsable(False)>
    Public Property TotalRegistros As Integer
        Get
            Return _TotalRegistros
        End Get
        Set(value As Integer)
            ' FormatNumber uses no decimals and the current culture's grouping. The <b> markup is
            ' rendered by LabelX.
            _TotalRegistros = value
            '' establece el texto
            ctrTotalRegistros.Text = " <b>" & FormatNumber(_TotalRegistros, 0) & "</b> registros recuperados"

            '' Se resetea la página y las páginas
            If _TotalRegistros = 0 Then
                _PáginaActual = 0
                _TotalPáginas = 0
            Else
                ' Page 0 is used only while there are no records. Any nonzero total restarts at
                ' page 1.
                _PáginaActual = 1
                If ctrRegistrosPorPágina.SelectedItem IsNot Nothing AndAlso ctrRegistrosPorPágina.SelectedItem.ToString.ToUpper = "TODOS" Then _RegistrosPorPágina = _TotalRegistros
                _TotalPáginas = Math.Ceiling(_TotalRegistros / _RegistrosPorPágina)
            End If

            '' Se actualiza el control
            ActualizaControl()
        End Set
    End Property

    Private _ButtonsSymbolColor As Color = Color.Black

    ''' <summary>
    ''' Regula el color de los botones
    ''' </summary>
    Public Property ButtonsSymbolColor As Color
        Get
            Return _ButtonsSymbolColor
        End Get
        Set(value As Color)
            _ButtonsSymbolColor = value
            ctrPrimera.SymbolColor = _ButtonsSymbolColor
            ctrAnterior.SymbolColor = _ButtonsSymbolColor
            ctrSiguiente.SymbolColor = _ButtonsSymbolColor
            ctrUltima.SymbolColor = _ButtonsSymbolColor
        End Set
    End Property

    Private _PaginationVisible As Boolean = True

    Public Property PaginationVisible As Boolean
        Get
            Return _PaginationVisible
        End Get
        Set(value As Boolean)
            _PaginationVisible = value
            ' This only hides the selector. The buttons, page text and event follow the new value
            ' at the next ActualizaControl.
            ctrRegistroPorPágina.Visible = value
            ctrRegistrosPorPágina.Visible = value

        End Set
    End Property

    Public Property ComboBackColor As Color
        Get
            Return ctrRegistrosPorPágina.BackColor
        End Get
        Set(value As Color)
            ctrRegistrosPorPágina.BackColor = value
        End Set
    End Property

    Public Property ComboDisabledBackColor As Color
        Get
            Return ctrRegistrosPorPágina.DisabledBackColor
        End Get
        Set(value As Color)
            ctrRegistrosPorPágina.DisabledBackColor = value
        End Set
    End Property

    Public Property ComboFocusHighlightColor As Color
        Get
            Return ctrRegistrosPorPágina.FocusHighlightColor
        End Get
        Set(value As Color)
            ctrRegistrosPorPágina.FocusHighlightColor = value
        End Set
    End Property

    Public Property ComboForeColor As Color
        Get
            Return ctrRegistrosPorPágina.ForeColor
        End Get
        Set(value As Color)
            ctrRegistrosPorPágina.ForeColor = value
        End Set
    End Property

    Private _LabelsForeColor As Color = Color.Black

    Public Property LabelsForeColor As Color
        Get
            Return _LabelsForeColor
        End Get
        Set(value As Color)
            _LabelsForeColor = value
            ctrPágina.ForeColor = _LabelsForeColor
            ctrTotalRegistros.ForeColor = _LabelsForeColor
            ctrRegistroPorPágina.ForeColor = _LabelsForeColor
        End Set
    End Property

    ''' <summary>
    ''' Atiende la pulsación de los botones de navegación entre páginas
    ''' </summary>
    ''' <param name="sender">Objeto, control, etc que se presionó en este caso un botón de control</param>
    ''' <param name="e">Parametros adicionales del evento</param>
    Private Sub ctrBotones_Click(sender As Object, e As EventArgs) Handles ctrPrimera.Click, _
                                                                           ctrAnterior.Click, _
                                                                           ctrSiguiente.Click, _
                                                                           ctrUltima.Click
        Select Case True
            Case sender Is ctrPrimera
                If _PáginaActual > 1 OrElse _PáginaActual = 0 Then
                    _PáginaActual = 1
                    ActualizaControl()
                End If

                ''' El foco queda en el primer botón habilitado
                Select Case True
                    Case ctrPrimera.Enabled
                        ctrPrimera.Focus()
                    Case ctrAnterior.Enabled
                        ctrAnterior.Focus()
                    Case ctrSiguiente.Enabled
                        ctrSiguiente.Focus()
                    Case ctrUltima.Enabled
                        ctrUltima.Focus()
                End Select
            Case sender Is ctrAnterior
                If _PáginaActual > 1 OrElse _PáginaActual = 0 Then
                    _PáginaActual -= 1
                    ActualizaControl()
                End If

                ''' El foco queda en el primer botón habilitado
                Select Case True
                    Case ctrAnterior.Enabled
                        ctrAnterior.Focus()
                    Case ctrSiguiente.Enabled
                        ctrSiguiente.Focus()
                    Case ctrUltima.Enabled
                        ctrUltima.Focus()
                    Case ctrPrimera.Enabled
                        ctrPrimera.Focus()
                End Select
            Case sender Is ctrSiguiente
                ' Forward moves stop at _TotalPáginas, which the TotalRegistros, RangoRegistros
                ' and selector handlers keep current.
                If _PáginaActual < _TotalPáginas Then
                    _PáginaActual += 1
                    ActualizaControl()
                End If

                ''' El foco queda en el primer botón habilitado
                Select Case True
                    ' Reaching the last page disables both forward buttons, so focus moves to the
                    ' next enabled button in this order instead of staying on a disabled one.
                    Case ctrSiguiente.Enabled
                        ctrSiguiente.Focus()
                    Case ctrUltima.Enabled
                        ctrUltima.Focus()
                    Case ctrPrimera.Enabled
                        ctrPrimera.Focus()
                    Case ctrAnterior.Enabled
                        ctrAnterior.Focus()
                End Select
            Case sender Is ctrUltima
                If _PáginaActual < _TotalPáginas Then
                    _PáginaActual = _TotalPáginas
                    ActualizaControl()
                End If

                ''' El foco queda en el primer botón habilitado
                Select Case True
                    Case ctrUltima.Enabled
                        ctrUltima.Focus()
                    Case ctrPrimera.Enabled
                        ctrPrimera.Focus()
                    Case ctrAnterior.Enabled
                        ctrAnterior.Focus()
                    Case ctrSiguiente.Enabled
                        ctrSiguiente.Focus()
                End Select
        End Select
    End Sub

    ''' <summary>
    ''' Se actualizan los registros por página
    ''' </summary>
    ''' <param name="sender">Objeto o control que ejecuta el evento</param>
    ''' <param name="e">Parámetros adicionales del evento</param>
    Private Sub ctrRegistrosPorPágina_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ctrRegistrosPorPágina.SelectedIndexChanged
        '' Se inicializa la página actual
        If _TotalRegistros > 0 Then
            ' The page goes back to 1 because the old page number may exceed the page count at the
            ' new size.
            _PáginaActual = 1
        End If
        '' Si se selecciono TODOS se asigna el número total de registros
        If ctrRegistrosPorPágina.SelectedItem.ToString.ToUpper = "TODOS" Then
            If _TotalRegistros > 0 Then
                _RegistrosPorPágina = TotalRegistros
            Else
                _RegistrosPorPágina = 1
            End If
        Else
            _RegistrosPorPágina = CInt(ctrRegistrosPorPágina.SelectedItem.ToString)
        End If
        ' VB "/" is floating-point division, so partial pages round up, for example 95 records at
        ' 25 per page is 3.8, which becomes 4 pages.
        _TotalPáginas = Math.Ceiling(_TotalRegistros / _RegistrosPorPágina)

        '' Se actualiza la información mostrada
        ActualizaControl()
    End Sub

    ''' <summary>
    ''' Actualiza el valor de los controles, texto y propiedades enabled, además
    ''' dispara el evento para manejar los regitros.
    ''' </summary>
    Private Sub ActualizaControl()
        ' The page count is recomputed here rather than taken from _TotalPáginas. Hiding the
        ' selector forces a single page.
        Dim Páginas As Integer = Math.Ceiling(_TotalRegistros / _RegistrosPorPágina)

        If Not PaginationVisible Then
            Páginas = 1
        End If
        '' Establece el número de página y el total de páginas
        ctrPágina.Text = "Página " & _PáginaActual & " de " & Páginas

        '' Indica cuando se puede habilitar el botón de primera página
        ctrPrimera.Enabled = (_PáginaActual <> 0) AndAlso Not _PáginaActual = 1

        '' Indica cuando se puede retroceder
        ctrAnterior.Enabled = (_PáginaActual > 1)

        '' Indica cuando se puede deshabilitar el botón de página siguiente
        ctrSiguiente.Enabled = (_PáginaActual < Páginas)

        '' Indica cuando se puede deshabilitar el botón de última página
        ctrUltima.Enabled = (_PáginaActual <> Páginas)

        '' Indica cuando se puede habilitar o deshabilitar la selección
        '' de registros por página
        ctrRegistrosPorPágina.Enabled = (TotalRegistros > 0) AndAlso PaginationVisible

        '' Si hay más de 0 registros y se puede disparar
        '' un evento para mostrar los registros entonces se
        '' ejecuta éste
        If Not DesignMode AndAlso TotalRegistros > 0 AndAlso FireEvents AndAlso PaginationVisible Then
            ' The last argument is "offset,count" with a zero-based offset, for example page 3 at
            ' 25 per page gives "50,25". It is raised only at run time, with records present,
            ' FireEvents on and the selector visible.
            RaiseEvent PáginaChanged(Me, _PáginaActual, _RegistrosPorPágina, CStr(((_PáginaActual - 1) * _RegistrosPorPágina)) & "," & _RegistrosPorPágina)
        End If
    End Sub

    ''' <summary>
    ''' Selecciona la primera página de la paginación
    ''' </summary>
    Public Function FirstPage() As Boolean
        ' Enabled is read before PerformClick because the click recomputes it. The result tells
        ' whether the move was possible.
        FirstPage = ctrPrimera.Enabled
        If ctrPrimera.Enabled Then
            ctrPrimera.PerformClick()
        End If
    End Function

    ''' <summary>
    ''' Selecciona la siguiente página
    ''' </summary>
    Public Function NextPage() As Boolean
        NextPage = ctrSiguiente.Enabled
        If ctrSiguiente.Enabled Then
            ctrSiguiente.PerformClick()
        End If
    End Function

    ''' <summary>
    ''' Selecciona la página previa
    ''' </summary>
    Public Function PreviousPage() As Boolean
        PreviousPage = ctrAnterior.Enabled
        If ctrAnterior.Enabled Then
            ctrAnterior.PerformClick()
        End If
    End Function

    ''' <summary>
    ''' Selecciona la última página
    ''' </summary>
    Public Function LastPage() As Boolean
        LastPage = ctrUltima.Enabled
        If ctrUltima.Enabled Then
            ctrUltima.PerformClick()
        End If
    End Function

    ''' <summary>
    ''' Modifica la seleccion del cuadro de registros por página
    ''' </summary>
    Public Sub ChangeRango(Index As Integer)
        ' Indexes outside the item list are ignored.
        If Index >= 0 AndAlso Index < ctrRegistrosPorPágina.Items.Count Then
            If ctrRegistrosPorPágina.SelectedIndex = Index Then
                ' Setting a ComboBox to its current index raises no SelectedIndexChanged, so the
                ' handler is called directly to recompute and raise the event again.
                Call ctrRegistrosPorPágina_SelectedIndexChanged(ctrRegistrosPorPágina, EventArgs.Empty)
            Else
                ctrRegistrosPorPágina.SelectedIndex = Index
            End If
        End If
    End Sub

End Class
End Namespace
