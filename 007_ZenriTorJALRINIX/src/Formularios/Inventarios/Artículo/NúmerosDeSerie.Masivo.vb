#Region "Imports"

Imports System.ComponentModel
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.JALRINIX.Database.Módulos.Inventarios
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.Core.Forms
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database
Imports Mensajes = ZenriTor.JALRINIX.Módulos.Mensajes
Imports CaptureGrid = ZenriTor.Core.Forms.Controles.CaptureGrid
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar

#End Region


Namespace Formularios.Inventarios.Artículo

    Public Class NúmerosDeSerieMasivo
        Inherits CatalogForm

#Region "Declaraciones"

        ''' <summary>
        ''' Must be set by the caller before the form is shown, because the background load reads
        ''' its Código.
        ''' </summary>
        Public WithEvents objRegistro As Database.Módulos.Inventarios.Artículos.Registro

        'Crea la colección que almacenará la información de los 
        'Números De Serie, por su simplicidad, no es necesario
        'crearla desde el catálogo
        Public WithEvents objColección As New List(Of String)

        'El siguiente campo se introduce para illustrar al campo que se está configurando
        Public NombreReferencia As String = Constantes.SinDefinir

        ''' <summary>
        ''' Must be set by the caller before the form is shown. It is the exact number of serials
        ''' the user has to select.
        ''' </summary>
        Public TotalSeriesNecesarias As Integer = 0

#End Region


#Region "Métodos de la forma"

        Sub New()

            'Está llamada es requerida por el diseñador.
            InitializeComponent()

            'Agregue cualquier inicialización después de la llamada a InitializeComponent().

            'Inicializa el encabezado del catálogo, en este caso es necesario reescribir el encabezado ya que se
            'pasan información en Runtime a la forma.
            InicializaControles()

            'Centra la forma

            Dim pi32_X_Pos As Integer = System.Windows.Forms.Screen.FromControl(VariablesGlobales.ActivarMenú).WorkingArea.Left

            Dim pi32_Y_Pos As Integer = System.Windows.Forms.Screen.FromControl(VariablesGlobales.ActivarMenú).WorkingArea.Top

            Dim pi32_X_Áreadetrabajo As Integer = System.Windows.Forms.Screen.FromControl(VariablesGlobales.ActivarMenú).WorkingArea.Width

            Dim pi32_Y_Áreadetrabajo As Integer = System.Windows.Forms.Screen.FromControl(VariablesGlobales.ActivarMenú).WorkingArea.Height

            ' The height is 90% of the working area height of the main menu's screen. For example,
            ' 1000 pixels gives 900, and the width keeps its designer value.
            Dim pi32_X_ventana As Integer = CInt(pi32_Y_Áreadetrabajo * 0.9)

            Dim pi32_Y_Ventana As Integer = CInt((pi32_Y_Áreadetrabajo - pi32_X_ventana) / 2)

            Me.Size = New Size(Me.Width, pi32_X_ventana)

            ' The position is taken from the parent form, not from the screen values read above.
            Me.StartPosition = FormStartPosition.CenterParent

        End Sub

        Private Sub CargaInicialForma(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load

            'Carga la información a los diferentes controles que asi lo requieran

            'Pone el puntero en modo espera
            Me.Cursor = Cursors.WaitCursor

            'Carga las acciones especiales 
            AccionesEspeciales = VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)

            'Carga las acciones basícas

            CanAddNew = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
            ' The presence of the parameter in the user's action list denies the action, which is
            ' why each test is negated.
            CanEdit = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
            CanDelete = Not VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

            'Carga los controles que van a quedar bloqueados durante el proceso de cambios de estado
            ControlesABloquear.Add(ctrPanelWorkArea)
            ControlesABloquear.Add(ctrButtonsBar)

            ' Si el valor pasado es diferente al valor sin definir entonces
            ' escribe el título en el campo.
            If NombreReferencia <> Constantes.SinDefinir Then

                'Activa el titulo sólo si se envió
                LabelX3.Text = Constantes.MensajeEspecificaNúmerosDeSerie & NombreReferencia

                'Revisa su cadena para separar el texto si es que es necesario
                If NombreReferencia.Length > 20 Then

                    ' Names longer than 20 characters are cut. A 25-character name shows as its
                    ' first 20 characters plus "...", 23 in all.
                    ctrStatusBarRegistro.Text = NombreReferencia.Substring(0, 20) & "..."

                Else

                    ctrStatusBarRegistro.Text = NombreReferencia

                End If

                'Habilita al elemento para su visualización
                ctrStatusBarRegistro.Visible = True

                'Recalcula el layout de la forma para que se visualice el cambio
                ctrStatusBar.RecalcLayout()

            End If

            'Inicializa las columnas
            Dim objColumnas As New List(Of CaptureGrid.Columna)

            ' Duplicate checking together with PermitirDuplicados = False keeps each serial at
            ' most once in the grid.
            objColumnas.Add(New CaptureGrid.Columna() With {.Texto = Constantes.Serie,
                                                            .Alineación = CaptureGrid.Columna.AlineaciónColumnaEnum.Izquierda,
                                                            .Formato = Constantes.SinDefinir,
                                                            .ChecarDuplicados = True})

            ctrCaptureGrid.InicializaColumnas(objColumnas)

            'Ajusta el tamaño del elemento a encontrar
            ctrCaptureGrid.Columns(0).StretchToFill = True

            'Ajuste de los botones de acciones especiales
            ctrAyuda.Visible = False
            ' Save stays disabled until the required count is met.
            ctrGuardar.Enabled = False

            ' The grid is still empty at this point, so this first shows the full required count.
            ' The count is recalculated from the selection once loading ends.
            ctrStatusBarCaracteresDisponibles.Text = Constantes.SeriesFaltantes & FormatNumber(TotalSeriesNecesarias - ctrCaptureGrid.Nodes.Count, 0) & Constantes.Series


            'Refresca el status bar para ajustar el área del mismo
            ctrStatusBarCaracteresDisponibles.Refresh()
            ctrStatusBarCaracteresDisponibles.Visible = True

            'Muestra la pantalla
            Me.Show()
            Me.Refresh()

        End Sub

        Private Sub CargaInicial(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Shown

            'Pone la forma en modo de EDICIÓN
            BloquearControles(True)
            ChangeProgresoControl(True, True)
            ChangeNotificación(Constantes.MensajeCargandoInformación)

            Me.Refresh()

            'Inicializa el objeto relacionado con el thread para el manejo de errores
            Dim pobjParámetro As New JALRINIX.Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}

            'Carga los datos a la forma
            If Not ctrBackgroundWorker.IsBusy Then
                ' The worker is started only when idle, so the load never runs twice at the same
                ' time.
                ctrBackgroundWorker.RunWorkerAsync(pobjParámetro)
            End If

        End Sub

        Private Sub LlaveCapturada(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MyBase.KeyPress

        End Sub

        Private Sub LlaveCapturada(ByVal sender As Object, ByVal e As KeyEventArgs) Handles MyBase.KeyDown

        End Sub

        Private Sub antesDeCerrarLaPantalla(ByVal sender As Object, ByVal e As FormClosingEventArgs) Handles MyBase.FormClosing

            ' Closing is refused while the load is running, so the grid is never filled on a
            ' closed form.
            If ctrBackgroundWorker.IsBusy Then

                e.Cancel = True

            Else

                If [Modificado] Then
                    If Mensajes.ShowNotSaveMessage(Me, , True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, , True, Nothing, 0).Resultado <> DialogResult.Yes Then
                        e.Cancel = True
                    End If
                End If

            End If

        End Sub

#End Region


#Region "Métodos del formulario"

        Private Sub AjusteDeAcciones()

            'Dependiendo de la acción se resetean ciertas propiedades de la forma
            Select Case FormularioAcción

                Case FormularioAcciónEnum.Vista

                    SetBotones(False, True, False, False, False, False, False)

                    ctrCaptureGrid.Enabled = False
                    ' View mode empties the grid, which leaves nothing to select.
                    ctrCaptureGrid.Nodes.Clear()

                    [Modificado] = False

                Case FormularioAcciónEnum.Edición

                    SetBotones(False, True, False, False, False, False, False)
                    ctrCaptureGrid.Enabled = True

            End Select

        End Sub

        Private Sub LLenadoDeControlesComplejos() Handles MyBase.DatabaseActionChanged

        End Sub

        Private Sub ActivaAcciónEspecial(ByVal pstr_Acción As String) Handles MyBase.ToolBarItemActionChange

        End Sub

        Private Sub SetBotones(Optional ByVal pbol_Modificación As Boolean = True, Optional ByVal pbol_Impresión As Boolean = True, Optional ByVal pboolExport As Boolean = True, Optional ByVal pbol_Rastreo_AyB As Boolean = True, Optional ByVal pbol_Revision As Boolean = True, Optional ByVal pbol_Aplicar As Boolean = True, Optional ByVal pbol_Cancelar As Boolean = True)

        End Sub

        Private Sub ActivarElementosEspeciales(ByVal sender As Object) Handles ctrCaptureGrid.ContenidoChanged

        End Sub

#End Region


#Region "Métodos de arbol"


#End Region


#Region "Métodos de edición del arbol"

        Private Sub ArbolActionChangeValue(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCaptureGrid.SelectionChanged
            ' The count comes from the selected rows, not from all loaded rows, so it drops as the
            ' user selects serials.
            ctrStatusBarCaracteresDisponibles.Text = Constantes.SeriesFaltantes & FormatNumber(TotalSeriesNecesarias - ctrCaptureGrid.SelectedNodes.Count, 0) & Constantes.Series
            ctrStatusBarCaracteresDisponibles.Refresh()
            ' Save is enabled only in edit mode and only when the selection matches the required
            ' count exactly. For example, with 5 required, 3 selected shows 2 and 6 selected shows
            ' -1, and both keep Save disabled.
            CanSave = (Me.FormularioAcción = CatalogForm.FormularioAcciónEnum.Edición AndAlso (FormatNumber(TotalSeriesNecesarias - ctrCaptureGrid.SelectedNodes.Count, 0) = 0))
            ctrGuardar.Enabled = CanSave
        End Sub

        Private Sub FocusNode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrCaptureGrid.GotFocus

        End Sub

        Private Sub LostFocusNode(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ctrCaptureGrid.LostFocus

        End Sub

        Private Sub ctrNúmeroDeSerie_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrNúmeroDeSerie.TextChanged

            ' The guard keeps Nodes.Item(0) from failing while the grid is empty or still loading.
            If ctrCaptureGrid.Nodes.Count > 0 Then
                ' The text box forces upper case and the text is trimmed, so the search term has
                ' no surrounding spaces.
                Dim elemento As Node = ctrCaptureGrid.FindNodeByCellText(ctrNúmeroDeSerie.Text.Trim)

                If elemento IsNot Nothing Then
                    'Selecciona el elemento por el cual se está buscando 
                    ctrCaptureGrid.SelectedNode = elemento
                    elemento.EnsureVisible()
                Else
                    'Si no se encuentra un elemento con el mismo nombre
                    'se muestra el primero de la colección
                    ctrCaptureGrid.Nodes.Item(0).EnsureVisible()
                End If
            End If
        End Sub

        Private Sub ctrCallerButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ctrCancelar.Click, ctrGuardar.Click

            If Not CBool(sender.Tag) Then

                Select Case True

                    Case sender Is ctrGuardar

                        ' The selected serials are appended to objColección, which the caller
                        ' reads after the dialog returns. The list is not cleared here, so any
                        ' entries already in it are kept.
                        For Each obj As DevComponents.AdvTree.Node In ctrCaptureGrid.SelectedNodes
                            objColección.Add(obj.Cells(0).Text)
                        Next

                        ' Cleared before DialogResult is set, because setting it closes the dialog
                        ' and the closing handler would otherwise ask to discard changes.
                        [Modificado] = False

                        Me.DialogResult = DialogResult.Yes

                    Case sender Is ctrCancelar

                        ' Cancelling never adds anything to objColección.
                        Me.DialogResult = DialogResult.Cancel

                End Select

            End If

        End Sub

#End Region


#Region "Métodos de guardar y cerrar formularios"

        Private Sub ctrBackgroundWorker_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork

            Dim pobjArgumentos As JALRINIX.Clases.BackgroundWorker.Argumentos = e.Argument

            Try

                ' Aqui se debe decidir qué operación se está realizando 
                Select Case pobjArgumentos.Operación

                    Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                        pobjArgumentos.Resultado = New Database.Módulos.Inventarios.Series.Colección()
                        ' Only serials of objRegistro's article at the working branch are loaded,
                        ' newest serie first. objRegistro must be assigned before the form is
                        ' shown. Otherwise the exception is caught below and the form closes.
                        pobjArgumentos.Resultado.FillRecords(New Parámetros With {.Where = "iser_art=@Artículo AND iser_suc=@Sucursal",
                                                                             .Valores = New Dictionary(Of String, Object) From {{"@Artículo", objRegistro.Código}, {"@Sucursal", VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código}},
                                                                             .OrderBy = "iser_ser DESC"})

                End Select

                pobjArgumentos.OperaciónCorrecta = True

                e.Result = pobjArgumentos

            Catch Ex As Exception

                pobjArgumentos.Excepción = Ex
                pobjArgumentos.HasExcepción = True
                pobjArgumentos.OperaciónCorrecta = False

                e.Result = pobjArgumentos

            End Try


        End Sub

        Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted

            Dim pobjArgumentos As JALRINIX.Clases.BackgroundWorker.Argumentos = e.Result

            If pobjArgumentos.OperaciónCorrecta Then

                [Modificado] = False

                'Activa los controles
                ChangeProgresoControl(False, True)

                DesbloquearControles(True)

                Select Case pobjArgumentos.Operación

                    Case Clases.BackgroundWorker.OperacionesEnum.CargandoInformación

                        If pobjArgumentos.Resultado IsNot Nothing Then

                            For Each registro As Database.Módulos.Inventarios.Series.Registro In pobjArgumentos.Resultado

                                ' Se dibuja el registro creado
                                ctrCaptureGrid.AddNewRow(New Object() {registro.Serie})

                            Next

                            ' Hay un registro asignado al base de datos
                            ' lo primero que se debe hacer es seleccionar elemento
                            ' inicial de la colección si es que existe
                            If ctrCaptureGrid.Nodes.Count > 0 Then
                                ' The first row is preselected, so the count shown right after
                                ' loading is already one less than the required number.
                                ctrCaptureGrid.SelectedNode = ctrCaptureGrid.Nodes.Item(0)
                                ctrCaptureGrid.SelectedNode.EnsureVisible()
                            End If

                        End If

                        'Manda a la forma a su estado inicial
                        FormularioAcción = FormularioAcciónEnum.Edición
                        AjusteDeAcciones()

                        ' Called explicitly because the selection made above ran while the form
                        ' was not yet in edit mode, so CanSave stayed False. With 1 required and
                        ' one row preselected, Save becomes enabled right after loading.
                        ArbolActionChangeValue(ctrCaptureGrid, EventArgs.Empty)

                        ctrNúmeroDeSerie.Focus()

                        ChangeNotificación(Constantes.MensajeBienvenida)

                        Me.Cursor = Cursors.Default

                        ' Leaves here so that only an unsuccessful load reaches the close below.
                        Exit Sub

                End Select

            ElseIf pobjArgumentos.HasExcepción Then

                'Checa si el tipo de excepción que tuvo el programa es la que se ha generado
                'cuando tenemos un error de tipo mysql 

                If TypeOf pobjArgumentos.Excepción Is MySql.Data.MySqlClient.MySqlException Then

                    ChangeNotificación(Constantes.MensajeBienvenida)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(DirectCast(pobjArgumentos.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)

                Else

                    ChangeNotificación(Constantes.MensajeBienvenida)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Mensajes.ShowErrorMessage(pobjArgumentos.Excepción, Me, Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, , True, Nothing, 0)

                End If

            End If


            ' Reached when the load failed, whether or not a message was shown. The dialog closes
            ' because it has nothing to select from.
            If pobjArgumentos.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación Then
                DatabaseAcción = DatabaseAcciónEnum.Cerrando
                Me.Close()
            End If

        End Sub

#End Region


    End Class

End Namespace
