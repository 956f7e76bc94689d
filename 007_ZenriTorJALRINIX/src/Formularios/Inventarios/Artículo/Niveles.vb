Imports ZenriTor.Core.Forms
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.My.Resources

Namespace Formularios.Inventarios.Artículo
''' <summary>
'''   Formulario encargado de administrar el vínculo de existencias por sucursal
''' </summary>
Public Class Niveles

#Region "Controles"

#End Region

#Region "Propiedades de Control"

  ''' <summary>
  ''' Must be assigned before the form is shown when editing, because both the load and the save
  ''' read its Código.
  ''' </summary>
  Public WithEvents objRegistro As JALRINIX.Database.Módulos.Inventarios.Artículos.Registro

  ''' <summary>
  ''' Holds this branch's stock limits for the item; in Edit mode the load replaces it, and a save
  ''' creates it if it is missing.
  ''' </summary>
  Public WithEvents objExistencia As JALRINIX.Database.Módulos.Inventarios.Existencias.Registro

#End Region

#Region "Constantes"

  ''' <summary>
  ''' Constante de no disponible
  ''' </summary>
  ''' <remarks></remarks>
  Public NombreReferencia As String = Practical.NoDisponible

#End Region

#Region "Constructor"

  Public Sub New()
    ' Llamada requerida por el diseñador.
    InitializeComponent()

    ' Add cualquier inicialización después de la llamada a InitializeComponent().
    InicializaControles()

  End Sub

#End Region

#Region "Eventos de la Forma"

  ''' <summary>
  ''' Carga la forma
  ''' </summary>
  Private Sub Forma_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    ' The wait cursor goes back to default only in RunWorkerCompleted, once the background load
    ' ends or fails.
    Me.Cursor = Cursors.WaitCursor

    'Tomamos las acciones especiales para la Manipulación de Controles
    AccionesEspeciales = UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

    'Tomamos los permisos sobre la forma
    CanAddNew = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
    ' A listed parameter removes the right, as with CanAddNew: the action list names what the user
    ' may not do.
    CanEdit = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
    CanDelete = Not UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

    ControlesABloquear.Add(ctrPanelWorkArea)
    ControlesABloquear.Add(ctrButtonsBar)

    'Se hace la respectiva modificación de la Barra de Status
    If NombreReferencia = Practical.NoDisponible = False Then
      ' The enclosing If parses as (NombreReferencia = NoDisponible) = False, so this runs only
      ' when a real name was given; names over 20 characters become their first 20 plus the
      ' ellipsis text.
      If NombreReferencia.Length > 20 Then
        ctrStatusBarRegistro.Text = NombreReferencia.Substring(0, 20) & Textos.ElipsisTresPuntos
      Else
        ctrStatusBarRegistro.Text = NombreReferencia
      End If
      ctrStatusBarRegistro.Visible = True
      ctrStatusBar.RecalcLayout()
    End If

    'Modificamos el Botón Cambiar al tipo de acción correspondiente
    If DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Agregar Then
      Me.ctrGuardar.Symbol = ChrW(Textos.IconoAgregar)
      Me.ctrGuardar.Text = Textos.Agregar
    ElseIf DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editar Then
      Me.ctrGuardar.Symbol = ChrW(Textos.IconoGuardar)
      Me.ctrGuardar.Text = Textos.Guardar
    End If

    'Establecemos los valores predeterminados
    ctrExistenciaMáxima.Value = 0
    ctrExistenciaMínima.Value = 0
    ctrDíasAGarantizar.Value = 0

    ' Showing and painting here puts the defaults and wait cursor on screen before the Shown
    ' handler starts the background load.
    Me.Show()
    Me.Refresh()

  End Sub

  '''<summary>
  '''   Realiza la carga de información de la forma
  '''</summary>
  Private Sub Forma_Shown(sender As Object, e As EventArgs) Handles Me.Shown
    MyBase.BloquearControles(True)
    ChangeProgresoControl(True, True)
    ChangeNotificación(Constantes.MensajeCargandoInformación)

    Refresh()

    Dim ÁrgsBgw As New Clases.BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación}
    ' Starts only when the worker is idle, so a request made during a load or save is dropped, not
    ' queued.
    If ctrBackgroundWorker.IsBusy = False Then ctrBackgroundWorker.RunWorkerAsync(ÁrgsBgw)

  End Sub

  ''' <summary>
  ''' Verifica las teclas que tienen acción que se requieren sobre el control
  ''' </summary>
  Private Sub Form_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
    If e.KeyChar = Convert.ToChar(Keys.Return) Then
      e.Handled = True

      ' Enter acts like Tab from the two stock fields; from days to guarantee it goes back to
      ' minimum stock instead of tabbing onward.
      Select Case True
        Case ActiveControl Is ctrExistenciaMínima : ProcessTabKey(True)
        Case ActiveControl Is ctrExistenciaMáxima : ProcessTabKey(True)
        Case ActiveControl Is ctrDíasAGarantizar : ctrExistenciaMínima.Focus()
      End Select

    End If
  End Sub

  ''' <summary>
  '''   Verificamos la existencia de una modificación del Artículo
  '''   si existe preguntamos si deseamos salir sin guardar los 
  '''   cambios efectuados
  ''' </summary>
  Private Sub Forma_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
    ' Closing is refused while a load or save is running, so RunWorkerCompleted never reaches a
    ' closed form.
    If ctrBackgroundWorker.IsBusy = True Then
      e.Cancel = True
    Else
      Dim mrResultado As DialogResult

      'Verificamos si no fue guardado el último cambio
      If Modificado = True Then
        With Módulos.Mensajes.ShowNotSaveMessage(Me, DatabaseCaption, True)
          mrResultado = .Resultado
        End With

        ' Only Yes lets the form close; No, Cancel or any other answer keeps it open with the
        ' changes.
        If Not mrResultado = DialogResult.Yes Then
          'Si el Resultado es diferente a DialogResult.Yes
          e.Cancel = True
        End If
      End If
    End If
  End Sub

#End Region

#Region "Eventos Generales"

  Private Sub Niveles_DatabaseActionChanged() Handles Me.DatabaseActionChanged

  End Sub

  Private Sub Niveles_ToolBarItemActionChange(obj As String) Handles Me.ToolBarItemActionChange

  End Sub

  Private Sub BloquearControles(Optional Grabar As Boolean = True,
                                    Optional Cancelar As Boolean = True,
                                    Optional Agregar As Boolean = True,
                                    Optional Modificar As Boolean = True,
                                    Optional Eliminar As Boolean = True,
                                    Optional Buscar As Boolean = True,
                                    Optional Imprimir As Boolean = True)

    ctrToolItemSave.Enabled = Grabar
    ctrGuardar.Enabled = ctrToolItemSave.Enabled

    ctrToolItemClose.Enabled = Cancelar
    ctrCancelar.Enabled = ctrToolItemClose.Enabled


    ctrToolItemNew.Enabled = ctrToolItemNew.Visible AndAlso Agregar
    ctrToolItemEdit.Enabled = ctrToolItemEdit.Visible AndAlso Modificar
    ctrToolItemDelete.Enabled = ctrToolItemDelete.Visible AndAlso Eliminar
    ctrToolItemSearch.Enabled = ctrToolItemSearch.Visible AndAlso Buscar
    ctrToolItemPrint.Enabled = ctrToolItemPrint.Visible AndAlso Imprimir

  End Sub

  ''' <summary>
  '''   Evento que es llamado cuando un control dispara un evento de ingreso a captura
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub Control_Enter(sender As Object, e As EventArgs) Handles _
    ctrExistenciaMáxima.GotFocus,
    ctrExistenciaMínima.GotFocus,
    ctrDíasAGarantizar.GotFocus

    If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse
       TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
      ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.MaxLength, 0) & Textos.CaracteresDisponibles & _
                                               FormatNumber(sender.TextLength, 0)
      If ctrStatusBarCaracteresDisponibles.Visible = False Then
        ctrStatusBarCaracteresDisponibles.Visible = True
        ctrStatusBar.RecalcLayout()
      End If
    End If
  End Sub

  ''' <summary>
  '''   Evento que es llamado cuando un control dispara un evento de salida de la captura
  ''' </summary>
  ''' <remarks></remarks>
  Private Sub Control_Leave(sender As Object, e As EventArgs) Handles _
    ctrExistenciaMáxima.LostFocus,
    ctrExistenciaMínima.LostFocus,
    ctrDíasAGarantizar.LostFocus

    If ctrStatusBarCaracteresDisponibles.Visible = True Then
      ctrStatusBarCaracteresDisponibles.Visible = False
      ctrStatusBar.RecalcLayout()
    End If
  End Sub

  ''' <summary>
  '''   Marca cuando existen modificaciones en los valores del control
  ''' </summary>
  Private Sub Controles_ValueChanged(sender As Object, e As EventArgs) Handles _
    ctrExistenciaMáxima.ValueChanged,
    ctrExistenciaMínima.ValueChanged,
    ctrDíasAGarantizar.ValueChanged

    If sender.ReadOnly Then Exit Sub

    Modificado = True

    If TypeOf sender Is DevComponents.DotNetBar.Controls.TextBoxX OrElse
       TypeOf sender Is Core.Forms.Controles.PasswordTextBoxX Then
      ctrStatusBarCaracteresDisponibles.Text = FormatNumber(sender.MaxLength, 0) & Textos.CaracteresDisponibles &
                                               FormatNumber(sender.TextLength, 0)
    End If

    ChangeNotificación(Textos.Modificado)

    ' Changes are still marked, but the Save button stays disabled for a user without the edit
    ' right.
    CanSave = CanEdit

    'Modificamos el estado que quedó
    ctrGuardar.Enabled = CanSave
  End Sub

#Region "Eventos de Escritura"

  ''' <summary>
  ''' Evento que se activa cuando el usuario desea proceder con el cierre 
  ''' de la forma o en el botón cancelar
  ''' </summary>
  ''' <param name="sender">Referencia al objeto que disparó el evento</param>
  ''' <param name="e">Argumentos del evento</param>
  Private Sub ctrCierre_Click(sender As Object, e As EventArgs) Handles ctrGuardar.Click, ctrCancelar.Click

    ' The Save button starts disabled and only CanSave enables it; this keeps a disabled button
    ' from saving by any route.
    If sender.Enabled = False Then Exit Sub

    Select Case True
      Case sender Is ctrGuardar
        MyBase.BloquearControles(True)
        Me.ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeGrabandoInformación)

        Refresh()

        'Creamos la existencia si no existe
        If objExistencia Is Nothing OrElse objExistencia.Sucursal = Practical.NoDisponible Then
          ' A missing record, or one whose Sucursal still holds NoDisponible, is replaced with a
          ' new one for the working branch.
          objExistencia = New Database.Módulos.Inventarios.Existencias.Registro
          objExistencia.Sucursal = EstructuraGlobal.SucursalDeTrabajo.Código
          ' The item code is taken from objRegistro only when editing.
          If DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editar Then
            objExistencia.Artículo = objRegistro.Código
          End If
          objExistencia.InicializaRegistro()
        End If

        ' The control values are copied here on the UI thread; DoWork touches only objExistencia,
        ' never the controls.
        With objExistencia
          .ExistenciaMínima = ctrExistenciaMínima.Value
          .ExistenciaMáxima = ctrExistenciaMáxima.Value
          .DíasAGarantizar = ctrDíasAGarantizar.Value
        End With

        Dim ÁrgsBgw As New Clases.BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.GrabandoInformación}
        If ctrBackgroundWorker.IsBusy = False Then ctrBackgroundWorker.RunWorkerAsync(ÁrgsBgw)

      Case sender Is ctrCancelar
        'Cerramos la forma
        DialogResult = DialogResult.Cancel

    End Select
  End Sub

#End Region
#End Region

#Region "Eventos del BackgroundWorker"

  ''' <summary>Acciones en 2º Plano - Trabajo Pesado</summary>
  Private Sub BackgroundWorker_DoWork(ByVal sender As Object,
                                       ByVal e As System.ComponentModel.DoWorkEventArgs) _
    Handles ctrBackgroundWorker.DoWork
    Dim ÁrgsBgw As Clases.BackgroundWorker.Argumentos = CType(e.Argument, Clases.BackgroundWorker.Argumentos)

    ' Every exception is caught and returned inside e.Result, so RunWorkerCompleted always
    ' receives an Argumentos and e.Error stays Nothing.
    Try
      Select Case ÁrgsBgw.Operación
        Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
          If DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editar Then
            'Cargamos la existencia
            objExistencia = New Database.Módulos.Inventarios.Existencias.Registro
            With objExistencia
              ' Both codes go through EscaparValor before being placed between Constantes.Par;
              ' together they select the row for this branch and item.
              Dim Parámetros As New Core.Database.Parámetros With {
              .Where = Constantes.Campo & Constantes.Sucursal & " = " & Constantes.Par & EscaparValor(EstructuraGlobal.SucursalDeTrabajo.Código) & Constantes.Par & " AND " &
                       Constantes.Campo & Constantes.Artículo & " = " & Constantes.Par & EscaparValor(objRegistro.Código) & Constantes.Par}
              .FillRecord(Parámetros)
            End With
          End If

        Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
          ' Only Edit writes to the database; in any other mode the values stay in the public
          ' objExistencia and the form still closes with Yes.
          If DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Editar Then
            objExistencia.UpdateRecord()
          End If

      End Select

      'Si llega a este punto todo fue correcto
      ÁrgsBgw.OperaciónCorrecta = True
      e.Result = ÁrgsBgw

    Catch ex As Exception

      'Si hubo algún error
      ÁrgsBgw.Excepción = ex
      ÁrgsBgw.HasExcepción = True
      ÁrgsBgw.OperaciónCorrecta = False
      e.Result = ÁrgsBgw

    End Try

  End Sub

  ''' <summary>Resultados del BackgroundWorker</summary>
  Private Sub BackgroundWorker_RunWorkerCompleted(ByVal sender As Object,
                                                  ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) _
    Handles ctrBackgroundWorker.RunWorkerCompleted
    ' The cast always holds because DoWork sets e.Result on both the success and the failure path.
    Dim ÁrgsBgw As JALRINIX.Clases.BackgroundWorker.Argumentos = CType(e.Result, JALRINIX.Clases.BackgroundWorker.Argumentos)

    If ÁrgsBgw.OperaciónCorrecta Then
      'Actualizamos el estado de las modificaciones
      Modificado = False

      'Cambiamos el estado de la Barra de Progreso
      ChangeProgresoControl(False, True)

      'Desbloqueamos los controles deshabilitados
      DesbloquearControles(True)

      Select Case ÁrgsBgw.Operación
        Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación
          'Rellenamos los Valores
          If objExistencia IsNot Nothing Then
            ' Setting these raises ValueChanged, which can set Modificado; it is cleared again
            ' afterwards so loaded values do not count as unsaved changes.
            ctrExistenciaMínima.Value = objExistencia.ExistenciaMínima
            ctrExistenciaMáxima.Value = objExistencia.ExistenciaMáxima
            ctrDíasAGarantizar.Value = objExistencia.DíasAGarantizar
          End If

          'Establecemos el estado de la forma
          Modificado = False

          'Levantamos un Trigger Manual para que levante el estado gráfico de los controles Editables
          ctrExistenciaMínima.Focus()

          'Cambiamos la Etiqueta de Estado
          ChangeNotificación(Textos.Modificado)

          'Cambiamos el Cursor a su estado natural
          Me.Cursor = Cursors.Default

        ' Modificado is already False at this point, so FormClosing closes without asking.
        Case Clases.BackgroundWorker.OperacionesEnum.GrabandoInformación
          'Cerramos el formulario si todo está Correcto
          DialogResult = Windows.Forms.DialogResult.Yes

      End Select
    Else
      If ÁrgsBgw.HasExcepción Then
        ' Database errors and any other exception unlock the form, restore the cursor and show
        ' a message.
        If TypeOf ÁrgsBgw.Excepción Is MySql.Data.MySqlClient.MySqlException Then

          'Colocamos a la barra de progreso al 0% para indicarle al usuario
          'que no continúe con sus operaciones hasta que vuelva a trabajar
          'la barra 
          ChangeNotificación(Textos.Modificado)
          ChangeProgresoControl(False, True)

          'Desbloqueamos los controles deshabilitados
          DesbloquearControles(True)

          'Cambiamos el Cursor a su estado natural
          Me.Cursor = Cursors.Default

          'Mostramos el mensaje general de error de delete
          Módulos.Mensajes.ShowErrorMessage(CType(ÁrgsBgw.Excepción, MySql.Data.MySqlClient.MySqlException),
                                    Me, Constantes.MensajeErrorInesperado)

        Else
          'Revertimos los cambios hechos al formulario
          ChangeNotificación(Textos.Modificado)
          ChangeProgresoControl(False, True)
          DesbloquearControles(True)

          'Cambiamos el Cursor a su estado natural
          Me.Cursor = Cursors.Default
          Módulos.Mensajes.ShowErrorMessage(ÁrgsBgw.Excepción, Me, Constantes.MensajeErrorInesperado)

        End If
      End If
    End If
    If ÁrgsBgw.Operación = Clases.BackgroundWorker.OperacionesEnum.Ninguna Then

      DatabaseAcción = Core.Forms.Templates.CatalogForm.DatabaseAcciónEnum.Cancelar
      Me.Close()

    End If

  End Sub

#End Region

#Region "Métodos Privados"

  ''' <summary>
  '''   Escapa un valor para incluirlo de forma segura dentro de una condición SQL
  ''' </summary>
  Private Function EscaparValor(valor As Object) As String
    ' Nothing becomes an empty string and other values use ToString; the escaped text still needs
    ' the surrounding Constantes.Par in the condition.
    Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(valor Is Nothing, String.Empty, valor.ToString()))
  End Function

#End Region

End Class
End Namespace
