#Region " Librerías "
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.JALRINIX.Módulos
Imports Enumeraciones = ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports GenSuc = ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
#End Region

Namespace Formularios.Especiales
Partial Public Class SolicitarRegistro
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

    Public objRegistro As Object = Nothing              ' Esta propiedad almacena el registro dado de alta o editado ...
    Public Acción As Enumeraciones.AplicacionesEnum     ' Esta propiedad albergará la acción recibida a evaluar para realizar las acciones necesarias ...

    Dim colorBúsquedaRápida As Object = Nothing         ' Esta variable albergará el color de búsqueda rápida definido en los estilos (*.sty) ...

    Sub New()

        MyBase.New()
        Call Me.InitializeComponent()

        ' siguiendo la funcionalidad orientada a objetos, aquí podemos limpiar y 
        ' reinicializar los controles para ya no ensuciar más el constructor de
        ' la clase ...
        Call Me.InicializaControles()

        Me.StartPosition = FormStartPosition.CenterScreen

        Me.ctrRegistro.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.Imágenes.refrescar, 12, 12)

        ' Obtiene del archivo *.sty el elemento a asignar ...
        colorBúsquedaRápida = MyBase.GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(Me.ctrRegistro), Constantes.ctrBúsquedaRápidaBackColor)
        If colorBúsquedaRápida IsNot Nothing Then
            Me.ctrRegistro.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(Me.ctrRegistro.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), colorBúsquedaRápida, True)
        End If

    End Sub

    Private Sub FormLoad(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

        ' Coloca el cursor en estado de ocupado ...
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor

        ' Siempre los controles que van a estar bloqueados, deben de formar parte de esta colección ...
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ' escoger entre los diferentes requerimientos ...
        Select Case Acción
            Case Enumeraciones.AplicacionesEnum.GENSUC
                Me.ctrInformación.Text = "Proporcione el número de la sucursal para continuar:"
                Me.ctrEtiqueta.Text = "Número de sucursal:"
            Case Enumeraciones.AplicacionesEnum.VENVEN
                Me.ctrInformación.Text = "Proporcione el número de vendedor para continuar:"
                Me.ctrEtiqueta.Text = "Número de vendedor:"
        End Select

        ' el botón guardar, se habilitará hasta que ocurra algún evento con las cajas de texto ...
        Me.ctrGuardar.Enabled = False

        Me.Show()
        Me.Refresh()

    End Sub

    Private Sub MostrarFormulario(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Shown

        ' cambia la notificación a listo ...
        Call MyBase.ChangeNotificación(Constantes.MensajeListo)

        ' coloca el apuntador del mouse en estado predeterminado ...
        Me.Cursor = System.Windows.Forms.Cursors.Default

    End Sub

    Private Sub ÀreaDeTrabajoKeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            If Me.ActiveControl Is Me.ctrRegistro Then
                Me.ProcessTabKey(True)
            End If
        End If
    End Sub

    Private Sub ÀreaDeTrabajoKeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True
                If Me.ActiveControl Is Me.ctrRegistro Then
                    Me.ctrRegistro.PerformButtonCustomClick()
                End If
        End Select
    End Sub

#Region " Herramientas del control "

    Private Sub DatabaseActionChanged() Handles MyBase.DatabaseActionChanged
    End Sub

    Private Sub NotificaciónCambiada(ByVal Message As String)
    End Sub

    Private Sub ChangeToolBarButtonsSearch(Optional ByVal CanSave As Boolean = True, Optional ByVal CanClose As Boolean = True, Optional ByVal CanNew As Boolean = True, Optional ByVal CanEdit As Boolean = True, Optional ByVal CanDelete As Boolean = True, Optional ByVal CanSearch As Boolean = True, Optional ByVal CanPrint As Boolean = True) Handles MyBase.ToolBarItemActionChange
        ctrToolItemSave.Enabled = CanSave
        Me.ctrGuardar.Enabled = Me.ctrToolItemSave.Enabled
        Me.ctrToolItemClose.Enabled = CanClose
        Me.ctrCancelar.Enabled = Me.ctrToolItemClose.Enabled
        Me.ctrToolItemNew.Enabled = If(Me.ctrToolItemNew.Visible = False, False, CanNew)
        Me.ctrToolItemEdit.Enabled = If(Me.ctrToolItemEdit.Visible = False, False, CanEdit)
        Me.ctrToolItemDelete.Enabled = If(Me.ctrToolItemDelete.Visible = False, False, CanDelete)
        Me.ctrToolItemSearch.Enabled = If(Me.ctrToolItemSearch.Visible = False, False, CanSearch)
        Me.ctrToolItemPrint.Enabled = If(Me.ctrToolItemPrint.Visible = False, False, CanPrint)
    End Sub

    Private Sub ctrRegistro_EsperandoSelección(ByVal sender As System.Object) Handles ctrRegistro.EsperandoSelección
        ' Cuando el control de búsqueda espera una selección, el estado de notificación será modificado ...
        MyBase.ChangeNotificación(Constantes.MensajeEsperandoSelección)
    End Sub


#End Region

#Region " Herramientas del control de búsqueda "

    Private Sub ctrRegistro_RegistroChanged(ByVal Sender As Object, ByVal OldObject As Object) Handles ctrRegistro.RegistroChanged
        If Sender Is Me.ctrRegistro Then
            If Not Sender.Enabled Then Exit Sub
            If Sender.RegistroSeleccionado IsNot Nothing AndAlso Sender.RegistroSeleccionado.Numero <> "" Then
                If Me.ctrRegistro.Text <> Me.ctrRegistro.RegistroSeleccionado.Numero Then
                    Me.ctrRegistro.Enabled = False
                    Me.ctrRegistro.Text = Me.ctrRegistro.RegistroSeleccionado.Numero
                    Me.ctrRegistro.RegistroSeleccionado = OldObject
                End If
                Me.ctrRegistro.Enabled = True
                Call Me.Cualquier_TextChanged(Sender, EventArgs.Empty)
                Call Me.ctrGuardar.PerformClick()
                Exit Sub
            End If
            Me.ctrRegistro.Text = ""
            Me.ctrRegistro.Focus()
            MyBase.ChangeNotificación(Constantes.MensajeListo)
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If
        Sender.Activo = True
        Call Me.Cualquier_TextChanged(Sender, EventArgs.Empty)
    End Sub

    Private Sub ctrRegistro_IniciarBúsqueda(ByVal Sender As Object) Handles ctrRegistro.IniciarBúsqueda
        If Sender Is Me.ctrRegistro Then
            ' si se presiona el F6 desde cualquier lugar del formulario y se tiene el control del Número, disparar el botón personalizado (buscar) ...
            Me.ctrRegistro.PerformButtonCustomClick()
        End If
    End Sub

    Private Sub ctrRegistro_ButtonCustomClick(ByVal Sender As Object, ByVal e As EventArgs) Handles ctrRegistro.ButtonCustomClick
        If Sender Is Me.ctrRegistro AndAlso Not Sender.ButtonCustom.Enabled Then Exit Sub
        Dim objetoBusqueda As Clases.BackgroundWorker.Argumentos
        If Sender Is Me.ctrRegistro AndAlso Me.ctrRegistro.Text.Trim.Length = 0 Then
            Dim registroABuscar As Object = Nothing
            Select Case Acción
                Case Enumeraciones.AplicacionesEnum.GENSUC
                    registroABuscar = Módulos.Búsquedas.BuscarRegistro(Me, Enumeraciones.AplicacionesEnum.GENSUC, ModificadoresSqlEnum.[Like], "Sucursales.Numero", 0, "", False)
                Case Enumeraciones.AplicacionesEnum.VENVEN
                    registroABuscar = Módulos.Búsquedas.BuscarRegistro(Me, Enumeraciones.AplicacionesEnum.VENVEN, ModificadoresSqlEnum.[Like], "Vendedores.Numero", 0, "", False)
            End Select

            If registroABuscar IsNot Nothing Then
                Me.ctrRegistro.RegistroSeleccionado = registroABuscar
                Call Me.ctrRegistro_RegistroChanged(Me.ctrRegistro, registroABuscar)
                Call Me.Cualquier_TextChanged(Sender, EventArgs.Empty)
                Exit Sub
            End If
        Else
            MyBase.BloquearControles(True)
            MyBase.ChangeProgresoControl(True, True)
            MyBase.ChangeNotificación(Constantes.MensajeBuscandoInformación)
            Me.Refresh()

            objetoBusqueda = Nothing

            ' si es search text box, entonces la acción se procesa mediante el thread backgroundworker ...
            If Sender Is Me.ctrRegistro Then
                objetoBusqueda = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro}
            End If

            If objetoBusqueda IsNot Nothing Then
                ctrBackgroundWorker.RunWorkerAsync(objetoBusqueda)
            End If
        End If
    End Sub

#End Region

#Region " Herramientas personalizadas de información sobre la aplicación "

    ''' <summary>
    ''' Se lleva a cabo al entrar a cualquier control, dando como resultado la información del mismo
    ''' </summary>
    ''' <param name="sender">Interfaz del control al cual se le enviará a llamar el evento</param>
    ''' <remarks></remarks>
    Private Sub Cualquier_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ctrRegistro.GotFocus
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.Separador & FormatNumber(sender.MaxLength, 0)
            If Me.ctrStatusBarCaracteresDisponibles.Visible = False Then
                Me.ctrStatusBarCaracteresDisponibles.Visible = True
                Call Me.ctrStatusBar.RecalcLayout()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Se lleva a cabo al salir de cualquier control.
    ''' </summary>
    ''' <param name="sender">Interfaz del control al cual se le enviará a llamar el evento</param>
    ''' <remarks></remarks>
    Private Sub Cualquier_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles ctrRegistro.LostFocus
        If Me.ctrStatusBarCaracteresDisponibles.Visible = True Then
            Me.ctrStatusBarCaracteresDisponibles.Visible = False
            Call Me.ctrStatusBar.RecalcLayout()
        End If
    End Sub

    ''' <summary>
    ''' Está interfaz, lleva a cabo el evento TextChanged, este evento es único para todos los controles
    ''' </summary>
    ''' <param name="sender">Interfaz del control al cual se le enviará a llamar el evento</param>
    ''' <remarks></remarks>
    Private Sub Cualquier_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrRegistro.TextChanged
        If Not sender.Enabled Then Exit Sub
        ' solo manda a llamar los cambios de información sobre la aplicación de Cadenas
        ' para que el sistema detecte que debe de activar el botón guardar y, existen
        ' cambios verificables, siempre y cuando, el control Texto sea de cadenas o contraseña ...
        Me.Modificado = True
        If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse TypeOf sender Is PasswordTextBoxX Then
            Me.ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.Text.Length, 0) & Constantes.Separador & FormatNumber(sender.MaxLength, 0)
        End If
        MyBase.ChangeNotificación(Constantes.MensajeListo)
        Me.CanSave = Me.ctrRegistro.RegistroSeleccionado IsNot Nothing AndAlso Me.ctrRegistro.RegistroSeleccionado.Numero <> ""
        Me.ctrGuardar.Enabled = Me.CanSave
    End Sub
#End Region

#Region " Herramientas de subrutinas comunes "

    Private Sub ButtonClick(ByVal sender As System.Object, ByVal e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click
        If Not sender.Visible Then Exit Sub
        Select Case True
            Case sender Is Me.ctrGuardar
                Me.objRegistro = Me.ctrRegistro.RegistroSeleccionado
                Me.DialogResult = DialogResult.Yes
            Case sender Is Me.ctrCancelar
                Me.DialogResult = DialogResult.Cancel
        End Select
    End Sub

    ''' <summary>
    ''' Esta función se ejecuta en un thread paralelo
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks>
    ''' El evento DoWork solo tiene acceso a la propiedad DoWorkEventArgs.Argument especificada en el método RunWorkerAsync(argument).
    ''' DoWork no interactúa directamente con la interfaz de usuario. Para comunicarse con la interfaz de usuario, 
    ''' debe de utilizar el evento ProgressChanged o RunWorkerCompleted.
    ''' </remarks>
    Private Sub BackgroundWorkerDoWork(ByVal sender As Object, ByVal e As ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

        Dim objeto As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)

        Try

            Select Case objeto.Operación

                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro
                    Dim número As String = CStr(Me.Invoke(New Func(Of String)(Function() Me.ctrRegistro.Text))).Replace("\", "\\").Replace("'", "''")
                    Select Case Me.Acción
                        Case Enumeraciones.AplicacionesEnum.GENSUC
                            objeto.Resultado = New GenSuc.Colección
                            objeto.Resultado.Bind(New Parámetros With {.Where = "Sucursales.Numero = '" & número & "' OR Sucursales.Nombre LIKE '%" & número & "%';", .OrderBy = "Sucursales.Numero ASC"})
                        Case Enumeraciones.AplicacionesEnum.VENVEN
                            objeto.Resultado = New Database.Módulos.Ventas.Vendedores.Colección
                            objeto.Resultado.Bind(New Parámetros With {.Where = "Vendedores.Numero = '" & número & "' OR Vendedores.Nombre LIKE '%" & número & "%';", .OrderBy = "Vendedores.Numero ASC"})
                    End Select
            End Select

            objeto.OperaciónCorrecta = True
            e.Result = objeto

        Catch ex As Exception

            objeto.Excepción = ex
            objeto.HasExcepción = True
            objeto.OperaciónCorrecta = False
            e.Result = objeto

        End Try

    End Sub

    ''' <summary>
    ''' Esta función se va a ejecutar en el mismo thread que el método RunWorkerAsync. 
    ''' </summary>
    ''' <param name="sender">Objeto que envía el evento</param>
    ''' <param name="e">Propiedades de búsqueda de objetos</param>
    ''' <remarks></remarks>
    Private Sub BackgroundWorkerRunWorkerCompleted(ByVal sender As Object, ByVal e As ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

        Dim objeto As Clases.BackgroundWorker.Argumentos = CType(e.Result, Clases.BackgroundWorker.Argumentos)

        If objeto.OperaciónCorrecta Then

            Me.Modificado = False
            MyBase.ChangeProgresoControl(False, True)
            MyBase.DesbloquearControles(True)

            ' Esta selección, procesa todas la operaciones que se definieron en el evento DoWork ...
            ' tiene acceso a la actualización de la interfaz del usuario ...
            Select Case objeto.Operación


                Case Clases.BackgroundWorker.OperacionesEnum.GetRegistro

                    If Me.ctrRegistro.Text.Length > 0 Then
                        If objeto.Resultado IsNot Nothing AndAlso objeto.Resultado.Count = 1 AndAlso objeto.Resultado(0).Numero = Me.ctrRegistro.Text Then
                            Me.ctrRegistro.RegistroSeleccionado = objeto.Resultado(0)
                            Call Me.ctrRegistro_RegistroChanged(Me.ctrRegistro, Me.ctrRegistro.RegistroSeleccionado)
                        ElseIf objeto.Resultado IsNot Nothing AndAlso objeto.Resultado.Count = 0 Then
                            Me.ctrRegistro.Text = ""
                            Me.ctrRegistro.Focus()
                        Else
                            Me.ctrRegistro.RellenarBúsquedaRápida(objeto.Resultado, New String() {"Numero", "NombreCompleto"}, New Integer() {100, 300})
                        End If
                    ElseIf objeto.Resultado IsNot Nothing Then
                        Me.ctrRegistro.RellenarBúsquedaRápida(objeto.Resultado, New String() {"Numero", "NombreCompleto"}, New Integer() {100, 300})
                    End If

            End Select

        ElseIf objeto.HasExcepción Then
            If TypeOf objeto.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                MyBase.ChangeNotificación(Constantes.MensajeListo)
                MyBase.ChangeProgresoControl(False, True)
                MyBase.DesbloquearControles(True)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Mensajes.ShowErrorMessage(CType(objeto.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, "Error", True, Nothing, 0)
            Else
                MyBase.ChangeNotificación(Constantes.MensajeListo)
                MyBase.ChangeProgresoControl(False, True)
                MyBase.DesbloquearControles(True)
                Me.Cursor = System.Windows.Forms.Cursors.Default
                Mensajes.ShowErrorMessage(objeto.Excepción, Me, Constantes.MensajeErrorInesperado)
            End If
        End If

        If objeto.Operación = Clases.BackgroundWorker.OperacionesEnum.CheckIn Then
            Me.DatabaseAcción = DatabaseAcciónEnum.NotSet
            Me.Close()
        End If

    End Sub

#End Region

End Class
End Namespace
