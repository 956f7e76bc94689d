' Runs the main form's two background jobs and handles their completion: loading payroll data and
' saving the export files. The load job reads every XML payroll receipt in _DirectorioActual into
' ctrCaptureGrid, with one top-level row per recipient RFC. It then attaches service-provider
' client rows from a spreadsheet as child nodes and flags employees whose client amounts exceed
' their own totals. The save job turns the grid into one pipe-delimited text file, plus a PS_ file
' when any client rows exist. DoWork always stores an Argumentos in e.Result, success or failure,
' and RunWorkerCompleted reads it to restore the UI and, after a load, derive the period and
' periodicity from the dates DoWork collected in _InicioPeriodo and _FinalPeriodo.
Imports ZenriTor.AF02.Clases.BackgroundWorker
Imports ZenriTor.AF02.VariablesGlobales

Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Funciones

Imports DevComponents.DotNetBar
Imports DevComponents.DotNetBar.Controls
Imports DevComponents.Editors
Imports DevComponents.AdvTree

Namespace Formularios
Partial Public Class Principal
    Inherits ApplicationForm

#Region " Eventos controles BackGroundWorker "

#Region " DoWork "

    ''' <summary>
    ''' Worker body. The Operación in the Argumentos passed to RunWorkerAsync chooses between
    ''' loading and saving, and each branch builds or reads the same grid layout: column 0 RFC, 1
    ''' name, 2 total, 3 exempt, 4 taxed, 5 régimen combo or client CUC.
    ''' </summary>
    Private Sub ctrBackgroundWorker_DoWork(ByVal sender As Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles ctrBackgroundWorker.DoWork
        Dim Argumentos As Argumentos = e.Argument

        Try
            Select Case Argumentos.Operación
                Case OperacionesEnum.CargandoInformación
                    ' Sentinels chosen so that the first date read at 123 and 124 always replaces
                    ' them.
                    _InicioPeriodo = Date.MaxValue
                    _FinalPeriodo = Date.MinValue
                    _ExistenErrores = False
                    ctrEtiquetaError.Visible = _ExistenErrores

                    ' Zero every summary counter so a reload never shows totals from the previous
                    ' directory while the grid is rebuilt.
                    ctrEmpleados.Value = 0
                    ctrPercepciones.Value = 0
                    ctrExentas.Value = 0
                    ctrGravadas.Value = 0

                    ctrPercepcionesPropios.Value = 0
                    ctrExentasPropios.Value = 0
                    ctrGravadasPropios.Value = 0

                    ctrPercepcionesPS.Value = 0
                    ctrExentasPS.Value = 0
                    ctrGravadasPS.Value = 0
                    ' Repaints now, so the cleared counters are visible before the long file loop
                    ' starts.
                    Me.Refresh()

                    ' Suspends grid redraw while rows are added and merged; it is paired with
                    ' EndUpdate after the sort at 158.
                    ctrCaptureGrid.BeginUpdate()

                    ' Comenzamos el análisis de los archvos
                    For Each Archivo As String In System.IO.Directory.GetFiles(_DirectorioActual, "*.xml")
                        ' A fresh parser per file. Any exception while reading or summing a file
                        ' lands in the empty Catch, so that file adds nothing and the loop moves
                        ' to the next one.
                        Dim XML As New XML
                        Try
                            Dim NodoEmisor As XML.Nodo
                            Dim NodoReceptor As XML.Nodo, RFCReceptor As XML.Atributo, NombreReceptor As XML.Atributo
                            Dim NodoNomina As XML.Nodo, InicioPeriodo As XML.Atributo, FinalPeriodo As XML.Atributo
                            Dim NodoPercepciones As XML.Nodo
                            Dim PercepcionGravada As Double = 0.0, PercepcionExenta As Double = 0.0
                            Dim NoEsSalDep As Boolean = True

                            ' Leer el archivo para analizar cada uno de los nodos y almacenamos
                            ' la información al grid
                            ChangeNotificación("Leyendo el archivo: " & Archivo)
                            XML.Leer(Archivo)

                            ' Comenzamos a atrapar los objetos mencionados en este proceso
                            NodoEmisor = XML.FindFirstNodo("cfdi:Emisor", Nothing, True)
                            NodoReceptor = XML.FindFirstNodo("cfdi:Receptor", Nothing, True)
                            NodoNomina = XML.FindFirstNodo("nomina12:Nomina", Nothing, True)
                            NodoPercepciones = XML.FindFirstNodo("nomina12:Percepciones", Nothing, True)

                            ' Verificamos que todos los nodos tengan valor y procedemos a sumarizar
                            ' la información dentro del grid a utilizar
                            If NodoEmisor Is Nothing OrElse NodoReceptor Is Nothing OrElse NodoNomina Is Nothing OrElse NodoPercepciones Is Nothing Then
                                ' A receipt missing the emitter, receiver, payroll or perceptions
                                ' node is skipped before any amounts are summed.
                                Continue For
                            End If

                            ' Obtenemos los atributos manejados en el código
                            RFCReceptor = XML.FindFirstAtributo("Rfc", NodoReceptor)
                            NombreReceptor = XML.FindFirstAtributo("Nombre", NodoReceptor)
                            InicioPeriodo = XML.FindFirstAtributo("FechaInicialPago", NodoNomina)
                            FinalPeriodo = XML.FindFirstAtributo("FechaFinalPago", NodoNomina)

                            ' A Percepciones node with no children makes the file contribute
                            ' nothing (Continue For below), so no empty employee row is created.
                            If NodoPercepciones.Nodos.Count > 0 Then
                                For Each NodoPercepcion As XML.Nodo In NodoPercepciones.Nodos
                                    Dim ClaveConcepto As XML.Atributo = XML.FindFirstAtributo("Clave", NodoPercepcion)
                                    Dim GravadoConcepto As XML.Atributo = XML.FindFirstAtributo("ImporteGravado", NodoPercepcion)
                                    Dim ExentoConcepto As XML.Atributo = XML.FindFirstAtributo("ImporteExento", NodoPercepcion)

                                    ' A perception child missing Clave, ImporteGravado or
                                    ' ImporteExento is ignored entirely, not counted as zero.
                                    If ClaveConcepto IsNot Nothing AndAlso GravadoConcepto IsNot Nothing AndAlso ExentoConcepto IsNot Nothing Then
                                        ' The XML's own exempt/taxed split is never kept. Each
                                        ' perception's gravado plus exento is reclassified by the
                                        ' configured exempt-concept list, and with an empty list
                                        ' the whole sum counts as taxed.
                                        If _ConceptosExentos.Count > 0 Then
                                            Dim BuscoConcepto As Boolean = False

                                            ' Only the first list entry with a matching Clave is
                                            ' applied, because of the Exit For below.
                                            For Each ConceptoExento As ConceptoExentoStruct In _ConceptosExentos
                                                If ConceptoExento.Clave = ClaveConcepto.Valor Then
                                                    ' A positive Tope caps the exempt part. For example,
                                                    ' gravado 300 plus exento 700 is 1000; with Tope
                                                    ' 800, 800 goes to exempt and 200 to taxed. A Tope
                                                    ' of zero or less means no cap, so all 1000 is
                                                    ' exempt.
                                                    If ConceptoExento.Tope > 0 AndAlso CDbl(GravadoConcepto.Valor) + CDbl(ExentoConcepto.Valor) > ConceptoExento.Tope Then
                                                        PercepcionExenta += ConceptoExento.Tope
                                                        PercepcionGravada = PercepcionGravada + CDbl(GravadoConcepto.Valor) + CDbl(ExentoConcepto.Valor) - ConceptoExento.Tope
                                                    Else
                                                        PercepcionExenta = PercepcionExenta + CDbl(GravadoConcepto.Valor) + CDbl(ExentoConcepto.Valor)
                                                    End If
                                                    BuscoConcepto = True
                                                    Exit For
                                                End If
                                            Next
                                            ' A Clave not found in the list makes the full amount
                                            ' taxed.
                                            If BuscoConcepto = False Then
                                                PercepcionGravada = PercepcionGravada + CDbl(GravadoConcepto.Valor) + CDbl(ExentoConcepto.Valor)
                                            End If
                                        Else
                                            PercepcionGravada = PercepcionGravada + GravadoConcepto.Valor + ExentoConcepto.Valor
                                        End If
                                    End If
                                Next
                            Else
                                Continue For
                            End If

                            ' The file is merged into the grid only if RFC, name and both period
                            ' dates are present. Otherwise the sums computed above are discarded.
                            If RFCReceptor IsNot Nothing AndAlso NombreReceptor IsNot Nothing AndAlso InicioPeriodo IsNot Nothing AndAlso FinalPeriodo IsNot Nothing Then
                                If EstructuraGlobal.Licencia.EsDemostrativo Then
                                    ' Under a demonstration license the first character of the RFC
                                    ' becomes X, so ABC123 becomes XBC123. An empty RFC makes
                                    ' Substring throw, and the file is skipped by the Catch.
                                    RFCReceptor.Valor = "X" & RFCReceptor.Valor.ToString.Substring(1)
                                End If
                                ' True means no grid row exists yet for this RFC. It is reset per
                                ' file and cleared by the merge loop below.
                                NoEsSalDep = True

                                ' Widens the overall period to the earliest start and latest end
                                ' across all accepted receipts. RunWorkerCompleted uses both
                                ' values.
                                If _InicioPeriodo > CDate(InicioPeriodo.Valor) Then _InicioPeriodo = CDate(InicioPeriodo.Valor)
                                If _FinalPeriodo < CDate(FinalPeriodo.Valor) Then _FinalPeriodo = CDate(FinalPeriodo.Valor)
                                For Each RowEmpleado As Node In ctrCaptureGrid.Nodes
                                    ' RFCs are compared case-insensitively, so several receipts
                                    ' for the same recipient add into one row and each RFC appears
                                    ' only once in the grid.
                                    If RowEmpleado.Cells(0).Text.ToUpper = RFCReceptor.Valor.ToString.ToUpper Then
                                        NoEsSalDep = False
                                        ctrCaptureGrid.SetColumnaValue(RowEmpleado, "Percepciones", CDbl(ctrCaptureGrid.GetColumnaValue(RowEmpleado, "Percepciones")) + (PercepcionGravada + PercepcionExenta))
                                        ctrCaptureGrid.SetColumnaValue(RowEmpleado, "Exentas", CDbl(ctrCaptureGrid.GetColumnaValue(RowEmpleado, "Exentas")) + PercepcionExenta)
                                        ctrCaptureGrid.SetColumnaValue(RowEmpleado, "Gravadas", CDbl(ctrCaptureGrid.GetColumnaValue(RowEmpleado, "Gravadas")) + PercepcionGravada)
                                        Exit For
                                    End If
                                Next

                                If NoEsSalDep Then
                                    ' Top-level rows are created only here. Columns 2 to 4 hold
                                    ' total, exempt and taxed, with total = taxed + exempt, and
                                    ' column 5 gets text "" plus the hosted combo below.
                                    Dim RowAgregado As Node = ctrCaptureGrid.AddNewRow(RFCReceptor.Valor.ToString.ToUpper,
                                                                                        NombreReceptor.Valor.ToString.ToUpper,
                                                                                        PercepcionGravada + PercepcionExenta, PercepcionExenta, PercepcionGravada, "")

                                    Dim ComboBox As New ComboBoxEx

                                    ' The combo's index order (Subordinado, Asimilado a salarios,
                                    ' Otros) is what the save branch maps to S, A and O at 296.
                                    ComboBox.Width = ctrCaptureGrid.Columns(5).Width.Absolute
                                    ComboBox.DropDownStyle = ComboBoxStyle.DropDownList
                                    ComboBox.Items.AddRange(New Object() {"Subordinado", "Asimilado a salarios", "Otros"})
                                    ' New employees default to Subordinado.
                                    ComboBox.SelectedIndex = 0

                                    ' Keeps keyboard tabbing from stopping on every hosted combo
                                    ' in the grid.
                                    ComboBox.TabStop = False

                                    RowAgregado.Cells(5).HostedControl = ComboBox
                                End If
                            End If
                        Catch ex As Exception
                        End Try
                    Next

                    ChangeNotificación("Analizando información...")
                    ' Sorts by the name column only after all files are merged, then resumes
                    ' redraw.
                    ctrCaptureGrid.Columns(1).Sort(False)
                    ctrCaptureGrid.EndUpdate()

                    ' Comenzamos a cargar el archivo de los proveedores de servicio que se utilizarán
                    ChangeNotificación("Cargando prestadores de servicios...")
                    ' A relative path, so it is resolved against the process's current directory,
                    ' not _DirectorioActual.
                    Dim ArchivoPrestadores As String = "Prestadores.xlsx"

                    If System.IO.File.Exists(ArchivoPrestadores) Then
                        ChangeNotificación("Leyendo el archivo: " & ArchivoPrestadores)
                        ' Reads the workbook through the ACE OLE DB provider. HDR=Yes makes the
                        ' first sheet row supply the column names used below, and IMEX=1 reads
                        ' mixed-type columns as text.
                        Dim ConnectionString As String = "Provider=Microsoft.ACE.OLEDB.12.0;Data Source=" & ArchivoPrestadores & ";Extended Properties='Excel 12.0;HDR=Yes;IMEX=1'"
                        Dim Connection As New OleDb.OleDbConnection(ConnectionString)

                        Try
                            Dim Adapter As New OleDb.OleDbDataAdapter("SELECT * FROM [Hoja1$];", Connection)
                            Dim DataSet As New System.Data.DataSet

                            ' Loads the whole Hoja1 sheet, which becomes Tables(0) of the DataSet.
                            Adapter.Fill(DataSet, "[Hoja1$]")
                            Connection.Close()
                            ' Cleared so the Catch at 236 does not close an already closed
                            ' connection.
                            Connection = Nothing

                            ' Comenzamos a leer cada uno de los renglones de prestadores de servicios
                            For Each Renglón As System.Data.DataRow In DataSet.Tables(0).Rows
                                ' Uppercased to match the uppercased RFCs stored at 136.
                                Dim EmpleadoRFC As String = Renglón("EmpleadoRFC").ToString.ToUpper
                                Dim PercepcionesGravadas As Double = 0
                                ' Text that does not parse leaves the amount at 0 instead of
                                ' failing the load.
                                Double.TryParse(Renglón("PercepcionesGravadas"), PercepcionesGravadas)
                                Dim PercepcionesExentas As Double = 0
                                Double.TryParse(Renglón("PercepcionesExentas"), PercepcionesExentas)
                                Dim ClienteRFC As String = Renglón("ClienteRFC").ToString.ToUpper
                                Dim ClienteNombre As String = Renglón("ClienteNombre").ToString.ToUpper
                                Dim ClienteCUC As String = Renglón("ClienteCUC").ToString.ToUpper

                                ' Analizamos si existe actualmente el nodo asociado al empleado asociado, esto se hace
                                ' para que su agregue una relación hacia el prestador de servicios
                                For Each Renglón2 As Node In ctrCaptureGrid.Nodes
                                    ' Since grid RFCs are unique, a sheet row attaches to at most
                                    ' one employee. A sheet row whose employee RFC is not in the
                                    ' grid is ignored.
                                    If Renglón2.Cells(0).Text.ToUpper = EmpleadoRFC Then
                                        ' El renglón fue encontrado...
                                        Dim RenglónClienteNuevo As New Node(ClienteRFC, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda)
                                        ' Child rows reuse the parent's column layout (RFC, name,
                                        ' total, exempt, taxed, CUC) and get a translucent blue
                                        ' tint to tell them apart from employees.
                                        RenglónClienteNuevo.Style.BackColor = System.Drawing.Color.FromArgb(50, 100, 100, 255)

                                        RenglónClienteNuevo.Cells.Add(New Cell(ClienteNombre, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda))
                                        ' Amounts are stored as formatted text in the current
                                        ' culture and parsed back from Cells(n).Text by the
                                        ' validation loop and the save branch.
                                        RenglónClienteNuevo.Cells.Add(New Cell(FormatNumber(PercepcionesGravadas + PercepcionesExentas, , TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha))
                                        RenglónClienteNuevo.Cells.Add(New Cell(FormatNumber(PercepcionesExentas, , TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha))
                                        RenglónClienteNuevo.Cells.Add(New Cell(FormatNumber(PercepcionesGravadas, , TriState.UseDefault, TriState.UseDefault, TriState.UseDefault), EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalDerecha))
                                        RenglónClienteNuevo.Cells.Add(New Cell(ClienteCUC, EstructuraGlobal.AdvTreeEstilos.AlineaciónNormalIzquierda))

                                        Renglón2.Nodes.Add(RenglónClienteNuevo)
                                    End If
                                Next
                            Next

                            ' Obtuvimos a todos los clientes que fueron considerados por el prestador
                            ' de servicio, validamos que el calculo de los clientes no supere la cantidad
                            ' real de las percepciones del empleado y del resumen 

#Region " Validacion de topes "
                            ChangeNotificación("Analizando información...")
                            For Each RenglónEmpleado As Node In ctrCaptureGrid.Nodes
                                If RenglónEmpleado.Nodes.Count > 0 Then
                                    ' The cell text converts implicitly to Double, which reverses
                                    ' the FormatNumber formatting in the same culture.
                                    Dim TotalPercepciones As Double = RenglónEmpleado.Cells(2).Text
                                    Dim TotalExentas As Double = RenglónEmpleado.Cells(3).Text
                                    Dim TotalGravadas As Double = RenglónEmpleado.Cells(4).Text
                                    Dim TotalClientesPercepcion As Double = 0
                                    Dim TotalClienesExento As Double = 0
                                    Dim TotalClientesGravado As Double = 0

                                    For Each RenglónCliente As Node In RenglónEmpleado.Nodes
                                        TotalClientesPercepcion += RenglónCliente.Cells(2).Text
                                        TotalClienesExento += RenglónCliente.Cells(3).Text
                                        TotalClientesGravado += RenglónCliente.Cells(4).Text
                                    Next

                                    ' Any one of the three client sums exceeding the employee's
                                    ' figure flags the row. For example, employee total 10,000
                                    ' with clients 6,000 + 5,000 = 11,000 is tinted red and sets
                                    ' _ExistenErrores, which RunWorkerCompleted uses to show
                                    ' ctrEtiquetaError.
                                    If TotalClientesPercepcion > TotalPercepciones OrElse TotalClienesExento > TotalExentas OrElse TotalClientesGravado > TotalGravadas Then
                                        _ExistenErrores = True
                                        RenglónEmpleado.Style = New ElementStyle(ctrCaptureGrid.ForeColor, Drawing.Color.FromArgb(50, 255, 100, 100))
                                    End If
                                End If
                            Next
#End Region
                        Catch ex As Exception
                            ' Closes the connection if Fill failed, then rethrows to the outer
                            ' Catch, which records the exception in Argumentos.
                            If Connection IsNot Nothing Then Connection.Close()
                            Connection = Nothing
                            Throw ex
                        End Try
                    Else
                        ' With no spreadsheet, the grid keeps only employee rows and no rows are
                        ' flagged.
                        ChangeNotificación("No se han localizado prestadores de servicios...")
                    End If

#Region " Grabar Archivo "

                ' Builds both files from the current grid. Names have the form
                ' RFC-AF02-yyyyMM-complementaria.txt, and the client file adds a PS_ prefix.
                Case OperacionesEnum.GrabandoInformación

                    Dim NombreArchivo As String = VariablesGlobales.EstructuraGlobal.Licencia.RFC & "-" &
                                                  "AF02-" &
                                                  Format(ctrPeriodo.Value, "yyyyMM") & "-" & ctrComplementaria.Value & ".txt"
                    Dim NombreArchivoPS As String = "PS_" & VariablesGlobales.EstructuraGlobal.Licencia.RFC & "-" &
                                                    "AF02-" &
                                                    Format(ctrPeriodo.Value, "yyyyMM") & "-" & ctrComplementaria.Value & ".txt"

                    ' Maps the ctrTipo index 0 to 4 to a two-letter code. Any other index, such as
                    ' -1 for no selection, keeps NO.
                    Dim CaracterIdentificador As String = "NO"

                    Select Case ctrTipo.SelectedIndex
                        Case 0
                            CaracterIdentificador = "NO"
                        Case 1
                            CaracterIdentificador = "CO"
                        Case 2
                            CaracterIdentificador = "CF"
                        Case 3
                            CaracterIdentificador = "DI"
                        Case 4
                            CaracterIdentificador = "FI"
                    End Select

                    ' Index 0, 1 and 2 map to M, B and T, which are the same indexes
                    ' RunWorkerCompleted picks from the month span.
                    Dim Periodiocidad As String = "M"
                    Select Case ctrPeriodiocidad.SelectedIndex
                        Case 0
                            Periodiocidad = "M"
                        Case 1
                            Periodiocidad = "B"
                        Case 2
                            Periodiocidad = "T"
                    End Select

                    Dim Inserción As New System.Text.StringBuilder
                    Dim InserciónPS As New System.Text.StringBuilder
                    ' Set once any client row is written. It decides whether the PS_ file is
                    ' created at all.
                    Dim PrestadoresServicios As Boolean = False

                    ' Inserción general de Entidades y Servicios Federales

                    If ctrTipo.SelectedIndex = 1 Then
                        Inserción.AppendLine(String.Concat(ctrCUC.Text, "|", EstructuraGlobal.Licencia.RFC, "|", EstructuraGlobal.Licencia.Empresa, "|", "I|", ctrPresentación.Value.ToString("ddMMyyyy"), "|", CaracterIdentificador, "|", Periodiocidad, "|", ctrPeriodo.Value.ToString("yyyyMM"), "|", ctrFolioAnterior.Text, "|", ctrFechaAnterior.Value.ToString("ddMMyyyy")))
                        InserciónPS.AppendLine(String.Concat(ctrCUC.Text, "|", EstructuraGlobal.Licencia.RFC, "|", EstructuraGlobal.Licencia.Empresa, "|", "P|", ctrPresentación.Value.ToString("ddMMyyyy"), "|", CaracterIdentificador, "|", Periodiocidad, "|", ctrPeriodo.Value.ToString("yyyyMM"), "|", ctrFolioAnterior.Text, "|", ctrFechaAnterior.Value.ToString("ddMMyyyy")))
                    Else
                        Inserción.AppendLine(String.Concat(ctrCUC.Text, "|", EstructuraGlobal.Licencia.RFC, "|", EstructuraGlobal.Licencia.Empresa, "|", "I|", ctrPresentación.Value.ToString("ddMMyyyy"), "|", CaracterIdentificador, "|", Periodiocidad, "|", ctrPeriodo.Value.ToString("yyyyMM")))
                        InserciónPS.AppendLine(String.Concat(ctrCUC.Text, "|", EstructuraGlobal.Licencia.RFC, "|", EstructuraGlobal.Licencia.Empresa, "|", "P|", ctrPresentación.Value.ToString("ddMMyyyy"), "|", CaracterIdentificador, "|", Periodiocidad, "|", ctrPeriodo.Value.ToString("yyyyMM")))
                    End If

                    For Each Renglón As Node In ctrCaptureGrid.Nodes
                        Dim Régimen As String = "S"
                        ' Assumes every top-level row hosts the combo from 136, which is the only
                        ' place employee rows are created.
                        Select Case CType(Renglón.Cells(5).HostedControl, ComboBoxEx).SelectedIndex
                            Case 0 : Régimen = "S"
                            Case 1 : Régimen = "A"
                            Case 2 : Régimen = "O"
                        End Select

                        ' An employee without clients writes its full totals, formatted with two
                        ' decimals, to the main file.
                        If Renglón.Nodes.Count = 0 Then
                            Inserción.AppendLine(ctrCUC.Text & "|" & EstructuraGlobal.Licencia.RFC & "|" & EstructuraGlobal.Licencia.Empresa & "|" & Renglón.Cells(0).Text & "|" & Renglón.Cells(1).Text & "|" & Format(CDbl(Renglón.Cells(2).Text), "#0.00") & "|" & Format(CDbl(Renglón.Cells(3).Text), "#0.00") & "|" & Format(CDbl(Renglón.Cells(4).Text), "#0.00") & "|" & Régimen)
                        Else
                            ' Starts from the employee totals and subtracts each client's amounts,
                            ' so the main file keeps only the part not billed to clients.
                            Dim CPercepciones As Double = Renglón.Cells(2).Text
                            Dim CExentas As Double = Renglón.Cells(3).Text
                            Dim CGravadas As Double = Renglón.Cells(4).Text

                            ' Validamos si cuenta con proveedores de servicios
                            For Each RenglónCliente As Node In Renglón.Nodes
                                ' The line starts with the first 10 characters of the client's
                                ' CUC; a shorter or empty one is written whole. The régimen
                                ' written here is the employee's, not the client's.
                                InserciónPS.AppendLine(Microsoft.VisualBasic.Left(RenglónCliente.Cells(5).Text, 10) & "|" & RenglónCliente.Cells(0).Text & "|" & RenglónCliente.Cells(1).Text & "|" & Renglón.Cells(0).Text & "|" & Renglón.Cells(1).Text & "|" & Format(CDbl(RenglónCliente.Cells(2).Text), "#0.00") & "|" & Format(CDbl(RenglónCliente.Cells(3).Text), "#0.00") & "|" & Format(CDbl(RenglónCliente.Cells(4).Text), "#0.00") & "|" & Régimen)

                                CPercepciones -= RenglónCliente.Cells(2).Text
                                CExentas -= RenglónCliente.Cells(3).Text
                                CGravadas -= RenglónCliente.Cells(4).Text

                                ' Reached only when Nodes is non-empty, so an empty PS_ file is
                                ' never written.
                                PrestadoresServicios = True
                            Next

                            ' The remainder is written only while percepciones stay positive. For
                            ' example, total 10,000, exempt 4,000 and taxed 6,000 with one client
                            ' at 7,000, 3,000 and 4,000 leaves 3,000, 1,000 and 2,000. A client
                            ' equal to the full total leaves 0, so no main-file line is written.
                            If CPercepciones > 0 Then
                                Inserción.AppendLine(ctrCUC.Text & "|" & EstructuraGlobal.Licencia.RFC & "|" & EstructuraGlobal.Licencia.Empresa & "|" & Renglón.Cells(0).Text & "|" & Renglón.Cells(1).Text & "|" & Format(CPercepciones, "#0.00") & "|" & Format(CExentas, "#0.00") & "|" & Format(CGravadas, "#0.00") & "|" & Régimen)
                            End If
                        End If
                    Next

                    ' Grabamos el archivo en el directorio
                    System.IO.File.WriteAllText(System.IO.Path.Combine(_DirectorioActual, NombreArchivo), Inserción.ToString)

                    If PrestadoresServicios Then
                        ' WriteAllText replaces any existing file of the same name, as it also
                        ' does for the main file just above.
                        System.IO.File.WriteAllText(System.IO.Path.Combine(_DirectorioActual, NombreArchivoPS), InserciónPS.ToString)
                    End If
#End Region

            End Select

            ' Reached only if neither branch threw. e.Result is set on both paths, so
            ' RunWorkerCompleted can always read Argumentos instead of meeting a worker exception.
            Argumentos.OperaciónCorrecta = True
            e.Result = Argumentos
        Catch ex As Exception
            ' Any failure lands here, including the spreadsheet error rethrown at 238 and any grid
            ' access from either branch.
            Argumentos.Excepción = ex
            Argumentos.HasExcepción = True
            Argumentos.OperaciónCorrecta = False
            e.Result = Argumentos
        End Try
    End Sub

#End Region

#Region " RunWorkerCompleted "

    ''' <summary>
    ''' Completion handler. It reads the Argumentos that DoWork always placed in e.Result and
    ''' restores the UI. After a load it also sets the period and periodicity from the dates DoWork
    ''' gathered.
    ''' </summary>
    Private Sub ctrBackgroundWorker_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ctrBackgroundWorker.RunWorkerCompleted
        Dim Argumentos As Argumentos = e.Result

        If Argumentos.OperaciónCorrecta Then

            ' Marks the form unmodified only after a successful load or save.
            Modificado = False
            ChangeNotificación("Listo...")
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Select Case Argumentos.Operación
                Case OperacionesEnum.CargandoInformación

                    ' Asignamos el periodo utilizado habitualmente 
                    ctrPeriodo.Value = _InicioPeriodo

                    ' Mandamos a establecer de manera automatica la periodicidad para el proceso
                    Select Case Math.Abs(DateDiff(DateInterval.Month, _InicioPeriodo, _FinalPeriodo))
                        ' DateDiff counts month boundaries crossed. A start and end in the same
                        ' month give 0 (M), adjacent months give 1 (B), and a wider span gives T.
                        Case 0
                            ctrPeriodiocidad.SelectedIndex = 0
                        Case 1
                            ctrPeriodiocidad.SelectedIndex = 1
                        Case Else
                            ctrPeriodiocidad.SelectedIndex = 2
                    End Select

                    ' Totals are recalculated only when rows exist; otherwise the counters are set
                    ' back to zero directly.
                    If ctrCaptureGrid.Nodes.Count > 0 Then
                        ActualizaTotales()
                        ctrCaptureGrid.SelectedNode = ctrCaptureGrid.Nodes(0)
                    Else
                        ctrEmpleados.Value = 0
                        ctrPercepciones.Value = 0
                        ctrExentas.Value = 0
                        ctrGravadas.Value = 0

                        ctrPercepcionesPropios.Value = 0
                        ctrExentasPropios.Value = 0
                        ctrGravadasPropios.Value = 0

                        ctrPercepcionesPS.Value = 0
                        ctrExentasPS.Value = 0
                        ctrGravadasPS.Value = 0
                    End If

                    ' Shows the error label if any employee was tinted by the cap validation.
                    ctrEtiquetaError.Visible = _ExistenErrores

                    ' Calls the same handler a CUC edit would trigger, passing ctrCUC as sender
                    ' and empty event arguments.
                    ctrControles_TextChanged(ctrCUC, System.EventArgs.Empty)
                    ' Expands every employee so its client child rows are visible right after
                    ' loading.
                    ctrCaptureGrid.ExpandAll()
                    ctrCaptureGrid.Focus()

                Case OperacionesEnum.GrabandoInformación

            End Select

        ElseIf Argumentos.HasExcepción Then
            ' On failure the UI is unlocked as on success, but Modificado is left unchanged. If
            ' neither flag is set, nothing happens.
            ChangeNotificación("Listo...")
            ChangeProgresoControl(False, True)
            DesbloquearControles(True)

            Me.Cursor = Cursors.Default

        End If
    End Sub

#End Region


#End Region

#Region " Dispose "

    ''' <summary>
    ''' Disposes the designer's components container, then the base form. The Finally lets the base
    ''' dispose run even if a component throws.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

End Class
End Namespace
