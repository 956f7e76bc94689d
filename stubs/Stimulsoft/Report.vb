' Stand-in for the Stimulsoft Reports engine (Stimulsoft.Report.StiReport and its options), written from
' what ZenriTor.JALRINIX (007) and ZenriTor (008) call. A report here is its definition (pages, data
' sources, relations, variables), the data registered with RegData, and, once rendered, a copy of that
' data as tables. The definition is stored as XML by SaveToString and read back by LoadFromString / Load:
'   <StiReport ScriptLanguage="VB"><Pages><Page Name= Dashboard= PaperSize= Style=><Watermark .../></Page></Pages>
'   <DataSources><DataSource Name= Alias= NameInSource=><Column Name= Type=/></DataSource></DataSources>
'   <Relations><Relation .../></Relations><Variables><Variable Category= Name= Type= Value=/></Variables></StiReport>
' Render copies every registered table (data sources of the definition first), row by row, raising Rendering;
' IsStopped ends it early. ExportDocument(Pdf) writes the rendered tables as a PDF text table. The viewer
' (Viewer.vb) shows them in a grid; the designer (Design.vb) shows and edits the definition.
Imports System.Globalization
Imports System.Xml.Linq
Imports Stimulsoft.Report.Components
Imports Stimulsoft.Report.Dictionary

Namespace Stimulsoft.Report

    Public Enum StiReportLanguageType
        CSharp
        VB
    End Enum

    Public Enum StiExportFormat
        Pdf
    End Enum

    Public Class StiReport

        Public Sub New()
            Pages.Add(New StiPage With {.Name = "Page1"})
            Dictionary = New StiDictionary(Me)
        End Sub

        Public ReadOnly Property Pages As New List(Of StiPage)
        Public ReadOnly Property Dictionary As StiDictionary
        Public Property ScriptLanguage As StiReportLanguageType = StiReportLanguageType.CSharp

        ''' <summary>Datos registrados con RegData: nombre → tabla, en el orden de registro.</summary>
        Friend ReadOnly DataStore As New List(Of KeyValuePair(Of String, DataTable))
        ''' <summary>Tablas producidas por Render (Nothing mientras no se ha generado).</summary>
        Friend Renderizadas As List(Of DataTable)
        ''' <summary>Se produce al terminar Render (en el hilo que lo llamó).</summary>
        Friend Event Renderizado As EventHandler

        ''' <summary>Un reporte nuevo cuya página es un tablero (dashboard).</summary>
        Public Shared Function CreateNewDashboard() As StiReport
            Dim Reporte As New StiReport
            Reporte.Pages.Clear()
            Reporte.Pages.Add(New Stimulsoft.Dashboard.Components.StiDashboard With {.Name = "Dashboard1"})
            Return Reporte
        End Function

#Region "Definición"
        ''' <summary>Lee una definición guardada por SaveToString; un texto que no lo es lanza una excepción.</summary>
        Public Sub LoadFromString(reportStr As String)
            Dim Raíz As XElement
            Try
                Raíz = XElement.Parse(reportStr)
            Catch ex As Exception
                Throw New FormatException("El texto no es una definición de reporte.", ex)
            End Try
            If Raíz.Name.LocalName <> "StiReport" Then Throw New FormatException("El texto no es una definición de reporte.")

            Pages.Clear()
            Dictionary.Variables.Clear()
            Dictionary.DataSources.Clear()
            Dictionary.Relations.Clear()
            Renderizadas = Nothing
            [Enum].TryParse(CStr(Raíz.Attribute("ScriptLanguage")), ScriptLanguage)

            For Each Página As XElement In Raíz.Elements("Pages").Elements("Page")
                Dim Nueva As StiPage
                If CStr(Página.Attribute("Dashboard")) = "true" Then
                    Nueva = New Stimulsoft.Dashboard.Components.StiDashboard With {.Style = CInt(Página.Attribute("Style"))}
                Else
                    Nueva = New StiPage
                End If
                Nueva.Name = CStr(Página.Attribute("Name"))
                [Enum].TryParse(CStr(Página.Attribute("PaperSize")), Nueva.PaperSize)
                Dim Marca As XElement = Página.Element("Watermark")
                If Marca IsNot Nothing Then
                    Nueva.Watermark.Enabled = CStr(Marca.Attribute("Enabled")) = "true"
                    Nueva.Watermark.Text = CStr(Marca.Attribute("Text"))
                    Nueva.Watermark.Angle = Single.Parse(CStr(Marca.Attribute("Angle")), CultureInfo.InvariantCulture)
                    Nueva.Watermark.Font = New Font(CStr(Marca.Attribute("FontName")), Single.Parse(CStr(Marca.Attribute("FontSize")), CultureInfo.InvariantCulture))
                End If
                Pages.Add(Nueva)
            Next
            If Pages.Count = 0 Then Pages.Add(New StiPage With {.Name = "Page1"})

            For Each Origen As XElement In Raíz.Elements("DataSources").Elements("DataSource")
                Dim Fuente As New StiDataSource With {.Name = CStr(Origen.Attribute("Name")), .Alias = CStr(Origen.Attribute("Alias")), .NameInSource = CStr(Origen.Attribute("NameInSource"))}
                For Each Columna As XElement In Origen.Elements("Column")
                    Fuente.Columns.Add(New KeyValuePair(Of String, String)(CStr(Columna.Attribute("Name")), CStr(Columna.Attribute("Type"))))
                Next
                Dictionary.DataSources.Add(Fuente)
            Next

            For Each Relación As XElement In Raíz.Elements("Relations").Elements("Relation")
                Dictionary.Relations.Add(New StiDataRelation With {
                    .Name = CStr(Relación.Attribute("Name")), .Alias = CStr(Relación.Attribute("Alias")),
                    .NameInSource = CStr(Relación.Attribute("NameInSource")), .Active = CStr(Relación.Attribute("Active")) = "true",
                    .ParentSource = Dictionary.DataSources.Buscar(CStr(Relación.Attribute("Parent"))),
                    .ChildSource = Dictionary.DataSources.Buscar(CStr(Relación.Attribute("Child"))),
                    .ParentColumns = CStr(Relación.Attribute("ParentColumns")).Split(";"c),
                    .ChildColumns = CStr(Relación.Attribute("ChildColumns")).Split(";"c)})
            Next

            For Each Variable As XElement In Raíz.Elements("Variables").Elements("Variable")
                Dim Tipo As Type = Type.GetType(CStr(Variable.Attribute("Type")), False)
                Dim Valor As Object = If(Variable.Attribute("Value") Is Nothing, Nothing, CObj(CStr(Variable.Attribute("Value"))))
                If Valor IsNot Nothing AndAlso Tipo IsNot Nothing AndAlso Tipo IsNot GetType(String) AndAlso GetType(IConvertible).IsAssignableFrom(Tipo) Then
                    Valor = Convert.ChangeType(Valor, Tipo, CultureInfo.InvariantCulture)
                End If
                Dictionary.Variables.Add(CStr(Variable.Attribute("Category")), CStr(Variable.Attribute("Name")), Valor)
            Next
        End Sub

        ''' <summary>Lee una definición guardada como bytes (UTF-8); sin bytes deja un reporte en blanco.</summary>
        Public Sub Load(bytes As Byte())
            If bytes Is Nothing OrElse bytes.Length = 0 Then
                Dim Blanco As New StiReport
                LoadFromString(Blanco.SaveToString)
                Return
            End If
            LoadFromString(Text.Encoding.UTF8.GetString(bytes))
        End Sub

        ''' <summary>La definición del reporte como texto XML.</summary>
        Public Function SaveToString() As String
            Dim Raíz As New XElement("StiReport", New XAttribute("ScriptLanguage", ScriptLanguage.ToString))
            Dim Nodo As New XElement("Pages")
            For Each Página As StiPage In Pages
                Dim Elemento As New XElement("Page", New XAttribute("Name", If(Página.Name, "")),
                                             New XAttribute("Dashboard", If(Página.IsDashboard, "true", "false")),
                                             New XAttribute("PaperSize", Página.PaperSize.ToString))
                If Página.IsDashboard Then Elemento.Add(New XAttribute("Style", DirectCast(Página, Stimulsoft.Dashboard.Components.StiDashboard).Style))
                With Página.Watermark
                    Elemento.Add(New XElement("Watermark", New XAttribute("Enabled", If(.Enabled, "true", "false")), New XAttribute("Text", If(.Text, "")),
                                              New XAttribute("Angle", .Angle.ToString(CultureInfo.InvariantCulture)),
                                              New XAttribute("FontName", .Font.Name), New XAttribute("FontSize", .Font.Size.ToString(CultureInfo.InvariantCulture))))
                End With
                Nodo.Add(Elemento)
            Next
            Raíz.Add(Nodo)

            Nodo = New XElement("DataSources")
            For Each Fuente As StiDataSource In Dictionary.DataSources
                Dim Elemento As New XElement("DataSource", New XAttribute("Name", If(Fuente.Name, "")), New XAttribute("Alias", If(Fuente.Alias, "")),
                                             New XAttribute("NameInSource", If(Fuente.NameInSource, "")))
                For Each Columna In Fuente.Columns
                    Elemento.Add(New XElement("Column", New XAttribute("Name", Columna.Key), New XAttribute("Type", If(Columna.Value, ""))))
                Next
                Nodo.Add(Elemento)
            Next
            Raíz.Add(Nodo)

            Nodo = New XElement("Relations")
            For Each Relación As StiDataRelation In Dictionary.Relations
                Nodo.Add(New XElement("Relation", New XAttribute("Name", If(Relación.Name, "")), New XAttribute("Alias", If(Relación.Alias, "")),
                                      New XAttribute("NameInSource", If(Relación.NameInSource, "")), New XAttribute("Active", If(Relación.Active, "true", "false")),
                                      New XAttribute("Parent", If(Relación.ParentSource?.Name, "")), New XAttribute("Child", If(Relación.ChildSource?.Name, "")),
                                      New XAttribute("ParentColumns", String.Join(";", If(Relación.ParentColumns, New String() {}))),
                                      New XAttribute("ChildColumns", String.Join(";", If(Relación.ChildColumns, New String() {})))))
            Next
            Raíz.Add(Nodo)

            Nodo = New XElement("Variables")
            For Each Variable As StiVariable In Dictionary.Variables
                Dim Elemento As New XElement("Variable", New XAttribute("Category", If(Variable.Category, "")), New XAttribute("Name", Variable.Name))
                If Variable.Value IsNot Nothing Then
                    Elemento.Add(New XAttribute("Type", Variable.Value.GetType.FullName),
                                 New XAttribute("Value", Convert.ToString(Variable.Value, CultureInfo.InvariantCulture)))
                End If
                Nodo.Add(Elemento)
            Next
            Raíz.Add(Nodo)
            Return Raíz.ToString
        End Function
#End Region

#Region "Datos"
        ''' <summary>Registra la tabla con su propio nombre.</summary>
        Public Sub RegData(dataTable As DataTable)
            RegData(dataTable.TableName, dataTable)
        End Sub

        ''' <summary>Registra la tabla con el nombre dado (reemplaza la que tuviera ese nombre).</summary>
        Public Sub RegData(name As String, dataTable As DataTable)
            For i As Integer = 0 To DataStore.Count - 1
                If String.Equals(DataStore(i).Key, name, StringComparison.OrdinalIgnoreCase) Then
                    DataStore(i) = New KeyValuePair(Of String, DataTable)(name, dataTable)
                    Return
                End If
            Next
            DataStore.Add(New KeyValuePair(Of String, DataTable)(name, dataTable))
        End Sub
#End Region

#Region "Generación"
        ''' <summary>El reporte compilado (este mismo, tras Compile).</summary>
        Public ReadOnly Property CompiledReport As StiReport
        ''' <summary>Página antes de la cual se detiene la generación (0: ninguna).</summary>
        Public Property StopBeforePage As Integer
        ''' <summary>Puesto en True durante Render, lo termina tras el renglón en curso.</summary>
        Public Property IsStopped As Boolean
        ''' <summary>Avance de Render, de 0 a 100.</summary>
        Public ReadOnly Property ProgressOfRendering As Integer
        ''' <summary>Qué está haciendo Render.</summary>
        Public ReadOnly Property StatusString As String = ""
        ''' <summary>Se produce mientras Render avanza (cada punto de avance).</summary>
        Public Event Rendering As EventHandler

        ''' <summary>Comprueba la definición (cada relación une fuentes del diccionario) y deja listo el reporte compilado.</summary>
        Public Sub Compile()
            For Each Relación As StiDataRelation In Dictionary.Relations
                If Relación.ParentSource Is Nothing OrElse Relación.ChildSource Is Nothing Then
                    Throw New InvalidOperationException("La relación '" & Relación.Name & "' no une dos fuentes de datos.")
                End If
            Next
            _CompiledReport = Me
        End Sub

        ''' <summary>Genera el reporte: copia cada tabla registrada, renglón por renglón.</summary>
        Public Sub Render(showProgress As Boolean)
            IsStopped = False
            _ProgressOfRendering = 0
            Dim Orden As New List(Of KeyValuePair(Of String, DataTable))
            For Each Fuente As StiDataSource In Dictionary.DataSources
                For Each Dato In DataStore
                    If String.Equals(Dato.Key, Fuente.NameInSource, StringComparison.OrdinalIgnoreCase) AndAlso Not Orden.Exists(Function(o) o.Value Is Dato.Value) Then
                        Orden.Add(New KeyValuePair(Of String, DataTable)(If(String.IsNullOrEmpty(Fuente.Alias), Dato.Key, Fuente.Alias), Dato.Value))
                    End If
                Next
            Next
            For Each Dato In DataStore
                If Not Orden.Exists(Function(o) o.Value Is Dato.Value) Then Orden.Add(Dato)
            Next

            Dim Total As Integer = Math.Max(1, Orden.Sum(Function(o) o.Value.Rows.Count))
            Dim Hechos As Integer = 0
            Dim Resultado As New List(Of DataTable)
            For Each Dato In Orden
                _StatusString = "Generando " & Dato.Key
                Dim Copia As DataTable = Dato.Value.Clone()
                Copia.TableName = Dato.Key
                Resultado.Add(Copia)
                For Each Renglón As DataRow In Dato.Value.Rows
                    If IsStopped Then Exit For
                    Copia.ImportRow(Renglón)
                    Hechos += 1
                    Dim Avance As Integer = CInt(Hechos * 100L \ Total)
                    If Avance <> _ProgressOfRendering Then
                        _ProgressOfRendering = Avance
                        RaiseEvent Rendering(Me, EventArgs.Empty)
                    End If
                Next
                If IsStopped Then Exit For
            Next
            _ProgressOfRendering = 100
            _StatusString = ""
            RaiseEvent Rendering(Me, EventArgs.Empty)
            Renderizadas = Resultado
            RaiseEvent Renderizado(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Tablas para mostrar o exportar: las generadas, o las registradas si aún no se genera.</summary>
        Friend Function TablasParaMostrar() As List(Of DataTable)
            If Renderizadas IsNot Nothing Then Return Renderizadas
            Dim Tablas As New List(Of DataTable)
            For Each Dato In DataStore
                Tablas.Add(Dato.Value)
            Next
            Return Tablas
        End Function

        ''' <summary>Exporta el reporte generado (lo genera si hace falta) al archivo.</summary>
        Public Sub ExportDocument(exportFormat As StiExportFormat, file As String, settings As Export.StiPdfExportSettings)
            If Renderizadas Is Nothing Then Render(False)
            Select Case exportFormat
                Case StiExportFormat.Pdf
                    Export.DocumentoPdf.Escribir(Me, file)
            End Select
        End Sub
#End Region

    End Class

    ''' <summary>Opciones globales del motor, el visor y el diseñador.</summary>
    Public NotInheritable Class StiOptions
        Private Sub New()
        End Sub

        Public NotInheritable Class Appearance
            Private Sub New()
            End Sub
            Public Shared Property ShowTooltipsHelp As Boolean = True
            Public Shared Property ShowFormsHelp As Boolean = True
            Public Shared Property ShowFormsHints As Boolean = True
        End Class

        Public NotInheritable Class Viewer
            Private Sub New()
            End Sub
            Public Shared Property ShowHyperlinkToolTip As Boolean = True
            Public Shared Property ShowSuperToolTip As Boolean = True
        End Class

        Public NotInheritable Class Designer
            Private Sub New()
            End Sub
            Public Shared Property ShowSuperToolTip As Boolean = True
            Public Shared Property ShowEventsTab As Boolean
            Public Shared Property CodeTabVisible As Boolean
            Public Shared Property DesignerSpecification As Stimulsoft.Base.StiDesignerSpecification
        End Class
    End Class

    ''' <summary>Funciones propias que los reportes pueden usar; el diseñador las lista por categoría.</summary>
    Public NotInheritable Class StiFunctions
        Private Sub New()
        End Sub

        Friend Class Función
            Public Category, FunctionName, Description, JsFunction, ReturnDescription As String
            Public TypeOfFunction, ReturnType As Type
            Public ArgumentTypes As Type()
            Public ArgumentNames, ArgumentDescriptions As String()
        End Class

        ''' <summary>Funciones registradas: "categoría.nombre" → función.</summary>
        Friend Shared ReadOnly Registradas As New Dictionary(Of String, Función)

        ''' <summary>Registra (o reemplaza) la función de la categoría.</summary>
        Public Shared Sub AddFunction(category As String, functionName As String, description As String, jsFunction As String,
                                      typeOfFunction As Type, returnType As Type, returnDescription As String,
                                      argumentTypes As Type(), argumentNames As String(), argumentDescriptions As String())
            If argumentTypes.Length <> argumentNames.Length OrElse argumentNames.Length <> argumentDescriptions.Length Then
                Throw New ArgumentException("La función '" & functionName & "' no tiene un nombre y una descripción por argumento.")
            End If
            SyncLock Registradas
                Registradas(category & "." & functionName) = New Función With {
                    .Category = category, .FunctionName = functionName, .Description = description, .JsFunction = jsFunction,
                    .TypeOfFunction = typeOfFunction, .ReturnType = returnType, .ReturnDescription = returnDescription,
                    .ArgumentTypes = argumentTypes, .ArgumentNames = argumentNames, .ArgumentDescriptions = argumentDescriptions}
            End SyncLock
        End Sub
    End Class

End Namespace
