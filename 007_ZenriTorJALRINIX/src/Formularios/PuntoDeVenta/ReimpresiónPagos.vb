' Lets the user pick a date range, loads the working branch's type 5 documents in that range
' (status 3 excluded) on a background worker together with their matching facturas applications,
' and lists them with checkboxes so the checked ones can be printed again. The form moves through
' three FormularioAcción states: Cargando while it opens, Ninguna while only the date pickers are
' usable, and EnEdición once a list is loaded; AcomodaControlesSegúnFormularioAcción applies each
' state to the controls. Pressing Enter in the end-date picker starts the load, DObtenFin fills
' the tree, and Aceptar prints each checked record either on the text printer or through the sales
' report, depending on a special parameter in the configuration held by Referencias. Referencias
' must be set before Aceptar is used, because printing reads its Objeto and ObjetoAdicional.
Option Explicit On

Imports MySql.Data.MySqlClient
Imports Stimulsoft.Report
Imports ZenriTor.JALRINIX.Database.Módulos.PuntoDeVenta
Imports ZenriTor.JALRINIX.Database.Módulos.Ventas
Imports ZenriTor.Core.Database
Imports ZenriTor.JALRINIX.Clases.BackgroundWorker
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.ImpresiónDirecta
Imports ZenriTor.Core.Funciones
Imports ZenriTor.Core
Imports ZenriTor.Core.Forms
Imports Constantes = ZenriTor.JALRINIX.Módulos.Constantes
Imports Aplicación = ZenriTor.Core.Aplicación
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones
Imports ZenriTor.JALRINIX.Database.Módulos

Namespace Formularios.PuntoDeVenta
Public Class ReimpresiónPagos
    Inherits Core.Forms.Templates.CatalogForm

    ''' <summary>
    ''' Text printer name read from the registry at load; while it is empty, direct printing through
    ''' ImprimePago is skipped for every checked record.
    ''' </summary>
    Private PreferenciaImpresoraTextos As String = Constantes.Cadena.Vacía
    ''' <summary>
    ''' Payment print style read from the same registry key as the printer during Load.
    ''' </summary>
    Private PreferenciaEstiloImpresiónPago As String = Constantes.Cadena.Vacía
    ''' <summary>
    ''' Backing field for Referencias; Aceptar casts its Objeto to a PuntoDeVenta configuration
    ''' parameters record and passes its ObjetoAdicional to the report, so it must hold a value
    ''' before printing.
    ''' </summary>
    Private fReferencia As Referencias = Nothing
    Public Property Referencias As Referencias
        Set(value As Referencias)
            fReferencia = value
        End Set
        Get
            Return fReferencia
        End Get
    End Property

    Public Sub New()
        InitializeComponent()
        InicializaControles()
        ' Keeps the designer width but sets the height to 90% of the working area of the screen
        ' showing the main form, e.g. a 1040 pixel tall area gives 936.
        Dim iFW = Me.Width
        Dim iFH = CInt(Screen.FromControl(My.Forms.Principal).WorkingArea.Height * 0.9)
        Me.Size = New Size(iFW, iFH)
        Me.StartPosition = FormStartPosition.CenterScreen
        ' Stretches the list down to 10 pixels above the Marcar button, so the list takes up the
        ' extra height.
        ctrListado.Height = ctrMarcar.Top - ctrListado.Top - 10
    End Sub


    Private Sub ReimpresiónPagos_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.Cursor = Cursors.WaitCursor
        ' The presence of a parameter in the action list removes the right, so an empty list
        ' grants add, edit and delete.
        Me.AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        Me.CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        Me.CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        Me.CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)
        Me.ctrToolItemNew.Enabled = Me.CanAddNew
        Me.ctrToolItemEdit.Enabled = Me.CanEdit
        Me.ctrToolItemDelete.Enabled = Me.CanDelete
        ' These three containers go into ControlesABloquear, the collection that BloquearControles
        ' and DesbloquearControles work on around each load and print.
        Me.ControlesABloquear.Add(Me.ctrToolBar)
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)
        ' A missing registry value yields Constantes.Cadena.Vacía, which the print step reads as no text
        ' printer configured.
        PreferenciaImpresoraTextos = CStr(Registro.Windows.Leer(Aplicación.RegistroWindows.Path & "\" & EstructuraGlobal.DirectorioRegEdit, "Impresión", Constantes.Cadena.Vacía))
        PreferenciaEstiloImpresiónPago = CStr(Registro.Windows.Leer(Aplicación.RegistroWindows.Path & "\" & EstructuraGlobal.DirectorioRegEdit, "EstiloImpresiónPago", Constantes.Cadena.Vacía))
        ' Any value other than ErrorEnExportación keeps FormClosing's return-to-dates behaviour
        ' active; only DObtenFin switches it to ErrorEnExportación, so that its own Close can go
        ' through.
        Me.DatabaseAcción = DatabaseAcciónEnum.ExportaciónCorrecta
        ' Cargando keeps the pickers and list disabled until Shown switches to Ninguna.
        Me.FormularioAcción = FormularioAcciónEnum.Cargando
        AcomodaControlesSegúnFormularioAcción()
        Me.Show()
        Me.Refresh()
    End Sub


    Private Sub ReimpresiónPagos_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        BloquearControles()
        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Me.Refresh()
        ' Ninguna enables the date pickers and clears the list; this is the state the user starts
        ' a search from.
        Me.FormularioAcción = FormularioAcciónEnum.Ninguna
        AcomodaControlesSegúnFormularioAcción()
        Modificado = False
        ChangeProgresoControl(False, True)
        DesbloquearControles()
        ChangeNotificación(Constantes.ListoParaIniciar)
        Me.Cursor = Cursors.Default
        ' Both pickers start on the current day, so pressing Enter twice lists that day's
        ' documents.
        ctrFechaInicial.Value = Now
        ctrFechaFinal.Value = Now
        ctrFechaInicial.Focus()
    End Sub

    ''' <summary>
    ''' Maps the form state to the controls: Cargando and Ninguna clear the list, and all three
    ''' states enable only the close and cancel toolbar items. A state with no case here, such as
    ''' Cancelando, changes nothing.
    ''' </summary>
    Private Sub AcomodaControlesSegúnFormularioAcción()
        Select Case FormularioAcción
            Case FormularioAcciónEnum.Cargando
                ChangeToolBarVisibility(False, True, False, False, False, False, False)
                ctrFechaInicial.Enabled = False
                ctrFechaFinal.Enabled = False
                ctrListado.Enabled = False
                ctrMarcar.Enabled = False
                ctrDesmarcar.Enabled = False
                ctrListado.Nodes.Clear()
                Modificado = False
            Case FormularioAcciónEnum.Ninguna
                ChangeToolBarVisibility(False, True, False, False, False, False, False)
                ctrFechaInicial.Enabled = True
                ctrFechaFinal.Enabled = True
                ctrListado.Enabled = False
                ctrMarcar.Enabled = False
                ctrDesmarcar.Enabled = False
                ctrListado.Nodes.Clear()
                Modificado = False
            ' EnEdición leaves Marcar and Desmarcar untouched; DObtenFin sets them from the node
            ' count right after calling this.
            Case FormularioAcciónEnum.EnEdición
                ChangeToolBarVisibility(False, True, False, False, False, False, False)
                ctrFechaInicial.Enabled = False
                ctrFechaFinal.Enabled = False
                ctrListado.Enabled = True
                Modificado = False
        End Select
    End Sub


    ''' <summary>
    ''' Every case is empty, so a change of DatabaseAcción starts no work here; the value matters
    ''' only to FormClosing.
    ''' </summary>
    Private Sub ReimpresiónPagos_DatabaseActionChanged() Handles Me.DatabaseActionChanged
        Select Case DatabaseAcción
            Case DatabaseAcciónEnum.Importando
            Case DatabaseAcciónEnum.ImportaciónCorrecta
            Case DatabaseAcciónEnum.Exportando
        End Select
    End Sub

    Private Sub ReimpresiónPagos_ToolBarItemActionChange(Acción As String) Handles Me.ToolBarItemActionChange
    End Sub

    Private Sub ReimpresiónPagos_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        ' Only Enter (character 13) is handled; it is marked handled so no default processing
        ' follows.
        If e.KeyChar <> CChar(Chr(13)) Then Exit Sub
        e.Handled = True
        Select Case True
            Case Me.ActiveControl Is ctrFechaInicial
                ' Enter on the start date moves focus forward as Tab would.
                Me.ProcessTabKey(True)
                Exit Sub
            Case Me.ActiveControl Is ctrFechaFinal
                ' Enter on the end date locks the form, clears the list and starts the load; if
                ' the worker is already running, no second run is started.
                BloquearControles()
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeCargandoInformación)
                Me.Refresh()
                ctrListado.Nodes.Clear()
                Dim oArgs As New Argumentos() With {.Operación = OperacionesEnum.CargandoInformación}
                If Not ctrBackgroundWorker.IsBusy = True Then ctrBackgroundWorker.RunWorkerAsync(oArgs)
            Case Me.ActiveControl Is ctrListado
                ' Enter on the list toggles the selected node's checkbox, which fires AfterCheck
                ' and so updates Aceptar.
                If Not ctrListado.SelectedNode Is Nothing Then
                    ctrListado.SelectedNode.Checked = Not ctrListado.SelectedNode.Checked
                End If
        End Select
    End Sub

    Private Sub ReimpresiónPagos_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Closing is refused while the worker runs, so its completion handler always finds the
        ' form open.
        If ctrBackgroundWorker.IsBusy Then
            e.Cancel = True
            Exit Sub
        End If
        ' While a list is shown (EnEdición), a close request only returns the form to Ninguna,
        ' clearing the list, and is cancelled; a second close from Ninguna goes through.
        ' ErrorEnExportación skips this so DObtenFin's Close succeeds.
        If DatabaseAcción <> DatabaseAcciónEnum.ErrorEnExportación Then
            If FormularioAcción <> FormularioAcciónEnum.Ninguna Then
                FormularioAcción = FormularioAcciónEnum.Cancelando
                AcomodaControlesSegúnFormularioAcción()
                FormularioAcción = FormularioAcciónEnum.Ninguna
                AcomodaControlesSegúnFormularioAcción()
                ctrFechaInicial.Focus()
                e.Cancel = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' An item ends enabled only when it is visible and its flag is True; hidden items always end
    ''' disabled. ctrCancelar follows the close item.
    ''' </summary>
    Private Sub ChangeToolBarVisibility(Optional ByVal Guardar As Boolean = True, Optional ByVal Cancelar As Boolean = True, Optional ByVal Nuevo As Boolean = True, Optional ByVal Editar As Boolean = True, Optional ByVal Eliminar As Boolean = True, Optional ByVal Buscar As Boolean = True, Optional ByVal Imprimir As Boolean = True)
        ctrToolItemSave.Enabled = Guardar
        ctrToolItemClose.Enabled = Cancelar
        ctrCancelar.Enabled = ctrToolItemClose.Enabled
        ctrToolItemNew.Enabled = If(Not ctrToolItemNew.Visible, False, Nuevo)
        ctrToolItemEdit.Enabled = If(Not ctrToolItemEdit.Visible, False, Editar)
        ctrToolItemDelete.Enabled = If(Not ctrToolItemDelete.Visible, False, Eliminar)
        ctrToolItemSearch.Enabled = If(Not ctrToolItemSearch.Visible, False, Buscar)
        ctrToolItemPrint.Enabled = If(Not ctrToolItemPrint.Visible, False, Imprimir)
    End Sub

    ''' <summary>
    ''' Aceptar is enabled exactly when at least one node is checked; the scan stops at the first
    ''' checked node.
    ''' </summary>
    Private Sub ctrListado_AfterCheck(sender As Object, e As DevComponents.AdvTree.AdvTreeCellEventArgs) Handles ctrListado.AfterCheck
        Dim bSeleccionados As Boolean = False
        For Each oFila As DevComponents.AdvTree.Node In ctrListado.Nodes
            If oFila.Checked = True Then
                bSeleccionados = True
                Exit For
            End If
        Next
        ctrAceptar.Enabled = bSeleccionados
    End Sub


    ''' <summary>
    ''' Shared handler for the four buttons; a click from a disabled sender is ignored.
    ''' </summary>
    Private Sub ImprimirNotasDeCrédito(sender As Object, e As EventArgs) Handles ctrCancelar.Click, ctrDesmarcar.Click, ctrMarcar.Click, ctrAceptar.Click
        If Not sender.Enabled Then Exit Sub
        Select Case True
            Case sender Is ctrAceptar
                BloquearControles()
                ChangeProgresoControl(True, True)
                ChangeNotificación(Constantes.MensajeGenerandoReporte)
                Me.Refresh()
                ' Checked nodes are printed one by one in list order on the UI thread while the
                ' controls stay locked.
                For Each oItem As DevComponents.AdvTree.Node In ctrListado.Nodes
                    If oItem.Checked = True Then
                        Dim oRegistro As Database.Módulos.Ventas.Documentos.Registro = CType(oItem.Tag, Database.Módulos.Ventas.Documentos.Registro)
                        ' The folio comes from the node text, which DObtenFin built from this same
                        ' record's folio.
                        oRegistro.Folio = oItem.Text
                        ' Without the UsarReporteVentasEnPagos special parameter the payment goes
                        ' straight to the text printer; with it, the sales report is generated
                        ' instead.
                        If Not CType(fReferencia.Objeto, Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro).ParámetrosEspeciales.Contains(Constantes.ParámetrosEspeciales_PVTA_UsarReporteVentasEnPagos) Then
                            If Not PreferenciaImpresoraTextos = Constantes.Cadena.Vacía Then
                                ImprimePago(Me, CType(fReferencia.Objeto, Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro).ConfiguraciónPago, PreferenciaImpresoraTextos, oRegistro, False)
                            End If
                        Else
                            Dim oParámetros As New Core.Database.Parámetros
                            ' Selects this record by branch, type and folio, excluding status 3
                            ' just like the list query.
                            oParámetros.Where = "documentos.cia = " & oRegistro.Sucursal.Código & " AND " & "documentos.tipo = " & CStr(oRegistro.Tipo.Código) & " AND " & "documentos.documento = " & oRegistro.Folio & " AND documentos.status <> 3"
                            oParámetros.GroupBy = "documentos.id"
                            oParámetros.OrderBy = "documentos.id"
                            Dim sConsultaMasterData As String = Database.Módulos.Ventas.Documentos.Renglones.Registro.GetSentenciaSelectForReports(oParámetros)
                            ' Starts the report with ObjetoAdicional as its first argument and
                            ' serial numbers included.
                            Módulos.Reportes.IniciaReporte(fReferencia.ObjetoAdicional, Constantes.Cadena.Vacía, Me, sConsultaMasterData, False, Constantes.Cadena.Vacía, Nothing, Nothing, New FiltrosReturn() With {.IncluirNúmerosDeSerie = True})
                        End If
                    End If
                Next
                DesbloquearControles()
                ChangeProgresoControl(False, True)
                ChangeNotificación(Constantes.ListoParaIniciar)
                Me.Refresh()
            Case sender Is ctrCancelar
                ' Setting DialogResult asks the form to close, so FormClosing still applies: with
                ' a list shown, it returns to the date pickers instead.
                Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Case sender Is ctrMarcar
                ' Each change of Checked fires AfterCheck, so after Marcar, Aceptar is enabled
                ' whenever the list has nodes.
                For Each oFila As DevComponents.AdvTree.Node In ctrListado.Nodes
                    oFila.Checked = True
                Next
                If ctrListado.Enabled Then ctrListado.Focus()
            Case sender Is ctrDesmarcar
                For Each oFila As DevComponents.AdvTree.Node In ctrListado.Nodes
                    oFila.Checked = False
                Next
                If ctrListado.Enabled Then ctrListado.Focus()
        End Select
    End Sub

    ''' <summary>
    ''' Runs on the worker thread; builds the query from the picker values and hands the collection
    ''' back through Argumentos.
    ''' </summary>
    Private Sub DObtén(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim oArgumentosTareaBackgroundWorker As Argumentos = CType(e.Argument, Argumentos)
        Try
            Select Case oArgumentosTareaBackgroundWorker.Operación
                Case OperacionesEnum.CargandoInformación
                    ' Loads the type 5 documents of the working branch for the chosen days,
                    ' ordered by id.
                    Dim oDocumentosColección As New Database.Módulos.Ventas.Documentos.Colección()
                    With oDocumentosColección
                        Dim oParámetros As New Core.Database.Parámetros
                        ' Both bounds are inclusive and cover whole days, from the start of the
                        ' start day to the last second of the end day, whatever time the pickers hold.
                        oParámetros.Where = "documentos.cia = " & CStr(EstructuraGlobal.SucursalDeTrabajo.Código) & " AND documentos.tipo = " & CStr(5) & " AND documentos.fecha >= '" & Format(ctrFechaInicial.Value, "yyyy-MM-dd") & " 00:00:00' AND documentos.fecha <= '" & Format(ctrFechaFinal.Value, "yyyy-MM-dd") & " 23:59:59' AND documentos.status <> 3"
                        oParámetros.OrderBy = "documentos.id"
                        .FillRecords(oParámetros)
                        ' One extra query per document fills its Aplicaciones with facturas rows
                        ' of the same branch, type and folio, excluding status 3; 20 documents
                        ' mean 21 queries.
                        For Each oRegistro As Database.Módulos.Ventas.Documentos.Registro In oDocumentosColección
                            With oRegistro.Aplicaciones
                                oParámetros = New Core.Database.Parámetros
                                oParámetros.Where = "facturas.cia = " & oRegistro.Sucursal.Código & " AND facturas.tipo = " & CStr(oRegistro.Tipo.Código) & " AND facturas.folio = " & oRegistro.Folio & " AND facturas.status <> 3"
                                .FillRecords(oParámetros)
                            End With
                        Next
                    End With
                    oArgumentosTareaBackgroundWorker.Resultado = oDocumentosColección
            End Select
            ' e.Result is set in both branches, so DObtenFin can always cast it back to
            ' Argumentos.
            oArgumentosTareaBackgroundWorker.OperaciónCorrecta = True
            e.Result = oArgumentosTareaBackgroundWorker
        Catch ex As Exception
            oArgumentosTareaBackgroundWorker.Excepción = ex
            oArgumentosTareaBackgroundWorker.HasExcepción = True
            oArgumentosTareaBackgroundWorker.OperaciónCorrecta = False
            e.Result = oArgumentosTareaBackgroundWorker
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DObtén, whether it succeeded or threw.
    ''' </summary>
    Private Sub DObtenFin(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim oArgumentosTareaBackgroundWorker As Argumentos = CType(e.Result, Argumentos)
        If oArgumentosTareaBackgroundWorker.OperaciónCorrecta Then
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles()
            Select Case oArgumentosTareaBackgroundWorker.Operación
                Case OperacionesEnum.CargandoInformación
                    Dim oDocumentosColección As Database.Módulos.Ventas.Documentos.Colección = CType(oArgumentosTareaBackgroundWorker.Resultado, Database.Módulos.Ventas.Documentos.Colección)
                    If Not oDocumentosColección Is Nothing Then
                        ' BeginUpdate and EndUpdate make the tree redraw once after all nodes are
                        ' added.
                        ctrListado.BeginUpdate()
                        For Each oRegistro As Database.Módulos.Ventas.Documentos.Registro In oDocumentosColección
                            ' Each row shows the folio, the customer's fiscal name and the
                            ' right-aligned total.
                            Dim oFila As New DevComponents.AdvTree.Node(oRegistro.Folio, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda)
                            oFila.Cells.Add(New DevComponents.AdvTree.Cell(oRegistro.Cliente.NombreFiscal, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda))
                            ' A digit count of -1 uses the regional default for decimals.
                            oFila.Cells.Add(New DevComponents.AdvTree.Cell(FormatNumber(oRegistro.Total, -1), EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha))
                            oFila.CheckBoxVisible = True
                            ' The Tag keeps the record so Aceptar can print it without querying
                            ' again.
                            oFila.Tag = oRegistro
                            ctrListado.Nodes.Add(oFila)
                        Next
                        ctrListado.EndUpdate()
                        ' Selecting the first node lets Enter toggle it at once.
                        If ctrListado.Nodes.Count > 0 Then ctrListado.SelectedNode = ctrListado.Nodes(0)
                    End If
                    ' EnEdición disables the pickers; to choose other dates the user closes once,
                    ' and FormClosing turns that into a return to Ninguna.
                    FormularioAcción = FormularioAcciónEnum.EnEdición
                    AcomodaControlesSegúnFormularioAcción()
                    ctrMarcar.Enabled = ctrListado.Nodes.Count > 0
                    ctrDesmarcar.Enabled = ctrListado.Nodes.Count > 0
                    ChangeNotificación(Constantes.ListoParaIniciar)
                    Me.Cursor = Cursors.Default
                    If ctrListado.Enabled = True AndAlso ctrListado.Nodes.Count > 0 Then
                        ctrListado.Focus()
                    Else
                        ctrCancelar.Focus()
                    End If
                    ' Only a successful load exits here; every other path reaches the closing step
                    ' below.
                    Exit Sub
            End Select
        Else
            If oArgumentosTareaBackgroundWorker.HasExcepción Then
                ' A MySqlException goes to the typed overload of ShowErrorMessage; any other
                ' exception uses the general one.
                If TypeOf oArgumentosTareaBackgroundWorker.Excepción Is MySqlException Then
                    ChangeNotificación(Constantes.ListoParaIniciar)
                    ChangeProgresoControl(False, True)
                    DesbloquearControles()
                    Me.Cursor = Cursors.Default
                    Módulos.Mensajes.ShowErrorMessage(CType(oArgumentosTareaBackgroundWorker.Excepción, MySqlException), Me, Constantes.MensajeErrorInesperado)
                Else
                    ChangeProgresoControl(False, True)
                    DesbloquearControles()
                    ChangeNotificación(Constantes.ListoParaIniciar)
                    Me.Cursor = Cursors.Default
                    Módulos.Mensajes.ShowErrorMessage(oArgumentosTareaBackgroundWorker.Excepción, Me, Constantes.MensajeErrorInesperado)
                End If
            End If
        End If
        ' A failed load ends here: ErrorEnExportación lets FormClosing accept the close, so the
        ' form shuts after the error message.
        Select Case oArgumentosTareaBackgroundWorker.Operación
            Case OperacionesEnum.CargandoInformación
                DatabaseAcción = DatabaseAcciónEnum.ErrorEnExportación
                Me.Close()
        End Select

    End Sub

End Class
End Namespace
