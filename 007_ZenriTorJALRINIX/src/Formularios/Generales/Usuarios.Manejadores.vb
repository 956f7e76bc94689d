' Drives the user catalog form's reactions to search, delete, selection and typing events, all
' sharing the form's objRegistro, DatabaseAcción, FormularioAcción, Modificado and CanSave state.
' A search click either opens a modal search dialog or starts ctrBackgroundWorker to fetch a
' record or the next folio. A picked record arrives in ctrBuscar_BusquedaRealizada. That method
' moves the form through FormularioAcción states, calling AplicarFormularioAcción after each one,
' and for deletion asks for confirmation and hands the work to the background worker. Smaller
' handlers rebuild the branch combo from checked tree nodes, show special-action help text and
' keep the status-bar character counter and Save button up to date.
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors
Imports ZenriTor.JALRINIX.My.Resources

Namespace Formularios.Generales
    Partial Public Class Usuarios
        Inherits ZenriTor.Core.Forms.Templates.CatalogForm

        ''' <summary>
        ''' Declared without a type, so it is an Object; it is passed as the colour argument of
        ''' every ChangeColor call in the icon swap below.
        ''' </summary>
        Private ColorBotón

        ''' <summary>
        ''' Picks the search button icon by DatabaseAcción: Nuevo uses ScaleImage12x12_, while
        ''' Busqueda and Editar use ScaleButtonX01. Each icon is resized to 12x12 before
        ''' recolouring, and any other action leaves the current image in place.
        ''' </summary>
        Private Sub Formulario_DatabaseActionChanged() Handles Me.DatabaseActionChanged
            Select Case DatabaseAcción
                Case DatabaseAcciónEnum.Nuevo
                    ctrBuscar.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.ScaleImage12x12_, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), ColorBotón, True)
                Case DatabaseAcciónEnum.Busqueda
                    ctrBuscar.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.ScaleButtonX01, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), ColorBotón, True)
                Case DatabaseAcciónEnum.Editar
                    ctrBuscar.ButtonCustom.Image = ZenriTor.Core.Funciones.Imágenes.ChangeColor(ZenriTor.Core.Funciones.Imágenes.Resize(My.Resources.ScaleButtonX01, 12, 12), Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), ColorBotón, True)
            End Select
        End Sub

        Private Sub CatalogForm_ToolBarItemActionChange(strAcción As String) Handles Me.ToolBarItemActionChange
        End Sub

        ''' <summary>
        ''' Every flag defaults to True, so a call with no arguments enables everything. Save and
        ''' Close are copied onto btnGuardar and btnCancelar by reading back the toolbar item's
        ''' Enabled. The other five items are forced off while hidden: Edit hidden with blnEditar
        ''' True still gives Enabled False.
        ''' </summary>
        Private Sub ActualizarEstadoControles(Optional blnGuardar As Boolean = True, Optional blnCerrar As Boolean = True, Optional blnNuevo As Boolean = True, Optional blnEditar As Boolean = True, Optional blnEliminar As Boolean = True, Optional blnBuscar As Boolean = True, Optional blnImprimir As Boolean = True)
            ctrToolItemSave.Enabled = blnGuardar
            btnGuardar.Enabled = ctrToolItemSave.Enabled
            ctrToolItemClose.Enabled = blnCerrar
            btnCancelar.Enabled = ctrToolItemClose.Enabled
            ctrToolItemNew.Enabled = If(ctrToolItemNew.Visible, blnNuevo, False)
            ctrToolItemEdit.Enabled = If(ctrToolItemEdit.Visible, blnEditar, False)
            ctrToolItemDelete.Enabled = If(ctrToolItemDelete.Visible, blnEliminar, False)
            ctrToolItemSearch.Enabled = If(ctrToolItemSearch.Visible, blnBuscar, False)
            ctrToolItemPrint.Enabled = If(ctrToolItemPrint.Visible, blnImprimir, False)
        End Sub

        ''' <summary>
        ''' The label is set to the default text first, so a placeholder title leaves it there.
        ''' </summary>
        Private Sub MostrarAcciónEspecial(e As Módulos.Aplicaciones.AccionEspecialInformaciónStruct)
            ctrToolItemAccionEspecialTitle.Text = Mensajes.AccionEspecial

            If e.Título <> Mensajes.AccionEspecial Then
                ' Título must have at least six characters or Substring(6) throws. For "ABC -
                ' Name" the action key is "ABC", characters 3 to 5 are dropped, and the name is
                ' "Name".
                Dim strAyudaTítuloAcción As String = e.Título.Substring(0, 3)
                Dim strAyudaTítuloNombre As String = e.Título.Substring(6)
                Dim strAyudaDescripción As String = e.ToolTip

                ' Known three-character keys are swapped for their longer resource text; any other
                ' key is shown as it was cut.
                Select Case strAyudaTítuloAcción
                    Case AyudasAcciones.Código
                        strAyudaTítuloAcción = AyudasAcciones.Código2
                    Case AyudasAcciones.Leyenda
                        strAyudaTítuloAcción = AyudasAcciones.Leyenda2
                    Case AyudasAcciones.Secuela
                        strAyudaTítuloAcción = AyudasAcciones.Secuela2
                End Select

                ' Builds three lines: the name prefix plus the name, then the action, then the
                ' tooltip description.
                ctrToolItemAccionEspecialTitle.Text = AyudasAcciones.Nombre & strAyudaTítuloNombre & Environment.NewLine &
                    strAyudaTítuloAcción & Environment.NewLine & strAyudaDescripción
            End If
        End Sub

        Private Sub ctrSelección_SelecciónCambiada(sender As Object, e As EventArgs)
            ' Starting from the placeholder title means a cleared tree selection resets the label
            ' through MostrarAcciónEspecial's default path.
            Dim objAcciónEspecialSeleccionada As New Módulos.Aplicaciones.AccionEspecialInformaciónStruct With {.Título = Mensajes.AccionEspecial}

            If ctrSelección.SelectedNode IsNot Nothing Then
                ' The node Tag is converted to a string and used as the lookup key for the
                ' description.
                objAcciónEspecialSeleccionada = Módulos.Aplicaciones.GetAcciónEspecialDescripción(CStr(ctrSelección.SelectedNode.Tag))
            End If

            Call MostrarAcciónEspecial(objAcciónEspecialSeleccionada)
        End Sub

        ''' <summary>
        ''' The argument is ignored; only the waiting-for-selection notification is shown.
        ''' </summary>
        Private Sub MostrarEsperandoSelección(ByVal e As Object)
            ChangeNotificación(Módulos.Constantes.MensajeEsperandoSelección)
        End Sub

        Private Sub ctrBuscar_BusquedaRealizada(sender As Object, objSeleccionado As Object)
            ' A Nothing or a non-Registro argument takes the first branch, which reports that
            ' nothing was selected and refocuses the search box if it is enabled.
            objRegistro = CType(objSeleccionado, Database.Módulos.Generales.Usuarios.Registro)

            If objRegistro Is Nothing Then
                ChangeNotificación(Mensajes.No_Se_Selecciono_Ningun_Registro)

                If ctrBuscar.Enabled Then
                    ctrBuscar.Focus()
                End If
            Else
                Select Case DatabaseAcción
                    Case DatabaseAcciónEnum.Busqueda
                        FormularioAcción = FormularioAcciónEnum.CargandoInformación
                        Call AplicarFormularioAcción()

                        ' This is re-read from objSeleccionado after AplicarFormularioAcción, so the code below works
                        ' on the record that was picked.
                        objRegistro = CType(objSeleccionado, Database.Módulos.Generales.Usuarios.Registro)

                        FormularioAcción = FormularioAcciónEnum.MostrarEditar

                        Call AplicarFormularioAcción()
                        ' Calling the text handler on tbx1 recomputes CanSave and btnBuscar
                        ' visibility for the loaded record. It also sets Modificado to True, which
                        ' the next line undoes so a fresh load does not count as an edit.
                        Textos_TextChanged(tbx1, EventArgs.Empty)
                        Modificado = False

                        tbx1.Focus()
                    Case DatabaseAcciónEnum.Eliminar
                        FormularioAcción = FormularioAcciónEnum.CargandoInformación
                        Call AplicarFormularioAcción()

                        objRegistro = CType(objSeleccionado, Database.Módulos.Generales.Usuarios.Registro)

                        If objRegistro.Código = Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.Código Then
                            ' El usuario de la sesión NO se puede auto-deshabilitar
                            Módulos.Mensajes.ShowImposibleEliminarRegistro(objRegistro, Me, 0)
                            ' Clearing the search control's selection keeps the rejected record
                            ' from being reused by the next search.
                            ctrBuscar.RegistroSeleccionado = Nothing

                            ' Each state change is followed by its own AplicarFormularioAcción call, so AplicarFormularioAcción sees
                            ' ResetearDatos before Buscar. This clears the form and then returns
                            ' it to search mode.
                            FormularioAcción = FormularioAcciónEnum.ResetearDatos
                            Call AplicarFormularioAcción()
                            FormularioAcción = FormularioAcciónEnum.Buscar
                            Call AplicarFormularioAcción()

                            ctrBuscar.Focus()
                            Return
                        End If

                        ' Only a Yes answer starts the delete. Any other result clears the
                        ' selection and returns to search mode in the same order as the
                        ' self-deletion path.
                        Dim ResultadoEliminarRegistro = Módulos.Mensajes.ShowEliminarRegistro(objRegistro, Me, 0)

                        If ResultadoEliminarRegistro.Resultado = DialogResult.Yes Then
                            Call BloquearControles(True)
                            ChangeProgresoControl(True, True)
                            ChangeNotificación(Módulos.Constantes.MensajeEliminandoInformación)
                            ' Refresh repaints the locked controls, progress bar and message
                            ' before the work moves to the background thread.
                            Refresh()

                            Dim objArgs As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.EliminandoInformación}

                            ' RunWorkerAsync is only called while the worker is idle, because a
                            ' BackgroundWorker throws when it is started while busy.
                            If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objArgs)
                        Else
                            ctrBuscar.RegistroSeleccionado = Nothing

                            FormularioAcción = FormularioAcciónEnum.ResetearDatos
                            Call AplicarFormularioAcción()
                            FormularioAcción = FormularioAcciónEnum.Buscar
                            Call AplicarFormularioAcción()

                            ctrBuscar.Focus()
                        End If
                End Select
            End If
        End Sub

        Private Sub EjecutarBúsqueda(e As Object)
            ' The argument is ignored; the search runs exactly as if its custom button had been
            ' clicked.
            ctrBuscar.PerformButtonCustomClick()
        End Sub

        ''' <summary>
        ''' Nothing happens while the custom button is disabled. Outside Nuevo, a blank search box
        ''' opens the modal user search with a contains match. Every other case goes to the
        ''' background worker: Nuevo with an empty box asks for the next folio, otherwise
        ''' GetRegistro runs. Because the Nuevo test uses the untrimmed length, Nuevo with "  "
        ''' requests GetRegistro, not a folio.
        ''' </summary>
        Private Sub ctrBuscar_ButtonCustomClick(sender As Object, e As EventArgs)
            If ctrBuscar.ButtonCustom.Enabled Then
                If DatabaseAcción <> DatabaseAcciónEnum.Nuevo AndAlso ctrBuscar.Text.Trim.Length = 0 Then
                    objRegistro = CType(Módulos.Búsquedas.BuscarRegistro(Me, Módulos.Aplicaciones.AplicacionesEnum.GENUSU, ZenriTor.Core.Database.Enumeraciones.ModificadoresSqlEnum.Contiene, Mensajes.BuscarRegistros, 0, Mensajes.AccionEspecial, False), Database.Módulos.Generales.Usuarios.Registro)

                    ' If the dialog returns Nothing, the form is left unchanged.
                    If objRegistro IsNot Nothing Then
                        ctrBuscar.RegistroSeleccionado = objRegistro

                        ' The dialog result is fed straight into the result handler, so dialog and
                        ' typed searches share one path.
                        Call ctrBuscar_BusquedaRealizada(ctrBuscar, ctrBuscar.RegistroSeleccionado)
                    End If
                Else
                    Call BloquearControles(True)
                    ChangeProgresoControl(True, True)
                    ChangeNotificación(Módulos.Constantes.MensajeBuscandoInformación)
                    Refresh()

                    Dim objArgs As Clases.BackgroundWorker.Argumentos

                    If DatabaseAcción = DatabaseAcciónEnum.Nuevo AndAlso ctrBuscar.Text.Length = 0 Then
                        objArgs = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetSiguienteFolio}
                    Else
                        objArgs = New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.GetRegistro}
                    End If

                    If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objArgs)
                End If
            End If
        End Sub

        ''' <summary>
        ''' Rebuilds cbx9 from the checked nodes of ctrSucursales and keeps the previous selection
        ''' by Código. The previous item is captured only when SelectedIndex is above 0, so the
        ''' placeholder is never matched.
        ''' </summary>
        Private Sub ActualizarSucursalesSeleccionadas(sender As Object, e As AdvTreeCellEventArgs)
            Dim lngSeleccionado = 0
            Dim objSelección As Database.Módulos.Generales.Sucursales.Registro = Nothing

            If cbx9.Items.Count > 0 Then
                If cbx9.SelectedItem IsNot Nothing Then
                    If cbx9.SelectedIndex > 0 Then
                        objSelección = CType(cbx9.SelectedItem, Database.Módulos.Generales.Sucursales.Registro)
                    End If
                End If
            End If

            cbx9.Items.Clear()
            ' lngIndex starts at 1 because index 0 is the placeholder. With A, B and C checked and
            ' B selected before, the items become placeholder, A, B, C and B is reselected at
            ' index 2.
            Dim lngIndex As Integer = 1
            cbx9.Items.Add(New Database.Módulos.Generales.Sucursales.Registro With {.Nombre = Mensajes.Seleccionar})

            For Each objNode As Node In ctrSucursales.Nodes
                If objNode.Checked Then
                    cbx9.Items.Add(objNode.Tag)

                    If objSelección IsNot Nothing Then
                        ' The late-bound Tag.Código expects each node Tag to be a branch Registro.
                        ' A previous branch that is no longer checked leaves lngSeleccionado at 0,
                        ' which selects the placeholder.
                        If objSelección.Código = objNode.Tag.Código Then
                            lngSeleccionado = lngIndex
                        End If
                    End If

                    lngIndex += 1
                End If
            Next

            cbx9.DisplayMember = Esquema.Nombre
            cbx9.SelectedIndex = lngSeleccionado
        End Sub

        Private Sub Textos_Enter(sender As Object, e As EventArgs)
            ' The counter reads the inner TextBoxX through late binding and shows the maximum
            ' length and the current length.
            If TypeOf sender Is TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
                ctrStatusBarCaracteresDisponibles.Text =
                    FormatNumber(sender.TextBoxX.MaxLength, 0) & Mensajes.DePuedenTeclearse &
                    FormatNumber(sender.TextBoxX.Text.Length, 0)

                If Not ctrStatusBarCaracteresDisponibles.Visible Then
                    ctrStatusBarCaracteresDisponibles.Visible = True
                    ' RecalcLayout runs only when visibility really changes, so the status bar
                    ' reflows just once.
                    ctrStatusBar.RecalcLayout()
                End If
            End If
        End Sub

        Private Sub Textos_Leave(sender As Object, e As EventArgs)
            If ctrStatusBarCaracteresDisponibles.Visible Then
                ctrStatusBarCaracteresDisponibles.Visible = False
                ctrStatusBar.RecalcLayout()
            End If
        End Sub

        Private Sub Textos_TextChanged(sender As Object, e As EventArgs)
            ' Input that fails IsValid returns before the form is marked modified or the Save
            ' state is recalculated.
            If Not sender.IsValid Then
                Return
            End If

            Modificado = True

            If TypeOf sender Is TextBoxX OrElse TypeOf sender Is ZenriTor.Core.Forms.Controles.PasswordTextBoxX Then
                ctrStatusBarCaracteresDisponibles.Text =
                    FormatNumber(sender.TextBoxX.MaxLength, 0) & Mensajes.DePuedenTeclearse &
                    FormatNumber(sender.TextBoxX.Text.Length, 0)
            End If

            ChangeNotificación(Mensajes.No_Se_Selecciono_Ningun_Registro)

            ' Save needs edit rights, the MostrarEditar state and a tbx1 that is not blank after
            ' trimming, so "   " keeps it disabled.
            CanSave = CanEdit AndAlso FormularioAcción = FormularioAcciónEnum.MostrarEditar
            CanSave = CanSave AndAlso tbx1.Text.Trim.Length > 0

            btnGuardar.Enabled = CanSave
            ' The search button shows only while editing a record that was loaded through a
            ' search.
            btnBuscar.Visible =
                FormularioAcción = FormularioAcciónEnum.MostrarEditar AndAlso
                DatabaseAcción = DatabaseAcciónEnum.Busqueda
        End Sub
    End Class
End Namespace
