' Stand-in for the Stimulsoft report designer (Stimulsoft.Report.Design), as ZenriTor.JALRINIX (007)
' uses it: StiDesignerControl with its Report, a child "StiQatDiagramDesigner" (here the tree of the
' report: pages, data sources with their columns, relations, variables and the registered functions)
' and a property grid where the selected page, watermark, data source or variable is edited. With
' ShowMainMenu it has a File menu whose entries follow StiMainMenuService / StiStandardToolbarService:
' new report, new dashboard, open and save as (definition files), preview (renders into a viewer).
' Setting Report synchronizes its dictionary with the registered data, as the designer shows it.
Imports Stimulsoft.Report.Components
Imports Stimulsoft.Report.Dictionary

Namespace Stimulsoft.Report.Design

    Public NotInheritable Class StiDesigner
        Private Sub New()
        End Sub
        ''' <summary>No preguntar si se guarda el reporte al cerrar el diseñador.</summary>
        Public Shared Property DontAskSaveReport As Boolean
    End Class

    ''' <summary>Entradas visibles del menú Archivo del diseñador.</summary>
    Public Class StiMainMenuService
        Private Shared ReadOnly Servicio As New StiMainMenuService
        Public Shared Function GetService() As StiMainMenuService
            Return Servicio
        End Function
        Public Property ShowFileDashboardNew As Boolean = True
        Public Property ShowFileReportNew As Boolean = True
        ''' <summary>
        ''' Of the File flags here, OnLoad reads only ShowFileReportNew, ShowFileDashboardNew and
        ''' ShowFileReportSaveAs. ShowFileReportSave, the page open and save-as flags, ShowFileExit,
        ''' the Tools flags and ShowHelp hide nothing in this stub. Its File menu has no Save, page
        ''' or Exit entries at all, unlike the Stimulsoft designer, which offers them and hides each
        ''' one by its flag.
        ''' </summary>
        Public Property ShowFileReportSave As Boolean = True
        Public Property ShowFilePageSaveAs As Boolean = True
        Public Property ShowFileReportSaveAs As Boolean = True
        Public Property ShowFilePageOpen As Boolean = True
        Public Property ShowFileExit As Boolean = True
        Public Property ShowToolsPagesManager As Boolean = True
        Public Property ShowToolsDataStore As Boolean = True
        Public Property ShowToolsServicesConfigurator As Boolean = True
        Public Property ShowHelp As Boolean = True
    End Class

    Public Class StiDesignerControl
        Inherits UserControl

        Private ReadOnly Árbol As New TreeView With {.Name = "StiQatDiagramDesigner", .Dock = DockStyle.Fill, .HideSelection = False}
        Private ReadOnly Propiedades As New PropertyGrid With {.Name = "propertyGrid", .Dock = DockStyle.Right, .Width = 280, .ToolbarVisible = False}
        Private ReadOnly Menú As New MenuStrip With {.Name = "mainMenu", .Visible = False}
        Private _Report As StiReport

        Public Sub New()
            Controls.Add(Árbol)
            Controls.Add(Propiedades)
            Controls.Add(Menú)
            AddHandler Árbol.AfterSelect, Sub(s, e) Propiedades.SelectedObject = e.Node.Tag
            AddHandler Propiedades.PropertyValueChanged, Sub(s, e) LlenarÁrbol()
        End Sub

        Public Property ShowMainMenu As Boolean
        Public Property ShowToolbarDockStyle As Boolean
        Public Property ShowToolbarTextFormat As Boolean
        Public Property ShowToolbarTools As Boolean

        ''' <summary>El reporte que se diseña.</summary>
        Public Property Report As StiReport
            Get
                Return _Report
            End Get
            Set(value As StiReport)
                _Report = value
                If _Report IsNot Nothing Then _Report.Dictionary.Synchronize()
                LlenarÁrbol()
            End Set
        End Property

        Protected Overrides Sub OnLoad(e As EventArgs)
            MyBase.OnLoad(e)
            Dim Archivo As New ToolStripMenuItem("Archivo")
            Dim Menús = StiMainMenuService.GetService()
            Dim Barra = Toolbars.StiStandardToolbarService.GetService()
            If Menús.ShowFileReportNew AndAlso Barra.ShowReportNew Then Archivo.DropDownItems.Add("Nuevo reporte", Nothing, Sub() Nuevo(New StiReport))
            If Menús.ShowFileDashboardNew AndAlso Barra.ShowDashboardNew Then Archivo.DropDownItems.Add("Nuevo tablero", Nothing, Sub() Nuevo(StiReport.CreateNewDashboard()))
            If Barra.ShowReportOpen Then Archivo.DropDownItems.Add("Abrir...", Nothing, Sub() Abrir())
            If Menús.ShowFileReportSaveAs Then Archivo.DropDownItems.Add("Guardar como...", Nothing, Sub() GuardarComo())
            If Barra.ShowReportPreview Then Archivo.DropDownItems.Add("Vista previa", Nothing, Sub() VistaPrevia())
            Menú.Items.Add(Archivo)
            Menú.Visible = ShowMainMenu
            Dim Parámetros = Stimulsoft.Controls.Win.DotNetBar.StyleManager.MetroColorGeneratorParameters
            If Parámetros IsNot Nothing AndAlso Not Parámetros.CanvasColor.IsEmpty Then Árbol.BackColor = Parámetros.CanvasColor
        End Sub

        ' Un reporte nuevo conserva los datos registrados del actual.
        Private Sub Nuevo(Reporte As StiReport)
            If _Report IsNot Nothing Then
                For Each Dato In _Report.DataStore
                    Reporte.RegData(Dato.Key, Dato.Value)
                Next
                For Each Variable As StiVariable In _Report.Dictionary.Variables
                    Reporte.Dictionary.Variables.Add(Variable.Category, Variable.Name, Variable.Value)
                Next
            End If
            Report = Reporte
        End Sub

        Private Sub Abrir()
            Using Diálogo As New OpenFileDialog With {.Filter = "Reportes (*.mrt)|*.mrt|Todos (*.*)|*.*"}
                If Diálogo.ShowDialog(Me) <> DialogResult.OK Then Return
                _Report.LoadFromString(IO.File.ReadAllText(Diálogo.FileName))
                Report = _Report
            End Using
        End Sub

        Private Sub GuardarComo()
            Using Diálogo As New SaveFileDialog With {.Filter = "Reportes (*.mrt)|*.mrt", .DefaultExt = "mrt"}
                If Diálogo.ShowDialog(Me) = DialogResult.OK Then IO.File.WriteAllText(Diálogo.FileName, _Report.SaveToString)
            End Using
        End Sub

        Private Sub VistaPrevia()
            _Report.Render(False)
            Using Ventana As New Form With {.Text = "Vista previa", .Size = New Size(800, 600), .StartPosition = FormStartPosition.CenterParent}
                Ventana.Controls.Add(New Viewer.StiViewerControl With {.Dock = DockStyle.Fill, .Report = _Report})
                Ventana.ShowDialog(Me)
            End Using
        End Sub

        Private Sub LlenarÁrbol()
            Árbol.BeginUpdate()
            Árbol.Nodes.Clear()
            If _Report IsNot Nothing Then
                Dim Nodo As TreeNode = Árbol.Nodes.Add("Páginas")
                For Each Página As StiPage In _Report.Pages
                    Dim Hijo As TreeNode = Nodo.Nodes.Add(If(Página.IsDashboard, "Tablero ", "Página ") & Página.Name)
                    Hijo.Tag = Página
                    Hijo.Nodes.Add(New TreeNode("Marca de agua") With {.Tag = Página.Watermark})
                Next
                Nodo = Árbol.Nodes.Add("Fuentes de datos")
                For Each Fuente As StiDataSource In _Report.Dictionary.DataSources
                    Dim Hijo As TreeNode = Nodo.Nodes.Add(Fuente.Alias)
                    Hijo.Tag = Fuente
                    For Each Columna In Fuente.Columns
                        Hijo.Nodes.Add(Columna.Key & " (" & Columna.Value & ")")
                    Next
                Next
                Nodo = Árbol.Nodes.Add("Relaciones")
                For Each Relación As StiDataRelation In _Report.Dictionary.Relations
                    Nodo.Nodes.Add(New TreeNode(Relación.Name & ": " & Relación.ParentSource?.Alias & " → " & Relación.ChildSource?.Alias) With {.Tag = Relación})
                Next
                Nodo = Árbol.Nodes.Add("Variables")
                For Each Grupo In _Report.Dictionary.Variables.GroupBy(Function(v) v.Category)
                    Dim Categoría As TreeNode = Nodo.Nodes.Add(Grupo.Key)
                    For Each Variable As StiVariable In Grupo
                        Categoría.Nodes.Add(New TreeNode(Variable.ToString) With {.Tag = Variable})
                    Next
                Next
                Nodo = Árbol.Nodes.Add("Funciones")
                SyncLock StiFunctions.Registradas
                    For Each Función In StiFunctions.Registradas.Values
                        Nodo.Nodes.Add(Función.Category & "." & Función.FunctionName & "(" & String.Join(", ", Función.ArgumentNames) & "): " & Función.Description)
                    Next
                End SyncLock
                Árbol.Nodes(0).ExpandAll()
                Árbol.Nodes(1).Expand()
            End If
            Árbol.EndUpdate()
        End Sub
    End Class

End Namespace

Namespace Stimulsoft.Report.Design.Toolbars

    ''' <summary>Botones visibles de la barra estándar del diseñador.</summary>
    Public Class StiStandardToolbarService
        Private Shared ReadOnly Servicio As New StiStandardToolbarService
        Public Shared Function GetService() As StiStandardToolbarService
            Return Servicio
        End Function
        Public Property ShowReportNew As Boolean = True
        Public Property ShowReportOpen As Boolean = True
        ''' <summary>
        ''' ShowReportSave is never read in this stub, which builds no Save entry. In Stimulsoft it
        ''' shows or hides the standard toolbar's Save button.
        ''' </summary>
        Public Property ShowReportSave As Boolean = True
        Public Property ShowReportPreview As Boolean = True
        Public Property ShowDashboardNew As Boolean = True
    End Class

End Namespace
