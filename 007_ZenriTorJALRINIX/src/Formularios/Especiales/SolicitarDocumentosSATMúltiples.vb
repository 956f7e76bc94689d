' Lets the user pair an XML file with a PDF file, check the pair in a background worker and build
' up a list of accepted documents, which the caller reads from Documentos after the dialog closes.
' Dropping or loading either file updates its path field, may auto-load a companion file with the
' same base name, and enables Agregar only when both sides hold a non-empty file. Agregar locks
' the form, shows a step list and starts the worker. The worker runs an ordered chain of checks
' and stops at the first failure. On success the completion handler adds a node whose Tag carries
' the DocumentosStruct, then recomputes the total. Aceptar copies those Tags into Documentos.
Imports ZenriTor.Core
Imports ZenriTor.Core.FElectrónica

Namespace Formularios.Especiales
Public Class SolicitarDocumentosSATMúltiples

    ''' <summary>
    ''' One accepted document: both file paths, the display name, the UUID taken from the XML, and
    ''' the total parsed as Double. Instances are stored in each list node's Tag and read back by
    ''' the duplicate check and by Aceptar.
    ''' </summary>
    Public Structure DocumentosStruct
        Dim PDF As String
        Dim XML As String
        Dim Nombre As String
        Dim UUID As String
        Dim Total As Double
    End Structure

    ''' <summary>
    ''' Rebuilt from the list nodes only when Aceptar is pressed, so it reflects the list in display
    ''' order at that moment. Before that it holds whatever was last assigned, initially an empty
    ''' list.
    ''' </summary>
    Public Documentos As List(Of DocumentosStruct) = New List(Of DocumentosStruct)

    ''' <summary>
    ''' The pending, success and failure icons for each validation step. The constructor may replace
    ''' them with recoloured copies, so they must be read from these fields rather than from the
    ''' resources.
    ''' </summary>
    Private BMP_Tarea As Bitmap = My.Resources.Recursos.rl
    Private BMP_Aceptar As Bitmap = My.Resources.Recursos.nx
    Private BMP_Cancelar As Bitmap = My.Resources.Recursos.qb

    Sub New()
        InitializeComponent()
        InicializaControles()

        ' If the style provider defines the icon-colour attribute for ctrArchivoXML, that colour
        ' is applied to both browse buttons and to the three step icons through
        ' Funciones.Imágenes.ChangeColor. The same two fixed colours are passed on each of those
        ' calls. Without the attribute the images stay as loaded.
        Dim stColorIcono As Object = GetEstiloAtributo(Me.ctrEstiloProvider.GetEstilo(ctrArchivoXML), My.Resources.Constantes.ijc)
        If stColorIcono IsNot Nothing Then
            ctrArchivoXML.ButtonCustom.Image = Funciones.Imágenes.ChangeColor(ctrArchivoXML.ButtonCustom.Image, System.Drawing.Color.FromArgb(0, 0, 0, 0), System.Drawing.Color.FromArgb(255, 255, 255, 255), CType(stColorIcono, Color), True)
            ctrArchivoPDF.ButtonCustom.Image = Funciones.Imágenes.ChangeColor(ctrArchivoPDF.ButtonCustom.Image, System.Drawing.Color.FromArgb(0, 0, 0, 0), System.Drawing.Color.FromArgb(255, 255, 255, 255), CType(stColorIcono, Color), True)
            Me.BMP_Tarea = Funciones.Imágenes.ChangeColor(Me.BMP_Tarea, System.Drawing.Color.FromArgb(0, 0, 0, 0), System.Drawing.Color.FromArgb(255, 255, 255, 255), CType(stColorIcono, Color), True)
            Me.BMP_Aceptar = Funciones.Imágenes.ChangeColor(Me.BMP_Aceptar, System.Drawing.Color.FromArgb(0, 0, 0, 0), System.Drawing.Color.FromArgb(255, 255, 255, 255), CType(stColorIcono, Color), True)
            Me.BMP_Cancelar = Funciones.Imágenes.ChangeColor(Me.BMP_Cancelar, System.Drawing.Color.FromArgb(0, 0, 0, 0), System.Drawing.Color.FromArgb(255, 255, 255, 255), CType(stColorIcono, Color), True)
        End If

        ' Resizing to 12x12 comes after the recolouring, so ChangeColor always works on the
        ' full-size button images.
        ctrArchivoXML.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(ctrArchivoXML.ButtonCustom.Image, 12, 12)
        ctrArchivoPDF.ButtonCustom.Image = Core.Funciones.Imágenes.Resize(ctrArchivoPDF.ButtonCustom.Image, 12, 12)

        ' Stretches the document list so its bottom edge sits 15 pixels above the total control.
        ' For example, total at Top 400 and list at Top 100 gives a height of 285.
        ctrListadoDocumentos.Height = ctrTotal.Top - ctrListadoDocumentos.Top - 15
    End Sub

#Region "Eventos del Formulario"

    Private Sub EventoFormularioLoad(sender As Object, e As EventArgs) Handles Me.Load

        Me.Cursor = Cursors.WaitCursor

        ' These containers are the ones that BloquearControles and DesbloquearControles toggle
        ' while the worker runs.
        Me.ControlesABloquear.Add(Me.ctrPanelWorkArea)
        Me.ControlesABloquear.Add(Me.ctrButtonsBar)

        ctrTotal.Value = 0

        ' Both actions start disabled. Agregar waits for a valid XML/PDF pair and Aceptar waits
        ' for at least one accepted document.
        ctrAgregar.Enabled = False
        ctrAceptar.Enabled = False

        ' Showing and refreshing here paints the form while the wait cursor is still set. The
        ' cursor is reset once Shown fires.
        Me.Show()
        Me.Refresh()
    End Sub

    Private Sub EventoFormularioActivated(sender As Object, e As EventArgs) Handles Me.Shown
        Me.Cursor = Cursors.Default
        Me.ctrXMLDragDropControl.Focus()
    End Sub

    Private Sub EventoFormularioKeyPress(sender As Object, e As KeyPressEventArgs) Handles MyBase.KeyPress
        ' Enter acts as navigation between the two path fields. On the XML field it moves to the
        ' next tab stop, and on the PDF field it returns to the XML field. Handled stops the key
        ' from reaching other handlers.
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            Select Case True
                Case Me.ActiveControl Is ctrArchivoXML
                    Me.ProcessTabKey(True)
                Case Me.ActiveControl Is ctrArchivoPDF
                    Me.ctrArchivoXML.Focus()
            End Select
        End If

    End Sub

    Private Sub EventoFormularioKeyDown(sender As Object, e As KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            ' F6 triggers the browse button of whichever path field has focus. That button opens
            ' the file through EventoBotónArchivo.
            Case Keys.F6
                e.Handled = True
                e.SuppressKeyPress = True
                If Me.ActiveControl Is ctrArchivoXML Then
                    Me.ctrArchivoXML.PerformButtonCustomClick()
                End If
                If Me.ActiveControl Is ctrArchivoPDF Then
                    Me.ctrArchivoPDF.PerformButtonCustomClick()
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Raised by either drop control after it loads a file. The first Select updates the matching
    ''' path field. An empty name or zero size clears that field, disables its button and Agregar,
    ''' and exits before any companion lookup.
    ''' </summary>
    Private Sub EventoÁreaTrabajo(sender As Object) Handles ctrXMLDragDropControl.ArchivoCargado, ctrPDFDragDropControl.ArchivoCargado

        Select Case True
            Case sender Is ctrXMLDragDropControl
                If ctrXMLDragDropControl.InformaciónArchivo.Archivo = My.Resources.Constantes.Vacío OrElse ctrXMLDragDropControl.InformaciónArchivo.Tamaño = 0 Then
                    ctrArchivoXML.Text = My.Resources.Constantes.Vacío
                    ctrArchivoXML.ButtonCustom.Enabled = False
                    ctrAgregar.Enabled = False
                    Exit Sub
                Else
                    ctrArchivoXML.Text = ctrXMLDragDropControl.InformaciónArchivo.Archivo
                    ctrArchivoXML.ButtonCustom.Enabled = True
                End If
            Case sender Is ctrPDFDragDropControl
                If ctrPDFDragDropControl.InformaciónArchivo.Archivo = My.Resources.Constantes.Vacío OrElse ctrPDFDragDropControl.InformaciónArchivo.Tamaño = 0 Then
                    ctrArchivoPDF.Text = My.Resources.Constantes.Vacío
                    ctrArchivoPDF.ButtonCustom.Enabled = False
                    ctrAgregar.Enabled = False
                    Exit Sub
                Else
                    ctrArchivoPDF.Text = ctrPDFDragDropControl.InformaciónArchivo.Archivo
                    ctrArchivoPDF.ButtonCustom.Enabled = True
                End If
        End Select

        Select Case True
            ' When only one side is loaded, it looks for the other file next to it. The last three
            ' characters of the loaded path are dropped and a resource suffix is appended. So
            ' "C:\d\f.abc" becomes "C:\d\f." plus the suffix. The companion is loaded only if that
            ' file exists.
            Case sender Is ctrXMLDragDropControl AndAlso ctrPDFDragDropControl.InformaciónArchivo.Archivo = My.Resources.Constantes.Vacío
                Dim stNombreArchivoXML As String = sender.InformaciónArchivo.Archivo
                Dim stNombreArchivoPDF As String = stNombreArchivoXML.Substring(0, stNombreArchivoXML.Length - 3) & My.Resources.Cadenas.jop
                If System.IO.File.Exists(stNombreArchivoPDF) Then
                    ctrPDFDragDropControl.CargarArchivo(stNombreArchivoPDF)
                End If
            Case sender Is ctrPDFDragDropControl AndAlso ctrXMLDragDropControl.InformaciónArchivo.Archivo = My.Resources.Constantes.Vacío
                Dim stNombreArchivoPDF As String = sender.InformaciónArchivo.Archivo
                Dim stNombreArchivoXML As String = stNombreArchivoPDF.Substring(0, stNombreArchivoPDF.Length - 3) & My.Resources.Cadenas.jor
                If System.IO.File.Exists(stNombreArchivoXML) Then
                    ctrXMLDragDropControl.CargarArchivo(stNombreArchivoXML)
                End If
        End Select

        ' A side counts as loaded when it has a name and a size above zero. Agregar is enabled only
        ' when both sides count.
        Dim XML As Boolean = ctrXMLDragDropControl.InformaciónArchivo.Archivo <> My.Resources.Constantes.Vacío AndAlso ctrXMLDragDropControl.InformaciónArchivo.Tamaño > 0
        Dim PDF As Boolean = ctrPDFDragDropControl.InformaciónArchivo.Archivo <> My.Resources.Constantes.Vacío AndAlso ctrPDFDragDropControl.InformaciónArchivo.Tamaño > 0

        ' The state is recomputed from both controls rather than from the sender, so an
        ' auto-loaded companion is also taken into account.
        ctrAgregar.Enabled = XML AndAlso PDF

    End Sub

    Private Sub EventoBotónArchivo(sender As Object, e As EventArgs) Handles ctrArchivoXML.ButtonCustomClick, ctrArchivoPDF.ButtonCustomClick
        ' Opens the path in the field through the shell, with Process.Start on the field's text,
        ' while a notification is shown. The notification is reset afterwards whether or not the
        ' start failed. A disabled button does nothing.
        If sender.ButtonCustom.Enabled Then
            Me.ChangeNotificación(My.Resources.Mensajes.jox)
            Try
                Process.Start(sender.Text)
            Catch ex As Exception
                Call Módulos.Mensajes.ShowErrorMessage(ex, Me, Módulos.Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, My.Resources.Constantes.het, True, Nothing, 0)
            End Try
            Me.ChangeNotificación(My.Resources.Constantes.hts)
        End If
    End Sub

#End Region

#Region "Extra"

    ''' <summary>
    ''' Adds one step line to the progress list and returns its node, so the caller can later swap
    ''' the icon to success or failure. When called from the worker thread, it re-invokes itself on
    ''' the UI thread through Invoke and returns that result.
    ''' </summary>
    Public Function CrearTarea(Texto As String, Imagen As System.Drawing.Bitmap) As DevComponents.AdvTree.Node
        If Me.InvokeRequired Then
            Return DirectCast(Me.Invoke(New Func(Of String, System.Drawing.Bitmap, DevComponents.AdvTree.Node)(AddressOf CrearTarea), Texto, Imagen), DevComponents.AdvTree.Node)
        End If
        Dim oitem As New DevComponents.AdvTree.Node
        oitem.Text = My.Resources.Constantes.ile & Texto
        oitem.Image = Imagen
        Me.ctrListado.BeginUpdate()
        Me.ctrListado.Nodes.Add(oitem)
        Me.ctrListado.EndUpdate()
        ' EnsureVisible and DoEvents let the new line scroll into view and paint right away.
        ' Esperar(300) then paces the steps so each one stays visible.
        oitem.EnsureVisible()
        System.Windows.Forms.Application.DoEvents()
        Funciones.Varias.Esperar(300)
        Return oitem
    End Function

    ''' <summary>
    ''' Sums the second cell of every list node, where the completion handler stores the
    ''' FormatNumber text of the document total. Two nodes showing 100.00 and 50.50 give 150.5. Cell
    ''' text that cannot be converted to Double throws here.
    ''' </summary>
    Public Sub ActualizaTotales()
        Dim dcTotal As Double = 0
        For Each oNode As DevComponents.AdvTree.Node In ctrListadoDocumentos.Nodes
            dcTotal += CType(oNode.Cells.Item(1).Text, Double)
        Next
        ctrTotal.Value = dcTotal
    End Sub

    ''' <summary>
    ''' Shows or hides the step list. Showing places it 5 pixels above the XML drop control and
    ''' sizes it by subtracting twice its Top from the shadow panel height. For example, panel 300
    ''' and Top 20 give 260. Hiding also resets the notification and progress, unlocks the form and
    ''' clears all step lines.
    ''' </summary>
    Private Sub EventoMostrarOcultarListado(Optional Mostrar As Boolean = False)
        If Mostrar Then
            ctrListado.Top = ctrXMLDragDropControl.Top - 5
            ctrListado.Height = ctrShadowPanel.Height - ctrListado.Top * 2
            ctrListado.Visible = True
        Else
            Me.ChangeNotificación(My.Resources.Constantes.hts)
            Me.ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)
            ctrListado.Visible = False
            ctrListado.Nodes.Clear()
        End If
    End Sub

#End Region

#Region "Agregar"

    Private Sub EventoÁreaTrabajo(sender As Object, e As EventArgs) Handles ctrAgregar.Click, ctrAceptar.Click, ctrCancelar.Click
        ' A disabled button does nothing, which also covers programmatic clicks.
        If sender.Enabled Then
            Select Case True
                Case sender Is ctrAgregar

                    ' Locks the work area and button bar and starts the progress indicator before
                    ' validation begins. The controls stay locked until the completion handler
                    ' unlocks them.
                    Me.BloquearControles(True)
                    Me.ChangeProgresoControl(True, True)
                    Me.Refresh()
                    Me.ChangeNotificación(My.Resources.Mensajes.joz)
                    Me.Refresh()

                    EventoMostrarOcultarListado(True)

                    Dim Parámetros As New Clases.BackgroundWorker.Argumentos With {
                    .Operación = Clases.BackgroundWorker.OperacionesEnum.ValidandoDocumento
                    }

                    ' The worker is only started when idle. The argument object carries the
                    ' operation and comes back as e.Result with the outcome.
                    If Not Me.ctrBackgroundWorker.IsBusy Then
                        Me.ctrBackgroundWorker.RunWorkerAsync(Parámetros)
                    End If

                Case sender Is ctrAceptar

                    ' Builds a fresh list from the node Tags, so documents added in earlier
                    ' sessions of the dialog are not kept. The Yes result is what the caller
                    ' checks for acceptance.
                    Documentos = New List(Of DocumentosStruct)
                    For Each oNode As DevComponents.AdvTree.Node In ctrListadoDocumentos.Nodes
                        Documentos.Add(CType(oNode.Tag, DocumentosStruct))
                    Next

                    Me.DialogResult = DialogResult.Yes

                Case sender Is ctrCancelar
                    Me.DialogResult = DialogResult.Cancel
            End Select
        End If
    End Sub

#End Region


#Region "Background Worker"

    ''' <summary>
    ''' Runs the validation chain. Each step adds a line with CrearTarea, then sets its icon to
    ''' success or failure. A failure records the exception, sets HasExcepción, clears
    ''' OperaciónCorrecta and stores the arguments in e.Result. The following Exit Select skips
    ''' every later step. If all steps pass, Resultado gets a new DocumentosStruct and
    ''' OperaciónCorrecta is set after the Select.
    ''' </summary>
    Private Sub EventoBackgroundWorkerProcesos(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim Parámetros As Clases.BackgroundWorker.Argumentos = DirectCast(e.Argument, Clases.BackgroundWorker.Argumentos)
        Try
            Select Case Parámetros.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.ValidandoDocumento
                    Dim stStatus As DevComponents.AdvTree.Node

                    Dim stArchivoXML As String = My.Resources.Constantes.Vacío
                    Dim stArchivoPDF As String = My.Resources.Constantes.Vacío

                    stStatus = CrearTarea(My.Resources.Mensajes.jpa, BMP_Tarea)
                    stArchivoXML = Me.ctrXMLDragDropControl.InformaciónArchivo.Archivo
                    ' The first two steps only confirm that the XML and PDF paths still exist on
                    ' disk. The message for a missing file includes the path that was checked.
                    If System.IO.File.Exists(stArchivoXML) Then
                        stStatus.Image = BMP_Aceptar
                    Else
                        stStatus.Image = BMP_Cancelar
                        Parámetros.Excepción = New Exception(My.Resources.Mensajes.jpb & stArchivoXML)
                        Parámetros.HasExcepción = True
                        Parámetros.OperaciónCorrecta = False
                        e.Result = Parámetros
                    End If
                    If Parámetros.HasExcepción Then Exit Select

                    stStatus = CrearTarea(My.Resources.Mensajes.jpc, BMP_Tarea)
                    stArchivoPDF = Me.ctrPDFDragDropControl.InformaciónArchivo.Archivo
                    If System.IO.File.Exists(stArchivoPDF) Then
                        stStatus.Image = BMP_Aceptar
                    Else
                        stStatus.Image = BMP_Cancelar
                        Parámetros.Excepción = New Exception(My.Resources.Mensajes.jpb & stArchivoPDF)
                        Parámetros.HasExcepción = True
                        Parámetros.OperaciónCorrecta = False
                        e.Result = Parámetros
                    End If
                    If Parámetros.HasExcepción Then Exit Select

                    stStatus = CrearTarea(My.Resources.Mensajes.jpd, BMP_Tarea)
                    ' The XML is parsed once here, and every later lookup reads from this same
                    ' parsed instance.
                    Dim XML As New Core.Funciones.XML
                    Try
                        XML.Leer(stArchivoXML)
                        stStatus.Image = BMP_Aceptar
                    Catch ex As Exception
                        stStatus.Image = BMP_Cancelar
                        Parámetros.Excepción = ex
                        Parámetros.HasExcepción = True
                        Parámetros.OperaciónCorrecta = False
                        e.Result = Parámetros
                    End Try
                    If Parámetros.HasExcepción Then Exit Select

                    Dim stFechaEmsión As String = My.Resources.Constantes.Vacío
                    Dim stNombrePDF As String = My.Resources.Constantes.Vacío
                    Dim stRFC As String = My.Resources.Constantes.Vacío
                    Dim stTotal As String = My.Resources.Constantes.Vacío
                    Dim stMetodoPago As String = My.Resources.Constantes.Vacío
                    Dim stTimbreFiscalDigital As String = My.Resources.Constantes.Vacío
                    stStatus = CrearTarea(My.Resources.Mensajes.jpe, BMP_Tarea)
                    Try

                        ' Each value comes from the first attribute with a given name on the first
                        ' node with a given name. The date and the name come from the same node,
                        ' and the total and payment method from another. Any exception from these
                        ' lookups fails this step as a whole.
                        stFechaEmsión = CStr(XML.FindFirstAtributo(My.Resources.Constantes.jpf, XML.FindFirstNodo(My.Resources.Constantes.jpg, Nothing, True)).Valor)
                        stNombrePDF = CStr(XML.FindFirstAtributo(My.Resources.Constantes.htw, XML.FindFirstNodo(My.Resources.Constantes.jpg, Nothing, True)).Valor)
                        stRFC = CStr(XML.FindFirstAtributo(My.Resources.Constantes.jpf, XML.FindFirstNodo(My.Resources.Constantes.jph, Nothing, True)).Valor)
                        stTotal = CStr(XML.FindFirstAtributo(My.Resources.Constantes.isc, XML.FindFirstNodo(My.Resources.Constantes.jpi, Nothing, True)).Valor)
                        stMetodoPago = CStr(XML.FindFirstAtributo(My.Resources.Constantes.jpj, XML.FindFirstNodo(My.Resources.Constantes.jpi, Nothing, True)).Valor)

                        Dim stVersión As String = CStr(XML.FindFirstAtributo(My.Resources.Constantes.jpk, XML.FindFirstNodo(My.Resources.Constantes.jpl, Nothing, True)).Valor)
                        stTimbreFiscalDigital = CStr(XML.FindFirstAtributo(My.Resources.Constantes.jpm, XML.FindFirstNodo(My.Resources.Constantes.jpl, Nothing, True)).Valor)
                        stStatus.Image = BMP_Aceptar
                    Catch ex As Exception
                        stStatus.Image = BMP_Cancelar
                        Parámetros.Excepción = ex
                        Parámetros.HasExcepción = True
                        Parámetros.OperaciónCorrecta = False
                        e.Result = Parámetros
                    End Try
                    If Parámetros.HasExcepción Then Exit Select
                    stStatus = CrearTarea(My.Resources.Mensajes.jpn, BMP_Tarea)
                    ' An exact, case-sensitive string comparison against the RFC of the current
                    ' working company.
                    If stRFC = Módulos.VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.RFC Then
                        stStatus.Image = BMP_Aceptar
                    Else
                        stStatus.Image = BMP_Cancelar
                        Parámetros.Excepción = New Exception(My.Resources.Mensajes.jpo)
                        Parámetros.HasExcepción = True
                        Parámetros.OperaciónCorrecta = False
                        e.Result = Parámetros
                    End If
                    If Parámetros.HasExcepción Then Exit Select

                    stStatus = CrearTarea(My.Resources.Mensajes.jpr, BMP_Tarea)
                    ' CDec on a total that is not numeric throws outside the inner Try blocks. The
                    ' outer Catch then turns it into a failed result.
                    If CDec(stTotal).ToString(My.Resources.Constantes.hds) > 0 Then
                        stStatus.Image = BMP_Aceptar
                    Else
                        stStatus.Image = BMP_Cancelar
                        Parámetros.Excepción = New Exception(My.Resources.Mensajes.jqp)
                        Parámetros.HasExcepción = True
                        Parámetros.OperaciónCorrecta = False
                        e.Result = Parámetros
                    End If
                    If Parámetros.HasExcepción Then Exit Select

                    stStatus = CrearTarea(My.Resources.Mensajes.jpt, BMP_Tarea)
                    ' The payment method is upper-cased before being compared with two accepted
                    ' resource values, so the XML's casing does not matter.
                    If stMetodoPago.ToUpper = My.Resources.Mensajes.jpu OrElse stMetodoPago.ToUpper = My.Resources.Mensajes.jpv Then
                        stStatus.Image = BMP_Aceptar
                    Else
                        stStatus.Image = BMP_Cancelar
                        Parámetros.Excepción = New Exception(My.Resources.Mensajes.jpw)
                        Parámetros.HasExcepción = True
                        Parámetros.OperaciónCorrecta = False
                        e.Result = Parámetros
                    End If
                    If Parámetros.HasExcepción Then Exit Select

                    ' The candidate is compared against the accepted list. Matching the PDF path,
                    ' the XML path or the UUID of an existing entry marks it as a duplicate.
                    stStatus = CrearTarea(My.Resources.Mensajes.jpz, BMP_Tarea)
                    Try
                        Dim Existe As Boolean = False
                        ' This check runs against the documents already in the list. A single
                        ' match on PDF path, XML path or UUID is enough to reject the candidate
                        ' and end the loop.
                        For Each oNode As DevComponents.AdvTree.Node In ctrListadoDocumentos.Nodes
                            Dim odocumento As DocumentosStruct = DirectCast(oNode.Tag, DocumentosStruct)
                            If odocumento.PDF = stArchivoPDF OrElse
                                odocumento.XML = stArchivoXML OrElse
                                odocumento.UUID = stTimbreFiscalDigital Then
                                Existe = True
                                Exit For
                            End If
                            odocumento = Nothing
                        Next

                        If Not Existe Then
                            stStatus.Image = BMP_Aceptar
                        Else
                            stStatus.Image = BMP_Cancelar
                            Parámetros.Excepción = New Exception(My.Resources.Mensajes.jqq)
                            Parámetros.HasExcepción = True
                            Parámetros.OperaciónCorrecta = False
                            e.Result = Parámetros
                        End If

                    Catch ex As Exception
                        stStatus.Image = BMP_Cancelar
                        Parámetros.Excepción = ex
                        Parámetros.HasExcepción = True
                        Parámetros.OperaciónCorrecta = False
                        e.Result = Parámetros
                    End Try
                    If Parámetros.HasExcepción Then Exit Select

                    stStatus = CrearTarea(My.Resources.Mensajes.jpx, BMP_Tarea)
                    Try
                        ' Queries the status of the document with its date, RFC, total and UUID.
                        ' Both conditions must hold to pass: Localizado must be Visible and
                        ' Estatus must be Vigente. Any exception from the query also fails the
                        ' step.
                        Dim Status As FElectrónica.Sat.CFDI.CFDIStatusStruct = FElectrónica.Sat.CFDI.GetStatus(stFechaEmsión, stRFC, CDbl(stTotal), stTimbreFiscalDigital)
                        If Status.Localizado = FElectrónica.Sat.CFDI.LocalizadoEnum.Visible AndAlso Status.Estatus = FElectrónica.Sat.CFDI.EstatusEnum.Vigente Then
                            stStatus.Image = BMP_Aceptar
                        Else
                            stStatus.Image = BMP_Cancelar
                            Parámetros.Excepción = New Exception(My.Resources.Mensajes.jpy)
                            Parámetros.HasExcepción = True
                            Parámetros.OperaciónCorrecta = False
                            e.Result = Parámetros
                        End If
                    Catch ex As Exception
                        stStatus.Image = BMP_Cancelar
                        Parámetros.Excepción = ex
                        Parámetros.HasExcepción = True
                        Parámetros.OperaciónCorrecta = False
                        e.Result = Parámetros
                    End Try
                    If Parámetros.HasExcepción Then Exit Select

                    ' The display name is the upper-cased value read into stNombrePDF when that
                    ' value is non-empty, and the date value otherwise. The total is parsed again,
                    ' as Double this time, to match the struct.
                    Parámetros.Resultado = New DocumentosStruct With {
                        .PDF = stArchivoPDF,
                        .XML = stArchivoXML,
                        .Nombre = CStr(IIf(stNombrePDF <> My.Resources.Constantes.Vacío, stNombrePDF.ToUpper, stFechaEmsión)),
                        .UUID = stTimbreFiscalDigital,
                        .Total = CDbl(stTotal)
                    }
            End Select

            If Not Parámetros.HasExcepción Then
                Parámetros.OperaciónCorrecta = True
                e.Result = Parámetros
            End If

        Catch ex As Exception
            Parámetros.Excepción = ex
            Parámetros.HasExcepción = True
            Parámetros.OperaciónCorrecta = False
            e.Result = Parámetros
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread once the worker finishes. On success it adds the validated document to
    ''' the list. On failure it unlocks the form and shows the stored exception. Both paths end by
    ''' hiding and clearing the step list.
    ''' </summary>
    Private Sub EventoBackgroundWorkerProcesosCompletados(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim Parámetros As Clases.BackgroundWorker.Argumentos = DirectCast(e.Result, Clases.BackgroundWorker.Argumentos)
        If Parámetros.OperaciónCorrecta Then
            Me.Modificado = False
            Me.ChangeProgresoControl(False, True)
            Me.DesbloquearControles(True)

            Select Case Parámetros.Operación
                Case Clases.BackgroundWorker.OperacionesEnum.ValidandoDocumento
                    Dim oDocumento As DocumentosStruct = DirectCast(Parámetros.Resultado, DocumentosStruct)

                    ' The node shows the name in its first cell and the formatted total in its
                    ' second cell, which ActualizaTotales later reads. The full struct goes into
                    ' Tag for the duplicate check and for Aceptar.
                    Dim oTarea As New DevComponents.AdvTree.Node(oDocumento.Nombre)
                    oTarea.Cells.Add(New DevComponents.AdvTree.Cell(FormatNumber(oDocumento.Total), Módulos.VariablesGlobales.EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha))
                    oTarea.Tag = Parámetros.Resultado
                    ctrListadoDocumentos.Nodes.Add(oTarea)
                    If ctrListadoDocumentos.Nodes.Count > 0 Then
                        ctrListadoDocumentos.SelectedNode = oTarea
                    End If
                    oDocumento = Nothing

                    ActualizaTotales()

                    Me.ChangeNotificación(My.Resources.Constantes.hts)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)

                    ' Loading the empty constant into both drop controls resets them, so the next
                    ' pair starts from a blank state.
                    Me.ctrXMLDragDropControl.CargarArchivo(My.Resources.Constantes.Vacío)
                    Me.ctrPDFDragDropControl.CargarArchivo(My.Resources.Constantes.Vacío)

                    ' Aceptar becomes available as soon as the list has at least one document.
                    ctrAceptar.Enabled = ctrListadoDocumentos.Nodes.Count > 0

                    EventoMostrarOcultarListado()
                    Exit Select
            End Select
        Else
            If Parámetros.HasExcepción Then
                ' MySQL errors are reported with the generic unexpected-error text. All other
                ' exceptions, including the validation failures raised above, are shown with a
                ' different resource message.
                If TypeOf Parámetros.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                    Me.ChangeNotificación(My.Resources.Constantes.hts)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)
                    Me.Cursor = Cursors.Default
                    Call Módulos.Mensajes.ShowErrorMessage(CType(Parámetros.Excepción, MySql.Data.MySqlClient.MySqlException), Me, Módulos.Constantes.MensajeErrorInesperado, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, My.Resources.Constantes.het, True, Nothing, 0)
                Else
                    Me.ChangeNotificación(My.Resources.Constantes.hts)
                    Me.ChangeProgresoControl(False, True)
                    Me.DesbloquearControles(True)

                    Me.Cursor = Cursors.Default
                    Call Módulos.Mensajes.ShowErrorMessage(Parámetros.Excepción, Me, My.Resources.Mensajes.jjj, True, MessageBoxButtons.OK, MessageBoxDefaultButton.Button1, False, My.Resources.Constantes.het, True, Nothing, 0)
                End If
                EventoMostrarOcultarListado()
            End If
        End If
    End Sub

#End Region

End Class
End Namespace
