' Runs a catalog form whose fields hold a name, an RFC, an address, phones, emails, a web page and
' internal notes, on top of CatalogForm. Load reads the working user's permissions, enables the
' toolbar to match and clears the interface. Shown then picks a database mode those permissions
' allow, locks the registered controls and starts the background worker to load information. The
' key handlers turn Enter into field-to-field navigation and F6 into the button of the focused
' field. Closing is refused while the worker runs, and from any form mode other than Agregar the
' form is reset to a blank Agregar state instead of closing.
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms.Templates.CatalogForm
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Clases.Modelos
Imports ZenriTor.JALRINIX.Clases.Servicio
Imports ZenriTor.JALRINIX.Módulos

Namespace Formularios.Compras
    Partial Public Class Proveedores
        Inherits CatalogForm

        Private Sub UI_Load(sender As Object, e As EventArgs) Handles Me.Load
            Cursor = Cursors.WaitCursor

            'Tomamos los permisos
            AccionesEspeciales = Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
            ' Each flag is True when the user's action parameters for ClaveAutorizada do not
            ' contain the matching constant, so the presence of a parameter disables that action.
            CanAddNew = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
            CanEdit = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
            CanDelete = Not Módulos.VariablesGlobales.EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

            ctrToolItemNew.Enabled = CanAddNew
            ctrToolItemEdit.Enabled = CanEdit
            ctrToolItemDelete.Enabled = CanDelete

            ' Filled during Load so that the list is complete when UI_Shown calls
            ' BloquearControles(True).
            ControlesABloquear.Add(ctrToolBar)
            ControlesABloquear.Add(ctrPanelWorkArea)
            ControlesABloquear.Add(ctrPanelSearch)

            ' The mode is set first and EnumeraciónToInterfaz is called after it; UI_FormClosing
            ' uses the same set-then-call pairing.
            FormularioAcción = FormularioAcciónEnum.LimpiarInterfaz

            EnumeraciónToInterfaz()

            ' Showing and refreshing here paints the cleared form before the Shown handler starts
            ' the slower data load.
            Show()
            Refresh()
        End Sub

        Private Sub UI_Shown(sender As Object, e As EventArgs) Handles Me.Shown
            ' A mode already in place is kept if still permitted; otherwise the next permitted one
            ' is taken in rotating order. For example, entering with Editar while CanEdit and
            ' CanDelete are False and CanAddNew is True ends in Agregar. With no permissions at
            ' all the mode stays Ninguna.
            Select Case DatabaseAcción
                Case DatabaseAcciónEnum.Ninguna
                    Select Case True
                        Case CanAddNew
                            DatabaseAcción = DatabaseAcciónEnum.Agregar
                        Case CanEdit
                            DatabaseAcción = DatabaseAcciónEnum.Editar
                        Case CanDelete
                            DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    End Select
                Case DatabaseAcciónEnum.Agregar
                    DatabaseAcción = DatabaseAcciónEnum.Ninguna
                    Select Case True
                        Case CanAddNew
                            DatabaseAcción = DatabaseAcciónEnum.Agregar
                        Case CanEdit
                            DatabaseAcción = DatabaseAcciónEnum.Editar
                        Case CanDelete
                            DatabaseAcción = DatabaseAcciónEnum.Eliminar
                    End Select
                Case DatabaseAcciónEnum.Editar
                    DatabaseAcción = DatabaseAcciónEnum.Ninguna
                    Select Case True
                        Case CanEdit
                            DatabaseAcción = DatabaseAcciónEnum.Editar
                        Case CanDelete
                            DatabaseAcción = DatabaseAcciónEnum.Eliminar
                        Case CanAddNew
                            DatabaseAcción = DatabaseAcciónEnum.Agregar
                    End Select
                Case DatabaseAcciónEnum.Eliminar
                    DatabaseAcción = DatabaseAcciónEnum.Ninguna
                    Select Case True
                        Case CanDelete
                            DatabaseAcción = DatabaseAcciónEnum.Eliminar
                        Case CanAddNew
                            DatabaseAcción = DatabaseAcciónEnum.Agregar
                        Case CanEdit
                            DatabaseAcción = DatabaseAcciónEnum.Editar
                    End Select
                Case DatabaseAcciónEnum.Consultar
                    'Cuando se está consultando, no se hace nada aquí.
            End Select
            ' The interface is locked and the progress indicator and loading message are shown
            ' before the worker starts, so the user cannot act on half-loaded data.
            BloquearControles(True)
            ChangeProgresoControl(True, True)
            ChangeNotificación(Constantes.MensajeCargandoInformación)
            Refresh()
            Dim oOperación As New BackgroundWorker.Argumentos With {.Operación = BackgroundWorker.OperacionesEnum.CargandoInformación}
            ' If the worker is already busy this load request is dropped, not queued.
            If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(oOperación)
        End Sub

        Private Sub UI_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
            ' Handled is set for every Enter, even when the focused control is none of those
            ' listed, so the key never reaches the control.
            If e.KeyChar = Convert.ToChar(Keys.Enter) Then
                e.Handled = True
                Select Case True
                    Case ActiveControl Is ctrPNombre
                        ProcessTabKey(True)
                    Case ActiveControl Is ctrPRFC
                        ProcessTabKey(True)
                    Case ActiveControl Is ctrDirCalle
                        ProcessTabKey(True)
                    Case ActiveControl Is ctrDirColonia
                        ProcessTabKey(True)
                    Case ActiveControl Is ctrDirNumExterior
                        ProcessTabKey(True)
                    Case ActiveControl Is ctrDirNumInterior
                        ProcessTabKey(True)
                    Case ActiveControl Is ctrDirCiudad
                        ProcessTabKey(True)
                    Case ActiveControl Is ctrDirCodigoPostal
                        ProcessTabKey(True)
                    Case ActiveControl Is ctrDirEstado
                        ProcessTabKey(True)
                    Case ActiveControl Is ctrDirRegionMunicipio
                        ProcessTabKey(True)
                    Case ActiveControl Is ctrDirPais
                        ProcessTabKey(True)
                    ' The phone fields are matched through their inner MaskedTextBox.
                    Case ActiveControl Is ctrTelPrincipal.MaskedTextBox
                        ProcessTabKey(True)
                    Case ActiveControl Is ctrTelSecundario.MaskedTextBox
                        ProcessTabKey(True)
                    Case ActiveControl Is ctrCorreoPrincipal
                        ProcessTabKey(True)
                    Case ActiveControl Is ctrCorreoSecundario
                        ProcessTabKey(True)
                    Case ActiveControl Is ctrPagWeb
                        ProcessTabKey(True)
                    ' The notes field ends the sequence by jumping to ctrPCotActualizarCotización
                    ' instead of the next tab stop.
                    Case ActiveControl Is ctrNotasInternas
                        ctrPCotActualizarCotización.Focus()
                End Select
            End If
        End Sub

        Private Sub UI_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
            Select Case e.KeyCode
                ' F6 is consumed for any control; only these fields react by running their button
                ' action.
                Case Keys.F6
                    e.Handled = True
                    e.SuppressKeyPress = True
                    Select Case True
                        Case ActiveControl Is ctrPRFC
                            ctrPRFC.PerformButtonCustomClick()
                        Case ActiveControl Is ctrDirCiudad
                            ' The city field runs its search handler directly, with the field
                            ' itself passed as the sender.
                            ctrSearchDirCiudad_Click(ctrDirCiudad, EventArgs.Empty)
                        Case ActiveControl Is ctrDirCodigoPostal
                            ctrDirCodigoPostal.PerformButtonCustomClick()
                        Case ActiveControl Is ctrDirRegionMunicipio
                            ctrDirRegionMunicipio.PerformButtonCustomClick()
                        Case ActiveControl Is ctrDirPais
                            ctrDirPais.PerformButtonCustomClick()
                    End Select
            End Select
        End Sub

        Private Sub UI_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
            ' Closing while the worker runs is refused outright.
            If ctrBackgroundWorker.IsBusy Then
                e.Cancel = True
                Exit Sub
            End If

            ' With DatabaseAcción at Ninguna none of this runs and the form closes normally.
            If DatabaseAcción <> DatabaseAcciónEnum.Ninguna Then
                If Modificado Then
                    If FormularioAcción <> FormularioAcciónEnum.Agregar Then
                        ' Only an explicit Yes lets the discard go ahead; any other answer keeps
                        ' the form open with its changes.
                        Select Case Mensajes.ShowNotSaveMessage(Me, Constantes.MensajeEstándarCierreFormulario, True, MessageBoxButtons.YesNo, MessageBoxDefaultButton.Button2, False, "", True, Nothing, 0).Resultado
                            Case DialogResult.Yes

                            Case Else
                                e.Cancel = True
                                Exit Sub
                        End Select
                    End If
                End If
                ' Outside Agregar mode, closing becomes a reset: clear, switch to Agregar, focus
                ' the name and cancel the close. A second close from Agregar mode then closes the
                ' form without asking.
                If FormularioAcción <> FormularioAcciónEnum.Agregar Then
                    FormularioAcción = FormularioAcciónEnum.LimpiarInterfaz
                    EnumeraciónToInterfaz()
                    FormularioAcción = FormularioAcciónEnum.Agregar
                    EnumeraciónToInterfaz()
                    ctrPNombre.Focus()
                    e.Cancel = True
                End If
            End If
        End Sub

    End Class
End Namespace
