' Lets the user pick a CFDI XML file and its PDF, checks them on a background worker, and, when
' every check passes, sets the UUID on a purchase document and copies both files into a folder for
' its branch. The two drag-drop controls fill the file-name text fields and enable Aceptar only
' when both files are present, loading the companion file with the same base name where it exists.
' Aceptar locks the form, shows a task list and starts the worker. DoWork runs an ordered chain of
' steps, each adding a row through CrearTarea and stopping at the first failure with the error
' kept in the Argumentos object it returns. RunWorkerCompleted reads that object and either closes
' the dialog with Yes or shows the error and resets the list.
Imports System.IO
Imports DevComponents.AdvTree
Imports ZenriTor.JALRINIX.Clases
Imports ZenriTor.JALRINIX.Módulos
Imports Compras = ZenriTor.JALRINIX.Database.Módulos.Compras
Imports FElectrónica = ZenriTor.Core.FElectrónica
Imports Funciones = ZenriTor.Core.Funciones
Imports XML = ZenriTor.Core.Funciones.XML
Imports Excepcion = ZenriTor.JALRINIX.Módulos.Mensajes

Namespace Formularios.Especiales
''' <summary>
''' Dialog form built on the catalog template; the caller fills Documento and TipoSolicitud before
''' showing it and reads DialogResult afterwards, Yes meaning the document passed validation and got
''' its UUID.
''' </summary>
Public Class SolicitarDocumentosSAT
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Variables"

    ''' <summary>
    ''' Icon for a step still running; the constructor may replace it with a recolored copy, so
    ''' DoWork reads the field rather than the resource.
    ''' </summary>
    Private tareaWait As Bitmap = My.Resources.BarWait

    ''' <summary>
    ''' Icon for a step that passed; recolored in the constructor together with tareaWait and
    ''' tareaNoOk.
    ''' </summary>
    Private tareaOk As Bitmap = My.Resources.ok

    ''' <summary>
    ''' Icon for the step that failed; DoWork stops right after setting it, so at most one row per
    ''' run shows it.
    ''' </summary>
    Private tareaNoOk As Bitmap = My.Resources.nook

#End Region

    ''' <summary>
    ''' Kind of validation DoWork runs; only FacturaDeCompras exists, and it triggers the purchase
    ''' checks when Documento is a Compras.Documentos.Registro.
    ''' </summary>
    Public Enum TipoSolicitudEnum
        FacturaDeCompras
    End Enum

#Region "Variables Públicas"
    ''' <summary>
    ''' Document under validation, set by the caller. If it is Nothing or not a
    ''' Compras.Documentos.Registro, DoWork runs only the file and XML-parse steps and then reports
    ''' success without touching any document.
    ''' </summary>
    Public Documento As Object

    ''' <summary>
    ''' Defaults to FacturaDeCompras, so the purchase checks run unless a caller changes it.
    ''' </summary>
    Public TipoSolicitud As TipoSolicitudEnum = TipoSolicitudEnum.FacturaDeCompras
#End Region

#Region "Eventos que conforman el formulario"

    ''' <summary>
    ''' Builds the form, then adapts button and task icons to the current style color and shrinks
    ''' the two button images.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Inicializar las propiedades comunes de los controles del formulario
        InicializaControles()

        '*******************************************************************
        'Modificación de INICIO -> PARA EL ESTILO de los colores de Windows
        '*******************************************************************
        Dim ColorBase As Object = GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrArchivoXML), "Color")
        ' Recoloring happens only when the style provider gives a color for ctrArchivoXML; without
        ' one the resources keep their own colors.
        If ColorBase IsNot Nothing Then
            ctrArchivoXML.ButtonCustom.Image = Funciones.Imágenes.ChangeColor(ctrArchivoXML.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBase, Color), True)
            ctrArchivoPDF.ButtonCustom.Image = Funciones.Imágenes.ChangeColor(ctrArchivoPDF.ButtonCustom.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBase, Color), True)
            ' The status icons are recolored here, before any task row exists, so every row DoWork
            ' creates uses the styled versions.
            tareaWait = CType(Funciones.Imágenes.ChangeColor(tareaWait, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBase, Color), True), Bitmap)
            tareaOk = CType(Funciones.Imágenes.ChangeColor(tareaOk, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBase, Color), True), Bitmap)
            tareaNoOk = CType(Funciones.Imágenes.ChangeColor(tareaNoOk, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(ColorBase, Color), True), Bitmap)
        End If
        ' Resizing runs with or without a style color, so both open-file buttons are always 12 by
        ' 12.
        ctrArchivoXML.ButtonCustom.Image = Funciones.Imágenes.Resize(ctrArchivoXML.ButtonCustom.Image, 12, 12)
        ctrArchivoPDF.ButtonCustom.Image = Funciones.Imágenes.Resize(ctrArchivoPDF.ButtonCustom.Image, 12, 12)
        '*******************************************************************
        'Modificación de TERMINO -> PARA EL ESTILO de los colores de Windows
        '*******************************************************************
    End Sub

    ''' <summary>
    ''' Prepares the form while the wait cursor is on: registers the work area and button bar for
    ''' locking and keeps Aceptar disabled until both files are loaded.
    ''' </summary>
    Private Sub SolicitarDocumentosSAT_Load(sender As Object, e As EventArgs) Handles Me.Load
        Cursor = Cursors.WaitCursor
        '*******************************************************
        'Agregando los controles a bloquear con el GUI Disabler
        ControlesABloquear.Add(ctrPanelWorkArea)
        ' These are the areas that the BloquearControles and DesbloquearControles calls during
        ' validation act on.
        ControlesABloquear.Add(ctrButtonsBar)
        '*******************************************************
        ctrAceptar.Enabled = False
        ' Showing and repainting inside Load draws the form before the Shown handler runs, so the
        ' wait cursor stays up until it appears.
        Show()
        Refresh()
    End Sub

    ''' <summary>
    ''' Restores the cursor from Load and puts focus on the XML drop area, so the user starts by
    ''' loading the XML.
    ''' </summary>
    Private Sub SolicitarDocumentosSAT_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Cursor = Cursors.Default
        ctrXMLDragDropControl.Focus()
    End Sub

    ''' <summary>
    ''' Enter moves focus in a loop between the two file fields: from the XML field to the next
    ''' control in tab order, and from the PDF field back to the XML field.
    ''' </summary>
    Private Sub Me_KeyPress(sender As Object, e As KeyPressEventArgs) Handles Me.KeyPress
        If e.KeyChar = Convert.ToChar(13) Then
            ' Marked handled so the Enter key does nothing else on this form.
            e.Handled = True
            Select Case True
                Case ActiveControl Is ctrArchivoXML
                    ProcessTabKey(True)
                Case ActiveControl Is ctrArchivoPDF
                    ctrArchivoXML.Focus()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' F6 opens the file named in whichever file field has focus, through the same handler as its
    ''' button.
    ''' </summary>
    Private Sub Me_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.F6
                ' Suppressing the key stops F6 from reaching the focused control once it has been
                ' used as a shortcut here.
                e.Handled = True
                e.SuppressKeyPress = True
                If ActiveControl Is ctrArchivoXML Then
                    ' PerformButtonCustomClick goes through ctrArchivo_ButtonCustomClick, so a
                    ' disabled button also makes F6 do nothing.
                    ctrArchivoXML.PerformButtonCustomClick()
                End If
                If ActiveControl Is ctrArchivoPDF Then
                    ctrArchivoPDF.PerformButtonCustomClick()
                End If
        End Select
    End Sub

#End Region

#Region "Eventos que conforman el formulario"
    ''' <summary>
    ''' Runs whenever either drop control loads a file; objeto is the control that raised the event
    ''' and decides which text field and button to update.
    ''' </summary>
    Private Sub CargaArchivosFD_ArchivoCargado(ByVal objeto As Object) Handles ctrPDFDragDropControl.ArchivoCargado, ctrXMLDragDropControl.ArchivoCargado
        Select Case True
            Case objeto Is ctrXMLDragDropControl
                ' A file named Constantes.Ninguno or of size zero counts as missing: the field
                ' shows Ninguno and its open button is disabled.
                If ctrXMLDragDropControl.InformaciónArchivo.Archivo = Constantes.Ninguno OrElse ctrXMLDragDropControl.InformaciónArchivo.Tamaño = 0 Then
                    ctrArchivoXML.Text = Constantes.Ninguno
                    ctrArchivoXML.ButtonCustom.Enabled = False
                Else
                    ctrArchivoXML.Text = ctrXMLDragDropControl.InformaciónArchivo.Archivo
                    ctrArchivoXML.ButtonCustom.Enabled = True
                End If
            Case objeto Is ctrPDFDragDropControl
                If ctrPDFDragDropControl.InformaciónArchivo.Archivo = Constantes.Ninguno OrElse ctrPDFDragDropControl.InformaciónArchivo.Tamaño = 0 Then
                    ctrArchivoPDF.Text = Constantes.Ninguno
                    ctrArchivoPDF.ButtonCustom.Enabled = False
                Else
                    ctrArchivoPDF.Text = ctrPDFDragDropControl.InformaciónArchivo.Archivo
                    ctrArchivoPDF.ButtonCustom.Enabled = True
                End If
        End Select

        'cargando el archivo PDF cuando Carguen el archivo XML
        If objeto Is ctrXMLDragDropControl AndAlso ctrPDFDragDropControl.InformaciónArchivo.Archivo = Constantes.Ninguno Then
            ' objeto is late-bound here; the branch has already checked that it is one of the drop
            ' controls, which expose InformaciónArchivo.
            Dim nombrePDF As String = objeto.InformaciónArchivo.Archivo
            Dim newNombrePDF As String = nombrePDF.Substring(0, nombrePDF.Length - 3) & "pdf"
            If File.Exists(newNombrePDF) Then
                ctrPDFDragDropControl.CargarArchivo(newNombrePDF)
            End If
        ElseIf objeto Is ctrPDFDragDropControl AndAlso ctrXMLDragDropControl.InformaciónArchivo.Archivo = Constantes.Ninguno Then
            'cargando el archivo XML cuando Carguen el archivo PDF
            Dim nombreXML As String = objeto.InformaciónArchivo.Archivo
            Dim newNombreXML As String = nombreXML.Substring(0, nombreXML.Length - 3) & "xml"
            If File.Exists(newNombreXML) Then
                ctrXMLDragDropControl.CargarArchivo(newNombreXML)
            End If
        End If

        ' Both flags are computed after any companion load, so loading only the XML can still
        ' enable Aceptar when its PDF sits next to it.
        Dim phXML As Boolean = ctrXMLDragDropControl.InformaciónArchivo.Archivo <> Constantes.Ninguno AndAlso ctrXMLDragDropControl.InformaciónArchivo.Tamaño > 0
        Dim phPDF As Boolean = ctrPDFDragDropControl.InformaciónArchivo.Archivo <> Constantes.Ninguno AndAlso ctrPDFDragDropControl.InformaciónArchivo.Tamaño > 0
        ' Aceptar is enabled only when both files are present: with phXML True and phPDF False the
        ' If returns phPDF, which is False; with phXML False it returns False directly.
        ctrAceptar.Enabled = If(phXML, phPDF, False)
    End Sub

    ''' <summary>
    ''' Opens the file shown in the clicked field with its associated program, showing a notice
    ''' while the process starts.
    ''' </summary>
    Private Sub ctrArchivo_ButtonCustomClick(sender As Object, e As EventArgs) Handles ctrArchivoXML.ButtonCustomClick, ctrArchivoPDF.ButtonCustomClick
        ' sender is late-bound, which lets one handler serve both fields; a disabled button, which
        ' also means no file, makes the call do nothing.
        If Not sender.ButtonCustom.Enabled Then Exit Sub
        ChangeNotificación("Es necesario cargar el recurso desde la base de datos, por lo que se necesita comunicación a internet y tener abierto Solarin CDC.")
        Try
            ' Any failure from Process.Start, such as a missing file or no program for its type,
            ' goes to the error dialog instead of leaving the handler.
            Process.Start(sender.Text)
        Catch ex As Exception
            Excepcion.ShowErrorMessage(ex, Me)
        End Try
        ' Called with no argument to clear the notice, whether the start worked or not.
        ChangeNotificación()
    End Sub
#End Region

#Region "Funciones y procedimientos"

    ''' <summary>
    ''' Adds one row to the task list and returns its node so the caller can switch its icon later.
    ''' Safe to call from the worker thread, since it re-enters itself on the UI thread when needed.
    ''' </summary>
    Public Function CrearTarea(Texto As String, Imagen As Bitmap) As Node
        If ctrListado.InvokeRequired Then
            ' When called from DoWork the whole body, including the pause below, runs on the UI
            ' thread through Invoke, and the worker waits for the node before going on.
            Return CType(ctrListado.Invoke(New Func(Of String, Bitmap, Node)(AddressOf CrearTarea), Texto, Imagen), Node)
        End If
        Dim ni As New Node
        ' The leading tab indents the text away from the status icon.
        ni.Text = ControlChars.Tab & Texto
        ni.Image = Imagen
        ' BeginUpdate and EndUpdate around the add give a single repaint per new row.
        ctrListado.BeginUpdate()
        ctrListado.Nodes.Add(ni)
        ctrListado.EndUpdate()
        ni.EnsureVisible()
        ' DoEvents plus the Esperar pause let the user see each row appear before the next step
        ' starts, so every step takes at least that long.
        Application.DoEvents()
        Funciones.Varias.Esperar(300)
        Return ni
    End Function

    ''' <summary>
    ''' True shows the task list sized to fill the shadow panel below its top; False resets after a
    ''' failed run, clearing the notice and progress, unlocking the form, and hiding and emptying
    ''' the list so the next try starts clean.
    ''' </summary>
    Private Sub HabilitarListado(Optional aumentarAltura As Boolean = False)
        If aumentarAltura Then
            ctrListado.Height = ctrXMLDragDropControl.Top - 5
            ' This second assignment overrides the first; the list reaches to the bottom of
            ' ctrShadowPanel with a bottom margin equal to its left offset.
            ctrListado.Height = ctrShadowPanel.Height - ctrListado.Top - ctrListado.Left
            ctrListado.Visible = True
        Else
            ChangeNotificación()
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)
            ctrListado.Visible = False
            ctrListado.Nodes.Clear()
        End If
    End Sub

    ''' <summary>
    ''' Shared handler for Aceptar and Cancelar; sender decides which action runs, and a disabled
    ''' sender does nothing.
    ''' </summary>
    Private Sub ctrAceptar_Click(sender As Object, e As EventArgs) Handles ctrAceptar.Click, ctrCancelar.Click
        If Not sender.Enabled Then Exit Sub
        Select Case True
            Case sender Is ctrAceptar
                ' Locks the form, starts the progress display and shows the task list before the
                ' worker runs, so the user cannot change the files while DoWork reads them.
                BloquearControles(True)
                ChangeProgresoControl(True, True)
                Refresh()
                ChangeNotificación("Validando documentos...")
                ' Each Refresh repaints at once, since the click handler keeps the UI thread busy
                ' until it returns.
                Refresh()
                HabilitarListado(True)
                '*********************************************************
                'Lanzar el hilo que se va a encargar de hacer la validación
                Dim arg As New BackgroundWorker.Argumentos() With {.Operación = BackgroundWorker.OperacionesEnum.ValidandoDocumento}
                ' The IsBusy check keeps a second click from starting another run while one is in
                ' progress; in that case the form stays locked until the first run ends.
                If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(arg)
                '*********************************************************
            Case sender Is ctrCancelar
                ' Setting DialogResult closes the dialog with Cancel and skips validation.
                DialogResult = DialogResult.Cancel
        End Select
    End Sub
#End Region

#Region "Background Worker"
    ''' <summary>
    ''' Runs on the worker thread. Each step adds a row with the wait icon, then sets it to ok or
    ''' no-ok; on failure it fills arg with the exception, stores it in e.Result and exits, so later
    ''' steps never run and the list ends at the failing step.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim arg As BackgroundWorker.Argumentos = CType(e.Argument, BackgroundWorker.Argumentos)
        Try
            Select Case arg.Operación
                Case BackgroundWorker.OperacionesEnum.ValidandoDocumento
                    Dim newTarea As Node

                    '***********************************************************
                    'Variables del CFDI
                    Dim archivoXML As String = Constantes.Ninguno
                    Dim archivoPDF As String = Constantes.Ninguno

                    '***********************************************************
                    'Validando las tareas a desarrollar
                    '***********************************************************

                    '*********************************************************
                    'Verificando que sea un XML el documento que se sube
                    newTarea = CrearTarea("Verificando el archivo XML", tareaWait)
                    ' The drop controls belong to the UI thread, so the file name is read through
                    ' Invoke instead of directly from the worker.
                    archivoXML = CStr(Invoke(New Func(Of String)(Function() ctrXMLDragDropControl.InformaciónArchivo.Archivo)))
                    ' Only existence is checked here; the content is parsed in a later step.
                    If File.Exists(archivoXML) Then
                        newTarea.Image = tareaOk
                    Else
                        newTarea.Image = tareaNoOk
                        arg.Excepción = New Exception("No se pudo cargar el archivo: " & archivoXML)
                        arg.HasExcepción = True
                        arg.OperaciónCorrecta = False
                        e.Result = arg
                    End If
                    ' Every failure path sets HasExcepción, so this exit leaves with e.Result
                    ' already set for RunWorkerCompleted.
                    If arg.HasExcepción Then Exit Sub
                    '*********************************************************

                    '*********************************************************
                    'Verificando que sea un PDF el documento que se sube
                    newTarea = CrearTarea("Verificando el archivo PDF", tareaWait)
                    ' Same check for the PDF; only its existence matters, as its content is never
                    ' read.
                    archivoPDF = CStr(Invoke(New Func(Of String)(Function() ctrPDFDragDropControl.InformaciónArchivo.Archivo)))
                    If File.Exists(archivoPDF) Then
                        newTarea.Image = tareaOk
                    Else
                        newTarea.Image = tareaNoOk
                        arg.Excepción = New Exception("No se pudo cargar el archivo: " & archivoPDF)
                        arg.HasExcepción = True
                        arg.OperaciónCorrecta = False
                        e.Result = arg
                    End If
                    If arg.HasExcepción Then Exit Sub
                    '*********************************************************

                    '*********************************************************
                    'Verificando que el archivo XML sea un respaldo legal
                    newTarea = CrearTarea("Verificando el contenido del archivo XML", tareaWait)
                    ' documentoXML is kept for the attribute reads below; any exception from Leer,
                    ' such as malformed XML, fails this step with that exception.
                    Dim documentoXML As New XML
                    Try
                        documentoXML.Leer(archivoXML)
                        newTarea.Image = tareaOk
                    Catch ex As Exception
                        newTarea.Image = tareaNoOk
                        arg.Excepción = ex
                        arg.HasExcepción = True
                        arg.OperaciónCorrecta = False
                        e.Result = arg
                    End Try
                    If arg.HasExcepción Then Exit Sub
                    '*********************************************************

                    '*********************************************************
                    If TipoSolicitud = TipoSolicitudEnum.FacturaDeCompras AndAlso Documento IsNot Nothing AndAlso TypeOf Documento Is Database.Módulos.Compras.Documentos.Registro Then
                        '*********************************************************
                        'Variables a usar en el resto del proceso
                        Dim claveArchivoPrV As String = Constantes.Ninguno
                        Dim claveArchivoCfD As String = Constantes.Ninguno
                        Dim montoTotal As String = Constantes.Ninguno
                        Dim tipoComprobante As String = Constantes.Ninguno
                        Dim uuid As String = Constantes.Ninguno
                        '*********************************************************

                        '*********************************************************
                        'Verificando que el archivo XML traiga el rfc del proveedor
                        newTarea = CrearTarea("Verificando los datos del proveedor en el archivo XML", tareaWait)
                        Try
                            ' Issuer RFC, receiver RFC, total, voucher type and UUID are each read
                            ' from the first matching node. Any exception while reading them fails
                            ' this one step, so the later comparisons always get values from the
                            ' XML.
                            claveArchivoPrV = CStr(documentoXML.FindFirstAtributo(Comprobante.Elementos.ElementoEmisor, documentoXML.FindFirstNodo(Comprobante.Nodos.Emisor, Nothing, True)).Valor)
                            claveArchivoCfD = CStr(documentoXML.FindFirstAtributo(Comprobante.Elementos.ElementoEmisor, documentoXML.FindFirstNodo(Comprobante.Nodos.Receptor, Nothing, True)).Valor)
                            montoTotal = CStr(documentoXML.FindFirstAtributo(Comprobante.Elementos.ElementoTotal, documentoXML.FindFirstNodo(Comprobante.Nodos.Comprobante, Nothing, True)).Valor)
                            tipoComprobante = CStr(documentoXML.FindFirstAtributo(Comprobante.Elementos.ElementoTipoDeComprobante, documentoXML.FindFirstNodo(Comprobante.Nodos.Comprobante, Nothing, True)).Valor)
                            Dim ValorVersion As Object = CStr(documentoXML.FindFirstAtributo(Comprobante.Elementos.ElementoVersion, documentoXML.FindFirstNodo(Comprobante.Nodos.TimbreFiscalDigital, Nothing, True)).Valor)
                            uuid = CStr(documentoXML.FindFirstAtributo(Comprobante.Elementos.ElementoFolioFiscal, documentoXML.FindFirstNodo(Comprobante.Nodos.TimbreFiscalDigital, Nothing, True)).Valor)
                            newTarea.Image = tareaOk
                        Catch ex As Exception
                            newTarea.Image = tareaNoOk
                            arg.Excepción = ex
                            arg.HasExcepción = True
                            arg.OperaciónCorrecta = False
                            e.Result = arg
                        End Try
                        If arg.HasExcepción Then Exit Sub
                        '*********************************************************

                        '*********************************************************
                        'Verificando que el XML sea mi cliente (que el RFC sea de mí empresa)
                        newTarea = CrearTarea("Verificando que el CFDI sea de mi cliente", tareaWait)
                        ' The receiver RFC must equal the RFC of the working company in the global
                        ' settings, or the step fails.
                        If claveArchivoCfD = Módulos.VariablesGlobales.EstructuraGlobal.EmpresaDeTrabajo.RFC Then
                            newTarea.Image = tareaOk
                        Else
                            newTarea.Image = tareaNoOk
                            arg.Excepción = New Exception("El receptor del CFDI no coincide con mi empresa")
                            arg.HasExcepción = True
                            arg.OperaciónCorrecta = False
                            e.Result = arg
                        End If
                        If arg.HasExcepción Then Exit Sub
                        '*********************************************************

                        '*********************************************************
                        'Verificando que el XML sea el RFC del proveedor del documento
                        newTarea = CrearTarea("Verificando que el RFC del proveedor corresponda", tareaWait)
                        ' The issuer RFC must match the RFC of the document's supplier.
                        If claveArchivoPrV = CType(Documento, Database.Módulos.Compras.Documentos.Registro).Proveedor.RFC Then
                            newTarea.Image = tareaOk
                        Else
                            newTarea.Image = tareaNoOk
                            arg.Excepción = New Exception("El RFC del proveedor no coincide con el del documento")
                            arg.HasExcepción = True
                            arg.OperaciónCorrecta = False
                            e.Result = arg
                        End If
                        If arg.HasExcepción Then Exit Sub
                        '*********************************************************

                        '*********************************************************
                        'Verificando el total de los documentos
                        newTarea = CrearTarea("Verificando el MONTO del documento", tareaWait)
                        ' Both totals go through the same MontosConDecimalesDeRedondeo format
                        ' before the text comparison, so XML text 1160.5 and a stored 1160.50
                        ' compare equal whenever that format fixes the decimal places. A total
                        ' that CDec cannot convert throws to the outer Catch.
                        If CDec(montoTotal).ToString(MontosConDecimalesDeRedondeo) = CType(Documento, Database.Módulos.Compras.Documentos.Registro).Total.ToString(MontosConDecimalesDeRedondeo) Then
                            newTarea.Image = tareaOk
                        Else
                            newTarea.Image = tareaNoOk
                            arg.Excepción = New Exception("El monto del XML no coincide con el del documento")
                            arg.HasExcepción = True
                            arg.OperaciónCorrecta = False
                            e.Result = arg
                        End If
                        If arg.HasExcepción Then Exit Sub
                        '*********************************************************

                        '*********************************************************
                        'Verificando el Tipo de Comprobante del XML
                        newTarea = CrearTarea("Verificando el TIPO DE COMPROBANTE", tareaWait)
                        ' The XML type is uppercased before the comparison, so a lowercase value
                        ' still matches either of the two accepted default types.
                        If tipoComprobante.ToUpper = Core.Database.ValoresDefault.TipoComprobanteCFDI_I OrElse tipoComprobante.ToUpper = Core.Database.ValoresDefault.TipoComprobanteCFDI_E Then
                            newTarea.Image = tareaOk
                        Else
                            newTarea.Image = tareaNoOk
                            arg.Excepción = New Exception("El tipo de comprobante no es válido")
                            arg.HasExcepción = True
                            arg.OperaciónCorrecta = False
                            e.Result = arg
                        End If
                        If arg.HasExcepción Then Exit Sub
                        '*********************************************************

                        '*********************************************************
                        'Verificando el estatus del UUID
                        newTarea = CrearTarea("Verificando el UUID", tareaWait)
                        Try
                            ' The status query gets the same issuer, receiver, total and UUID read
                            ' from the XML; the total is converted with CDbl, so a non-numeric
                            ' value throws and fails the step through the Catch.
                            Dim objStatus As FElectrónica.Sat.CFDI.CFDIStatusStruct = FElectrónica.Sat.CFDI.GetStatus(claveArchivoPrV, claveArchivoCfD, CDbl(montoTotal), uuid)
                            ' This step passes only when the authority reports the CFDI as located
                            ' and its status is not Cancelado. Any other result, or an exception from
                            ' the query, fails it.
                            If objStatus.Localizado = FElectrónica.Sat.CFDI.LocalizadoEnum.Yes AndAlso objStatus.Estatus <> FElectrónica.Sat.CFDI.EstatusEnum.Cancelado Then
                                newTarea.Image = tareaOk
                            Else
                                newTarea.Image = tareaNoOk
                                arg.Excepción = New Exception("El estatus del UUID es Cancelado o no fue localizado")
                                arg.HasExcepción = True
                                arg.OperaciónCorrecta = False
                                e.Result = arg
                            End If
                        Catch ex As Exception
                            newTarea.Image = tareaNoOk
                            arg.Excepción = ex
                            arg.HasExcepción = True
                            arg.OperaciónCorrecta = False
                            e.Result = arg
                        End Try
                        If arg.HasExcepción Then Exit Sub
                        '*********************************************************

                        '*********************************************************
                        'Verificando el UUID Contra la Sucursal
                        newTarea = CrearTarea("Verificando la SUCURSAL a la cual va dirigida el documento", tareaWait)
                        Try
                            ' _Salida is only a holder for a lookup: it is filled with an active
                            ' record that has the same UUID, if one exists, and that record's data
                            ' goes into the error message.
                            Dim _Salida As New Database.Módulos.Compras.Documentos.Registro
                            With _Salida
                                Dim uuidValido As Guid
                                ' An empty UUID skips the format check; a non-empty one must parse
                                ' as a GUID before it is put into the Where text, or the step
                                ' fails with its own message.
                                If Not String.IsNullOrEmpty(uuid) AndAlso Not Guid.TryParse(uuid, uuidValido) Then
                                    Throw New Exception("El UUID del CFDI no es válido")
                                End If
                                ' The filter joins two conditions, a UUID match and Invalidado
                                ' equal to EstatusActivo, so records marked otherwise do not count
                                ' as a use.
                                Dim _Filtro As New Core.Database.Parámetros With {.Where = Core.Database.Campos.UUID & Core.Database.Iguales & uuid & Core.Database.Concatenar & Core.Database.Campos.Invalidado & Core.Database.Iguales & Constantes.EstatusActivo & Core.Database.FinClausulas}
                                ' A FillRecord return of 0 is taken as no active record with this
                                ' UUID; any other value fails the step and the message names the
                                ' branch, type, folio and supplier already holding it.
                                If .FillRecord(_Filtro) = 0 Then
                                    newTarea.Image = tareaOk
                                Else
                                    newTarea.Image = tareaNoOk
                                    arg.Excepción = New Exception("El uuid ya fue usado en la sucursal : " & .Sucursal.Nombre & " en el Tipo de documento: " & .Tipo.Abreviatura & " con Folio: " & .Folio & " del RFC: " & .Proveedor.Código & " - " & .Proveedor.NombreFiscal & ", ya existe.")
                                    arg.HasExcepción = True
                                    arg.OperaciónCorrecta = False
                                    e.Result = arg
                                End If
                            End With
                        Catch ex As Exception
                            newTarea.Image = tareaNoOk
                            arg.Excepción = ex
                            arg.HasExcepción = True
                            arg.OperaciónCorrecta = False
                            e.Result = arg
                        End Try
                        If arg.HasExcepción Then Exit Sub
                        '*********************************************************

                        '*********************************************************
                        'Incorporando los datos del archivo XML al documento
                        newTarea = CrearTarea("Asignar XML al documento", tareaWait)
                        ' The UUID goes onto the document only after all checks pass; the file
                        ' copy below can still fail, and in that case the document keeps this UUID
                        ' while the run reports an error.
                        CType(Documento, Database.Módulos.Compras.Documentos.Registro).UUID = uuid
                        newTarea.Image = tareaOk
                        '*********************************************************

                        '*********************************************************
                        'Copiando los archivos a la carpeta espejo destino
                        newTarea = CrearTarea("Copiando los archivos XML y PDF al espejo", tareaWait)
                        Try
                            ' The destination is a subfolder of PathRecibidas named after the
                            ' document's branch code, created on first use.
                            Dim carpetaSucursal As String = Path.Combine(Constantes.PathRecibidas, CType(Documento, Database.Módulos.Compras.Documentos.Registro).Sucursal.Código)
                            If Not Directory.Exists(carpetaSucursal) Then
                                Directory.CreateDirectory(carpetaSucursal)
                            End If
                            ' Names are type abbreviation, supplier code and folio separated by
                            ' spaces, so type FC, supplier P01 and folio 123 give FC P01 123.PDF
                            ' and FC P01 123.XML.
                            Dim newNombreArchivoPDF As String = CType(Documento, Database.Módulos.Compras.Documentos.Registro).Tipo.Abreviatura & " " &
                                    CType(Documento, Database.Módulos.Compras.Documentos.Registro).Proveedor.Código & " " &
                                    CType(Documento, Database.Módulos.Compras.Documentos.Registro).Folio & ".PDF"
                            Dim newNombreArchivoXML As String = CType(Documento, Database.Módulos.Compras.Documentos.Registro).Tipo.Abreviatura & " " &
                                    CType(Documento, Database.Módulos.Compras.Documentos.Registro).Proveedor.Código & " " &
                                    CType(Documento, Database.Módulos.Compras.Documentos.Registro).Folio & ".XML"
                            ' Overwrite is True, so validating the same document again replaces
                            ' the files copied before.
                            File.Copy(archivoPDF, Path.Combine(carpetaSucursal, newNombreArchivoPDF), True)
                            File.Copy(archivoXML, Path.Combine(carpetaSucursal, newNombreArchivoXML), True)
                            newTarea.Image = tareaOk
                        Catch ex As Exception
                            newTarea.Image = tareaNoOk
                            arg.Excepción = ex
                            arg.HasExcepción = True
                            arg.OperaciónCorrecta = False
                            e.Result = arg
                        End Try
                        If arg.HasExcepción Then Exit Sub
                        '*********************************************************
                    End If
                    '*********************************************************
            End Select
            ' Reached only when no step failed, including the case where the purchase checks were
            ' skipped, and the only place where success is marked.
            If Not arg.HasExcepción Then
                arg.OperaciónCorrecta = True
                e.Result = arg
            End If
        Catch ex As Exception
            ' Catches what the steps do not, such as a failed CDec on the total or a failed
            ' Invoke, and turns it into a normal failed result, so RunWorkerCompleted always gets
            ' an Argumentos in e.Result.
            arg.Excepción = ex
            arg.HasExcepción = True
            arg.OperaciónCorrecta = False
            e.Result = arg
        End Try
    End Sub

    ''' <summary>
    ''' Runs on the UI thread after DoWork. Success unlocks the form and closes the dialog with Yes;
    ''' failure unlocks it, shows the error and hides and clears the task list.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim arg As BackgroundWorker.Argumentos = CType(e.Result, BackgroundWorker.Argumentos)
        If arg.OperaciónCorrecta Then
            ' Clearing Modificado marks the form as having no pending changes before it closes.
            Modificado = False
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)
            Select Case arg.Operación
                Case BackgroundWorker.OperacionesEnum.ValidandoDocumento
                    ChangeNotificación()
                    ChangeProgresoControl(False, True)
                    DesbloquearControles(True)
                    ' Setting DialogResult closes the dialog; the caller then sees Yes with
                    ' Documento.UUID already set.
                    DialogResult = DialogResult.Yes
            End Select
        ElseIf arg.HasExcepción Then
            ' MySQL exceptions go to their own ShowErrorMessage overload; every other exception is
            ' shown with the generic validation heading.
            If TypeOf arg.Excepción Is MySql.Data.MySqlClient.MySqlException Then
                ChangeNotificación()
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Cursor = Cursors.Default
                Excepcion.ShowErrorMessage(CType(arg.Excepción, MySql.Data.MySqlClient.MySqlException), Me)
            Else
                ChangeNotificación()
                ChangeProgresoControl(False, True)
                DesbloquearControles(True)
                Cursor = Cursors.Default
                Excepcion.ShowErrorMessage(arg.Excepción, Me, "Ocurrió un error al validar los documentos")
            End If
            ' Called without an argument it repeats the reset and also hides and empties the task
            ' list, so a new attempt starts with an empty list.
            HabilitarListado()
        End If
    End Sub

#End Region

End Class
End Namespace
