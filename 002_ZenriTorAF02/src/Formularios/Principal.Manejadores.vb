' Runs the start-up of the main window in steps called from a splash screen, then handles the
' window's toolbar, its input controls and its totals. The steps must run in order. The first
' fills the shared EstructuraGlobal settings, and later steps build file names from
' EstructuraGlobal.NombreAplicación. Folder choices from ctrExaminar and ctrGenerar are shared
' through _DirectorioActual. Both lock the form and hand the actual loading or saving to
' ctrBackgroundWorker with an operation code. Validation in ctrControles_TextChanged decides
' whether ctrGenerar can be pressed. ActualizaTotales splits the grid's amounts between parent
' rows and child rows.
Imports DevComponents.DotNetBar
Imports ZenriTor.AF02.Clases
Imports ZenriTor.AF02.Formularios.Especiales
Imports ZenriTor.AF02.Formularios.Herramientas
Imports ZenriTor.AF02.Módulos
Imports ZenriTor.Core.Aplicación
Imports ZenriTor.Core.Aplicación.Ensamblado
Imports ZenriTor.Core.Constantes
Imports ZenriTor.Core.Constantes.Accesos
Imports ZenriTor.Core.Enumeraciones
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Forms.Controles
Imports ZenriTor.Core.Funciones
Imports DevComponents.AdvTree
Imports ZenriTor.AF02.Módulos.Estructuras
Imports ZenriTor.AF02.Clases.BackgroundWorker
Imports DevComponents.DotNetBar.Rendering
Imports System.Threading.Thread
Imports ZenriTor.Core.Security

Namespace Formularios

    ''' <summary>
    ''' Formulario principal.
    ''' </summary>
    Partial Public Class Principal
        Inherits ApplicationForm

        ' Objeto de tipo Splash Screen.

        '====================================================================================
        ' Variables internas.
        '------------------------------------------------------------------------------------

        '====================================================================================
        ' Controles.
        '------------------------------------------------------------------------------------

        Private Sub SplashScreen_EjecutaTarea(Tarea As Integer,
                                              ByRef Cancelar As Boolean)

            '====================================================================================
            Varias.Esperar(500)

            '====================================================================================
            Select Case Tarea

                ' Each call pauses 500 ms and then runs the step whose number is in Tarea. Any
                ' number other than 1 to 3 falls to the final window-setup branch. Setting the
                ' ByRef Cancelar to True tells the caller to stop the sequence.
                Case 1

                    ' Step 1 must run first, because steps 2 and 3 build file names from the
                    ' application name set here.
                    RootNameSpace = Marca & "." & Nombre

                    '------------------------------------------------------------------------------------
                    ' Configuraciones Default.
                    '------------------------------------------------------------------------------------
                    With EstructuraGlobal.AdvTreeEstilos

                        ' Three shared alignment styles (center, far, near) are created once here
                        ' so tree cells elsewhere can reuse them instead of building their own.
                        .AlineaciónNormalCentro = New ElementStyle()
                        .AlineaciónNormalCentro.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
                        .AlineaciónNormalDerecha = New ElementStyle()
                        .AlineaciónNormalDerecha.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Far
                        .AlineaciónNormalIzquierda = New ElementStyle()
                        .AlineaciónNormalIzquierda.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near

                    End With

                    ' These global settings are read by the rest of the application, so they are
                    ' filled before any later step uses them.
                    With EstructuraGlobal

                        ' Cadena de seguridad default.
                        .CadenaDeSeguridad = "<SECURITY_STRING>"

                        ' Clave de licencia de Devcomponents.
                        .DevComponentsLicenseKey = "<DEVCOMPONENTS_LICENSE_KEY>"

                        ' Estado del control.
                        .MensajesExpandidos =
                            Registro.Windows.Leer(
                                RegistroWindows.Path,
                                "MensajesExpandidos", True)

                        'Nombre de la aplicación.
                        .NombreAplicación = Marca & "." & Nombre

                    End With

                    '------------------------------------------------------------------------------------
                    ' Formato de titulo de la ventana.
                    '------------------------------------------------------------------------------------
                    TítuloFormularios.TítuloFormat = TítuloFormatEnum.TítuloPersonalizado
                    ' This long title format is used only for the window text built in the final
                    ' step, which then switches to a shorter format.
                    TítuloFormularios.CustomFormat = "[Marca].[Nombre] - [Descripción] - v[Versión]"



                ' Step 2 loads the visual style from a file next to the application, named after
                ' the application with the extension ".est".
                Case 2 ' Estilos...

                    Dim _Estilo As String = EstructuraGlobal.NombreAplicación & ".est"

                    '------------------------------------------------------------------------------------
                    ' Si no existe, se crea el archivo de estilo.
                    '------------------------------------------------------------------------------------
                    If Not IO.File.Exists(_Estilo) Then
                        ' On first run the embedded default style is written to disk, so a style
                        ' file always exists for the user to edit.
                        IO.File.WriteAllText(_Estilo, My.Resources.EstiloDefault)
                    End If

                    '------------------------------------------------------------------------------------
                    ' Se cargan los estilos.
                    '------------------------------------------------------------------------------------
                    Try

                        ' If the file cannot be read or its content is rejected, the catch falls
                        ' back to the embedded default, so a broken style file never stops
                        ' start-up.
                        ImagenCorporativa.InicializaEstilo(IO.File.ReadAllText(_Estilo))

                    Catch ex As Exception

                        ImagenCorporativa.InicializaEstilo(My.Resources.EstiloDefault)

                    End Try

                ' Step 3 checks the license. It then reads the exception settings from the ".ini"
                ' file, but only when the license checks pass.
                Case 3 ' Licencia...

                    EstructuraGlobal.Licencia = GetLicencia(SplashScreen, True)

                    ' A missing license object or an empty serial number both count as no license,
                    ' and the application shuts down.
                    If EstructuraGlobal.Licencia Is Nothing OrElse
                       EstructuraGlobal.Licencia.NúmeroDeSerie = "" Then

                        ' Cancelar is set before closing so the caller does not go on to the
                        ' remaining steps.
                        Cancelar = True
                        Close()
                        ExitApplication()
                        Exit Sub

                    Else

                        ' Both sides go through ToShortDateString, so only the calendar date is
                        ' compared. For example, a Vigencia of today at 09:00 against Now at 17:00
                        ' is not treated as expired.
                        If CDate(EstructuraGlobal.Licencia.Vigencia.ToShortDateString) < CDate(Now.ToShortDateString) Then

                            '---------------------------------------------------------------------------------------------------
                            ' Revisa si la licencia es actualizada desde internet.
                            '---------------------------------------------------------------------------------------------------
                            EstructuraGlobal.Licencia = Nothing
                            GetLicenciaFromManager()

                            '---------------------------------------------------------------------------------------------------
                            ' Obtiene una nueva versión de la licencia, después de la actualización.
                            '---------------------------------------------------------------------------------------------------
                            EstructuraGlobal.Licencia = GetLicencia(SplashScreen, True)

                            ' After the refresh, the full date and time are compared with Now, not
                            ' just the date as in the first check.
                            If EstructuraGlobal.Licencia.Vigencia < Now Then

                                ' The message text uses markup tags (p, b) that the message
                                ' display renders.
                                Módulos.Mensajes.Show("La vigencia de la aplicación ha finalizado." &
                                              "<p></p>Si desea ampliar la vigencia de su sistema favor de comunicarse " &
                                              "con nuestro departamento de ventas: <b>" & Contacto.EMailVentas & "</b>",
                                              Nothing,
                                              "¡Vigencia expirada!", True, MessageBoxButtons.OK,
                                              MessageBoxDefaultButton.Button1, False, "NO VOLVER A PREGUNTAR", True, Nothing, 0)

                                'Hasta quitar el fin...
                                Cancelar = True
                                ExitApplication()
                                Close()
                                Exit Sub

                            End If

                        End If

                    End If


                    '===================================================================================================
                    ' Cargando las cuentas de excepción.
                    '---------------------------------------------------------------------------------------------------
                    Dim FileName As String = EstructuraGlobal.NombreAplicación & ".ini"

                    ' Without the ".ini" file, no CUC is preset and the exempt concept list stays
                    ' as it was.
                    If IO.File.Exists(FileName) Then

                        Dim Lineas As String() = IO.File.ReadAllLines(FileName)

                        For Each _Linea As String In Lineas

                            ' Blank lines are skipped, as are lines whose first character is an
                            ' apostrophe or a hash, which marks a comment line.
                            If _Linea.Trim.Length <> 0 AndAlso Not _Linea.StartsWith("'") AndAlso Not _Linea.StartsWith("#") Then

                                ' A line must split into exactly two parts. A value that itself
                                ' contains "=" produces three or more parts, and that line is
                                ' ignored.
                                Dim _Valores As String() = _Linea.Split("=")

                                If _Valores.Count = 2 Then

                                    ' The key is upper-cased but not trimmed, so "cuc=..." matches
                                    ' while "CUC =..." does not.
                                    Select Case _Valores(0).ToUpper

                                        Case "CUC"

                                            ' If several CUC lines exist, the last one read wins,
                                            ' because each assignment overwrites the text box.
                                            ctrCUC.Text = _Valores(1)

                                        Case "EXENTO"

                                            ' The value has the form key|cap. For example,
                                            ' "EXENTO=001|5000" gives Clave "001" and Tope 5000.
                                            Dim _Valores2 As String() = _Valores(1).Split("|")

                                            Dim _Concepto As New ConceptoExentoStruct()

                                            _Concepto.Clave = _Valores2(0).Trim

                                            ' When no cap follows the key, as in "EXENTO=001",
                                            ' Tope becomes 0.
                                            If _Valores2.Count > 1 Then
                                                _Concepto.Tope = _Valores2(1).Trim
                                            Else
                                                _Concepto.Tope = 0
                                            End If

                                            ' Duplicate keys are not merged, so every EXENTO line
                                            ' adds its own entry to _ConceptosExentos.
                                            _ConceptosExentos.Add(_Concepto)

                                    End Select

                                End If

                            End If

                        Next

                    End If

                ' The final step sets up the window once all earlier steps have succeeded.
                Case Else

                    '===================================================================================================
                    ' Pre ajuste del tamaño de la ventana principal.
                    '---------------------------------------------------------------------------------------------------
                    Dim Width As Integer = Screen.PrimaryScreen.WorkingArea.Width * 0.99
                    ' The 0.99 factor is converted to Integer. For example, a 1920-pixel working
                    ' area gives 1900.8, which is stored as 1901.
                    Dim Height As Integer = Screen.PrimaryScreen.WorkingArea.Height * 0.99

                    '===================================================================================================
                    ' Configurando la ventana principal.
                    '---------------------------------------------------------------------------------------------------
                    With Me

                        '===================================================================================================
                        ' Título de la ventana.
                        '---------------------------------------------------------------------------------------------------
                        .Text = TítuloFormularios.GetTítulo()
                        ' The title is read with the long format first, and only then is the
                        ' format shortened. Reversing these two lines would drop the description
                        ' and version from this window's title.
                        TítuloFormularios.CustomFormat = "[Marca].[Nombre]"

                        '===================================================================================================
                        ' Preparando los controles.
                        '---------------------------------------------------------------------------------------------------
                        InicializaControles()

                        ' The information bar starts hidden after the controls are initialized.
                        ctrInformationBar.Visible = False

                        '===================================================================================================
                        ' Cambiando el tamaño de la ventana inicial.
                        '---------------------------------------------------------------------------------------------------
                        .Size = New Size(Width, Height)
                        ' The size and center position act as the restored bounds. The window
                        ' itself opens maximized.
                        .StartPosition = FormStartPosition.CenterScreen
                        .WindowState = FormWindowState.Maximized

                        ' Refresh forces a repaint while the splash sequence is still running.
                        .Refresh()

                    End With

                    '===================================================================================================
                    ' Actualizando las empresas de trabajo.
                    '---------------------------------------------------------------------------------------------------
                    ActualizaEmpresaDeTrabajo()

                    ' A demonstration license shows a modal notice on top of the main window
                    ' before it can be used.
                    If EstructuraGlobal.Licencia.EsDemostrativo Then

                        With New SistemaEspecial

                            .TipoSistemaEspecial = SistemaEspecial.TipoSistemaEspecialEnum.VersiónDemostrativa
                            .ShowDialog(Me)

                        End With

                    End If

            End Select

        End Sub

        ''' <summary>
        ''' Fills the summary controls from ctrCaptureGrid. Only top-level nodes count as employees.
        ''' Named column totals give the overall amounts, and a pass over the nodes splits them into
        ''' parent-only and child amounts.
        ''' </summary>
        Private Sub ActualizaTotales()

            '====================================================================================================================
            ' Total de empleados.
            '--------------------------------------------------------------------------------------------------------------------
            ctrEmpleados.Value = ctrCaptureGrid.Nodes.Count

            '====================================================================================================================
            ' Estableciendo valores al control de Percepciones.
            '--------------------------------------------------------------------------------------------------------------------
            ctrPercepciones.Value = FormatNumber(ctrCaptureGrid.SumarColumna("Percepciones"))

            '====================================================================================================================
            ' Estableciendo valores de los avisos.
            '--------------------------------------------------------------------------------------------------------------------

            ctrExentas.Value = FormatNumber(ctrCaptureGrid.SumarColumna("Exentas"))

            ' SumarColumna sums by column name, while the loop below reads cells 2, 3 and 4 by
            ' index. Those indexes must stay in step with the Percepciones, Exentas and Gravadas
            ' columns.
            ctrGravadas.Value = FormatNumber(ctrCaptureGrid.SumarColumna("Gravadas"))

            '====================================================================================================================
            ' Determinando Propios de Posterior a la Salida / Asimilables
            '--------------------------------------------------------------------------------------------------------------------
            Dim PercepcionesPropios As Double = 0
            ' Each Propios value starts from the top-level row amounts, and the amounts of that
            ' row's children are then subtracted.
            Dim ExentasPropios As Double = 0
            Dim GravadasPropios As Double = 0

            Dim PercepcionesPS As Double = 0
            Dim ExentasPS As Double = 0
            Dim GravadasPS As Double = 0


            ' Only two levels are read: top-level nodes and their direct children. Deeper nodes
            ' are ignored.
            For Each hNode2 As Node In ctrCaptureGrid.Nodes

                ' The cell text is converted to Double implicitly, so each cell must hold a
                ' number.
                PercepcionesPropios += hNode2.Cells(2).Text
                ExentasPropios += hNode2.Cells(3).Text
                GravadasPropios += hNode2.Cells(4).Text

                If hNode2.Nodes.Count > 0 Then

                    For Each hNode3 As Node In hNode2.Nodes

                        ' Each child amount moves from Propios to PS. For example, a parent with
                        ' 1000 and one child with 300 gives Propios 700 and PS 300.
                        PercepcionesPS += hNode3.Cells(2).Text
                        ExentasPS += hNode3.Cells(3).Text
                        GravadasPS += hNode3.Cells(4).Text

                        PercepcionesPropios -= hNode3.Cells(2).Text
                        ExentasPropios -= hNode3.Cells(3).Text
                        GravadasPropios -= hNode3.Cells(4).Text

                    Next

                End If

            Next

            ' The six values are assigned unformatted, unlike the three totals above, which go
            ' through FormatNumber.
            ctrPercepcionesPropios.Value = PercepcionesPropios
            ctrExentasPropios.Value = ExentasPropios
            ctrGravadasPropios.Value = GravadasPropios

            ctrPercepcionesPS.Value = PercepcionesPS
            ctrExentasPS.Value = ExentasPS
            ctrGravadasPS.Value = GravadasPS


        End Sub

        ''' <summary>
        ''' Acts only on toolbar buttons with no sub-items. It opens the matching dialog modally,
        ''' showing a wait cursor and a status message that are reset once the dialog closes.
        ''' </summary>
        Private Sub ctrControles_ItemClick(sender As Object, e As EventArgs) _
                                          Handles ctrToolBar.ItemClick

            '------------------------------------------------------------------------------------
            ' Permite únicamente llamar los métodos si no tiene subelementos. .
            '------------------------------------------------------------------------------------
            Try
                ' A sender that is not a ButtonItem makes the cast fail, and the catch leaves
                ' silently. A button with sub-items only opens its menu.
                If CType(sender, ButtonItem).SubItems.Count > 0 Then Exit Sub
            Catch ex As Exception
                Exit Sub
            End Try

            '------------------------------------------------------------------------------------
            ' Cambiando el tipo de cursor.
            '------------------------------------------------------------------------------------
            Cursor = Cursors.WaitCursor

            '------------------------------------------------------------------------------------
            ' Cambian el texto de la nofificación.
            '------------------------------------------------------------------------------------
            ChangeNotificación("Esperando que termines la operación seleccionada...")

            '------------------------------------------------------------------------------------
            ' Dependiendo del control.
            '------------------------------------------------------------------------------------
            Select Case True

                '------------------------------------------------------------------------------------
                ' Acerca de...
                '------------------------------------------------------------------------------------
                Case sender Is ctrToolBarAcercaDe

                    ' ShowDialog blocks until the dialog closes, so the form is disposed only
                    ' after the user has finished with it.
                    With New AcercaDe

                        .ShowDialog(Me)
                        .Dispose()

                    End With

                '------------------------------------------------------------------------------------
                ' Serial...
                '------------------------------------------------------------------------------------
                Case sender Is ctrToolBarSerial

                    With New ActivarSerial

                        .ShowDialog(Me)
                        .Dispose()

                    End With

            End Select

            ' This runs after any dialog has closed, or straight away for a button with no
            ' matching case, so the status text is always reset.
            ChangeNotificación("Listo...")

            '------------------------------------------------------------------------------------
            ' Cambiando el tipo de cursor.
            '------------------------------------------------------------------------------------
            Cursor = Cursors.Default

        End Sub

        ''' <summary>
        ''' Runs whenever the CUC, period, type, complementary number or previous folio changes. It
        ''' enables the fields that depend on the type and decides whether generation is allowed.
        ''' </summary>
        Private Sub ctrControles_TextChanged(sender As Object, e As EventArgs) _
                                            Handles ctrCUC.TextChanged,
                                                    ctrPeriodiocidad.SelectedIndexChanged,
                                                    ctrComplementaria.ValueChanged,
                                                    ctrTipo.SelectedIndexChanged,
                                                    ctrFolioAnterior.TextChanged

            '===================================================================================================
            ' Dependiendo de Tipo, exige Complemeentaria.
            '---------------------------------------------------------------------------------------------------
            ctrComplementaria.Enabled = (ctrTipo.SelectedIndex = 1)
            ' Type index 1 is the only case that uses the complementary number, the previous folio
            ' and the previous date.
            ctrFolioAnterior.Enabled = (ctrTipo.SelectedIndex = 1)
            ctrFechaAnterior.Enabled = (ctrTipo.SelectedIndex = 1)

            ' The base rule needs a CUC of exactly 10 characters after trimming and at least one
            ' top-level row in the grid.
            Dim hValida As Boolean = (ctrCUC.Text.Trim.Length = 10 AndAlso ctrCaptureGrid.Nodes.Count > 0)

            If ctrTipo.SelectedIndex = 0 Then
                ' Switching to index 0 resets the complementary number to 0, so no leftover value
                ' is kept.
                ctrComplementaria.Value = 0
            End If

            If ctrTipo.SelectedIndex = 1 Then
                ' For index 1, the complementary number must be above 0 and the previous folio
                ' must be exactly 10 characters after trimming.
                hValida = hValida AndAlso ctrComplementaria.Value > 0
                hValida = hValida AndAlso ctrFolioAnterior.Text.Trim.Length = 10
            End If

            '===================================================================================================
            ' Habilita o deshabilita el botón de Generar.
            '---------------------------------------------------------------------------------------------------
            ctrGenerar.Enabled = (hValida AndAlso Not _ExistenErrores)

        End Sub


        ''' <summary>
        ''' Shows the count of warnings in the status bar, with singular or plural wording. A count
        ''' of 0 (the default) hides the item.
        ''' </summary>
        Private Sub AjustarAvisos(Optional TotalAvisos As Integer = 0)

            If TotalAvisos = 0 Then
                ctrStatusBarAvisos.Visible = False
            ElseIf TotalAvisos = 1 Then
                ctrStatusBarAvisos.Text = "Tienes <b>1</b> aviso"
                ctrStatusBarAvisos.Visible = True
            Else
                ctrStatusBarAvisos.Text = "Tienes <b>" & TotalAvisos & "</b> avisos"
                ctrStatusBarAvisos.Visible = True
            End If

            ' RecalcLayout is needed because changing the item's text or visibility changes the
            ' space it takes in the status bar.
            ctrStatusBar.RecalcLayout()

        End Sub


        ''' <summary>
        ''' Lets the user pick the folder of XML files. It then clears the grid and starts the
        ''' background load.
        ''' </summary>
        Private Sub ctrExaminar_Click(sender As Object, e As EventArgs) Handles ctrExaminar.Click

            '===================================================================================================
            ' Muestra el control para seleccionar el directorio.
            '---------------------------------------------------------------------------------------------------
            With ctrFolderBrowserDialog

                .Description = "Indica la ruta de los arhivos XML correspondientes a los recibos de nómina timbrados:"

                ' The dialog reopens at the last chosen folder, which it shares with ctrGenerar.
                ' Before any folder has been chosen, it starts at the root folder in
                ' _DirectorioInicial.
                If _DirectorioActual <> "" Then
                    .SelectedPath = _DirectorioActual
                Else
                    .RootFolder = _DirectorioInicial
                End If

                .ShowNewFolderButton = False

                If .ShowDialog(Me) = Windows.Forms.DialogResult.OK Then

                    '===================================================================================================
                    ' Se asgina un valor a la ruta seleccionada.
                    '---------------------------------------------------------------------------------------------------
                    _DirectorioActual = .SelectedPath

                    '===================================================================================================
                    ' Activando el Progreso de la barra...
                    '---------------------------------------------------------------------------------------------------
                    BloquearControles(True)
                    ' The form is locked and the progress display is shown before the worker
                    ' starts, so nothing can be edited during the load.
                    ChangeProgresoControl(True, True)
                    ChangeNotificación("Preparando la carga de información...")
                    ' Refresh repaints the form so the new status shows before the grid is
                    ' cleared.
                    Refresh()


                    ' Clearing between BeginUpdate and EndUpdate lets the grid redraw once instead
                    ' of once per removed node.
                    ctrCaptureGrid.BeginUpdate()

                    ctrCaptureGrid.Nodes.Clear()

                    ctrCaptureGrid.EndUpdate()

                    ctrCaptureGrid.Refresh()


                    Dim hargumentos As New Clases.BackgroundWorker.Argumentos()

                    ' The operation code tells the shared background worker which job to run. The
                    ' same worker also handles saving.
                    hargumentos.Operación = OperacionesEnum.CargandoInformación

                    ' RunWorkerAsync may only be called while the worker is idle. If it is busy,
                    ' no new load is started.
                    If Not ctrBackgroundWorker.IsBusy Then
                        ctrBackgroundWorker.RunWorkerAsync(hargumentos)
                    End If

                End If

            End With

        End Sub

        ''' <summary>
        ''' Asks for a target folder and starts the background job that saves the generated layout
        ''' from the current grid.
        ''' </summary>
        Private Sub ctrGenerar_Click(sender As Object, e As EventArgs) Handles ctrGenerar.Click

            '===================================================================================================
            ' Muestra el control para seleccionar el directorio.
            '---------------------------------------------------------------------------------------------------
            With ctrFolderBrowserDialog

                .Description = "Indica la ruta en que deseas gurdar el layout generado:"

                ' Uses the same _DirectorioActual as ctrExaminar, so the save dialog starts in the
                ' folder the XML files were read from.
                If _DirectorioActual <> "" Then
                    .SelectedPath = _DirectorioActual
                Else
                    .RootFolder = _DirectorioInicial
                End If

                .ShowNewFolderButton = False

                If .ShowDialog(Me) = DialogResult.OK Then

                    '===================================================================================================
                    ' Se asgina un valor a la ruta seleccionada.
                    '---------------------------------------------------------------------------------------------------
                    _DirectorioActual = .SelectedPath

                    '===================================================================================================
                    ' Activando el Progreso de la barra...
                    '---------------------------------------------------------------------------------------------------
                    BloquearControles(True)
                    ' Unlike loading, the grid is not cleared here, because the save reads from
                    ' its current rows.
                    ChangeProgresoControl(True, True)
                    ChangeNotificación("Guardando información...")
                    Refresh()

                    Dim hargumentos As New Clases.BackgroundWorker.Argumentos()

                    ' GrabandoInformación makes the shared worker save instead of load.
                    hargumentos.Operación = OperacionesEnum.GrabandoInformación

                    ' As with loading, a busy worker means this request does not start.
                    If Not ctrBackgroundWorker.IsBusy Then
                        ctrBackgroundWorker.RunWorkerAsync(hargumentos)
                    End If

                End If

            End With

        End Sub

    End Class

End Namespace
