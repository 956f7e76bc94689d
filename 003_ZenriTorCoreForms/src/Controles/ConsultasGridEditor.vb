' Provides a designer control for building a ConsultasGrid layout. The user picks columns from a
' DataTable, orders them, and edits each column's SpecialColumn definition and the query's general
' settings in two property grids. RegistrarDatos must run first: it fills the available list, and
' both adding a column and loading XML read that list's DataColumn tags. Every edit ends in
' RegenerarColumnas, which rebuilds _ColumnasEspeciales in list order and rebinds the preview grid
' to _Datos, and then Changed is raised. ConsultaXML saves this state to XML text and loads it
' back using the same attribute names on both sides.
Imports ZenriTor.Core.Funciones

Namespace Controles
<System.Drawing.ToolboxBitmap("C:\ZenriTor\Core\2020\ZenriTor.Core.Forms\ToolBoxBitmaps\ConsultasGridEditor.bmp")>
Public Class ConsultasGridEditor

#Region "Propiedades y métodos"

    ''' <summary>
    ''' One instance is used throughout. The general property grid edits it, the ConsultaXML setter
    ''' writes into it, and Propiedades_PropertyValueChanged copies it onto ctrConsultaGrid. It is
    ''' never replaced, so the grid and the XML code always share the same object.
    ''' </summary>
    Private _PropiedadesGenerales As New PropiedadesGenerales()              'Este objeto guarda lass propiedades generales.

    ''' <summary>
    ''' Property bag shown in ctrPropiedadesGenerales. The Category and Description attributes
    ''' control how the grid groups it and what its help text says. GeneraConsultaXML writes each
    ''' property as an attribute of the "Consulta" node. The defaults show totals, freeze nothing,
    ''' and sort ascending with no column and no filter.
    ''' </summary>
    Public Class PropiedadesGenerales

        <System.ComponentModel.Category("ZenriTor")> <System.ComponentModel.Description("Devuelve o establece si se debe mostrar la sección de totales de la consulta.")> _
        Public Property MostrarTotales() As Boolean = True

        ''' <summary>
        ''' UShort keeps the frozen column and row counts in 0 to 65535, so the property grid cannot
        ''' accept a negative count.
        ''' </summary>
        <System.ComponentModel.Category("ZenriTor")> <System.ComponentModel.Description("Devuelve o establece el número de columnas estáticas de la consulta.")> _
        Public Property ColumnasEstáticas() As UShort = 0

        <System.ComponentModel.Category("ZenriTor")> <System.ComponentModel.Description("Devuelve o establece el número de filas estáticas de la consulta.")> _
        Public Property FilasEstáticas() As UShort = 0

        <System.ComponentModel.Category("ZenriTor")> <System.ComponentModel.Description("Devuelve o establece el filtro de la consulta. Ejemplo: NombreColumna = Valor")> _
        Public Property Filtro() As String = ""

        <System.ComponentModel.Category("ZenriTor")> <System.ComponentModel.Description("Devuelve o establece el nombre de la columna ordenada al inicio de la consulta.")> _
        Public Property ColumnaOrdenada() As String = ""

        <System.ComponentModel.Category("ZenriTor")> <System.ComponentModel.Description("Devuelve o establece el la dirección del ordenamiento al inicio de la consulta.")> _
        Public Property DirecciónOrdenamiento() As DevComponents.AdvTree.eSortDirection = DevComponents.AdvTree.eSortDirection.Ascending

    End Class

    ''' <summary>
    ''' The table passed to RegistrarDatos, including the calculated column added there. It stays
    ''' Nothing until that call, so RegenerarColumnas binds Nothing before then.
    ''' </summary>
    Private _Datos As DataTable                                             'Contendrá los datos.
    ''' <summary>
    ''' The same list instance is passed to InicializaColumnas in Me_Load and in RegenerarColumnas.
    ''' It is cleared and refilled in place, and its order always matches the order of the
    ''' selected-columns list.
    ''' </summary>
    Private _ColumnasEspeciales As New List(Of ConsultasGrid.SpecialColumn) 'Contendrá la definición de las columnas especiales.

    ''' <summary>
    ''' Raised after a column is added, removed or moved, and after any property change in either
    ''' grid. Loading ConsultaXML also raises it once, through its direct call to
    ''' Propiedades_PropertyValueChanged.
    ''' </summary>
    Public Event Changed(sender As Object)

    <System.ComponentModel.Category("ZenriTor")> <System.ComponentModel.Description("Devuelve el control correspondiente al grid de la consulta.")> _
    Public ReadOnly Property ConsultaGrid() As ConsultasGrid
        Get
            ' Exposes the internal preview grid so a host can read or configure it directly.
            Return ctrConsultaGrid
        End Get
    End Property

    <System.ComponentModel.Category("ZenriTor")> <System.ComponentModel.Description("Devuelve o establece el esquema de colores de los tabuladores del control.")> _
    Public Property TabuladorColorScheme() As DevComponents.DotNetBar.TabColorScheme
        Get
            Return ctrTabControlPropiedades.ColorScheme
        End Get
        Set(value As DevComponents.DotNetBar.TabColorScheme)
            ctrTabControlPropiedades.ColorScheme = value
        End Set
    End Property

    <System.ComponentModel.Category("ZenriTor")> <System.ComponentModel.Description("Devuelve o establece el color de fondo de los items.")> _
    Public Property ItemsBackColor() As Drawing.Color
        Get
            ' The getter reads only the available list. The setter paints both lists, so they stay
            ' in step as long as the colour is set through this property.
            Return ctrListadoDisponibles.BackgroundStyle.BackColor
        End Get
        Set(value As Drawing.Color)
            ctrListadoDisponibles.BackgroundStyle.BackColor = value
            ctrListadoSeleccionadas.BackgroundStyle.BackColor = value
        End Set
    End Property

    ''' <summary>
    ''' Read whenever a node is built and when Me_Load styles the property trees. A value set before
    ''' loading and before RegistrarDatos is therefore the one those elements use.
    ''' </summary>
    Private _ItemsForeColor As Drawing.Color = Color.Black
    <System.ComponentModel.Category("ZenriTor")> <System.ComponentModel.Description("Devuelve o establece el color de la fuente de los items.")> _
    Public Property ItemsForeColor() As Drawing.Color
        Get
            Return _ItemsForeColor
        End Get
        Set(value As Drawing.Color)
            _ItemsForeColor = value
        End Set
    End Property

    <System.ComponentModel.Category("ZenriTor")> <System.ComponentModel.Description("Devuelve o establece el color de fondo de las etiquetas.")> _
    Public Property LabelsBackColor() As Drawing.Color
        Get
            ' Only ctrAyudaDisponibles takes the label colours; the getter and setter both use
            ' that one control.
            Return ctrAyudaDisponibles.BackColor
        End Get
        Set(value As Drawing.Color)
            ctrAyudaDisponibles.BackColor = value
        End Set
    End Property

    <System.ComponentModel.Category("ZenriTor")> <System.ComponentModel.Description("Devuelve o establece el color de la fuente de las etiquetas.")> _
    Public Property LabelsForeColor() As Drawing.Color
        Get
            Return ctrAyudaDisponibles.ForeColor
        End Get
        Set(value As Drawing.Color)
            ctrAyudaDisponibles.ForeColor = value
        End Set
    End Property

    <System.ComponentModel.Category("ZenriTor")> <System.ComponentModel.Description("Devuelve o establece el color de fondo de las etiquetas de grupo.")> _
    Public Property LabelsGroupBackColor() As Drawing.Color
        Get
            ' The getter reads the first title label, and the setter paints all four group titles
            ' the same colour.
            Return ctrTítuloDisponibles.BackColor
        End Get
        Set(value As Drawing.Color)
            ctrTítuloDisponibles.BackColor = value
            ctrTítuloSeleccionadas.BackColor = value
            ctrTítuloPropiedadesGenerales.BackColor = value
            ctrTítuloPropiedadesColumna.BackColor = value
        End Set
    End Property

    <System.ComponentModel.Category("ZenriTor")> <System.ComponentModel.Description("Devuelve o establece el color de la fuente de las etiquetas de grupo.")> _
    Public Property LabelsGroupForeColor() As Drawing.Color
        Get
            Return ctrTítuloDisponibles.ForeColor
        End Get
        Set(value As Drawing.Color)
            ctrTítuloDisponibles.ForeColor = value
            ctrTítuloSeleccionadas.ForeColor = value
            ctrTítuloPropiedadesGenerales.ForeColor = value
            ctrTítuloPropiedadesColumna.ForeColor = value
        End Set
    End Property

    <System.ComponentModel.Category("ZenriTor")> <System.ComponentModel.Description("Devuelve o establece el color de fondo de los paneles.")> _
    Public Property PanelesBackColor() As Drawing.Color
        Get
            ' The setter fills both gradient colours of all three panels, so they appear flat.
            ' Me_Load also reads this value for property tree borders and help panels, so it must
            ' be set before the control loads.
            Return ctrPanelDisponibles.Style.BackColor1.Color
        End Get
        Set(value As Drawing.Color)
            ctrPanelDisponibles.Style.BackColor1.Color = value
            ctrPanelDisponibles.Style.BackColor2.Color = value
            ctrPanelSeleccionadas.Style.BackColor1.Color = value
            ctrPanelSeleccionadas.Style.BackColor2.Color = value
            ctrPanelPropiedades.Style.BackColor1.Color = value
            ctrPanelPropiedades.Style.BackColor2.Color = value
        End Set
    End Property

    <System.ComponentModel.Category("ZenriTor")> <System.ComponentModel.Description("Devuelve o establece el color de los símbolos.")> _
    Public Property SymbolsColor() As Drawing.Color
        Get
            ' The getter reads the delete button; the setter applies the colour to the delete, up
            ' and down buttons together.
            Return ctrEliminarSeleccionada.SymbolColor
        End Get
        Set(value As Drawing.Color)
            ctrEliminarSeleccionada.SymbolColor = value
            ctrArribaSeleccionada.SymbolColor = value
            ctrAbajoSeleccionada.SymbolColor = value
        End Set
    End Property

    <System.ComponentModel.Category("ZenriTor")> <System.ComponentModel.Description("Devuelve o establece el estilo de los tabuladores")> _
    Public Property Style() As DevComponents.DotNetBar.eTabStripStyle
        Get
            Return ctrTabControlPropiedades.Style
        End Get
        Set(value As DevComponents.DotNetBar.eTabStripStyle)
            ctrTabControlPropiedades.Style = value
        End Set
    End Property

    <System.ComponentModel.Category("ZenriTor")> <System.ComponentModel.Description("Devuelve o establece el estilo de los tabuladores")> <System.ComponentModel.Browsable(False)> _
    Public Property ConsultaXML As String
        Get
            ' Rebuilt from the current lists and general properties on every read; nothing is
            ' cached.
            Return GeneraConsultaXML()
        End Get
        Set(value As String)

            ' An empty string is ignored. Any value is also ignored while the available list is
            ' empty, that is, before RegistrarDatos, because columns are matched against that list
            ' by name.
            If value <> "" AndAlso ctrListadoDisponibles.Nodes.Count > 0 Then

                'Borra los datos existentes.
                ctrListadoSeleccionadas.Nodes.Clear()

                'Limpia las propiedades.
                ctrPropiedadesGenerales.SelectedObject = Nothing
                ' Both property grids are cleared before the lists are rebuilt, so neither keeps
                ' showing a column whose node is about to be removed.
                ctrPropiedadesGenerales.Refresh()
                ctrPropiedadesColumna.SelectedObject = Nothing
                ctrPropiedadesColumna.Refresh()

                'Carga el XML
                Dim c As New XML
                ' The first root node is expected to carry the general settings as attributes, as
                ' GeneraConsultaXML writes them under "Consulta".
                c.LeerXML(value)

                'Incluye las propiedades generales.
                For Each Atributo As XML.Atributo In c.Nodos(0).Atributos

                    ' Names match those written by GeneraConsultaXML. An unknown name is skipped,
                    ' and a setting with no attribute keeps its current value in
                    ' _PropiedadesGenerales.
                    Select Case Atributo.Nombre

                        Case "ShowTotales"
                            _PropiedadesGenerales.MostrarTotales = Atributo.Valor
                        Case "FrozenColumns"
                            _PropiedadesGenerales.ColumnasEstáticas = Atributo.Valor
                        Case "FrozenRows"
                            _PropiedadesGenerales.FilasEstáticas = Atributo.Valor
                        Case "Filtro"
                            _PropiedadesGenerales.Filtro = Atributo.Valor
                        Case "SortColumn"
                            _PropiedadesGenerales.ColumnaOrdenada = Atributo.Valor
                        Case "SortDirection"
                            _PropiedadesGenerales.DirecciónOrdenamiento = Atributo.Valor

                    End Select

                Next

                'Incluye las columnas.
                For Each Col As XML.Nodo In c.FindFirstNodo("Columnas", Nothing, True).Nodos

                    ' Each child of the first "Columnas" node becomes a new wrapper with a new
                    ' SpecialColumn. Attributes missing from the node leave whatever the new
                    ' SpecialColumn starts with.
                    Dim ColEsp As New ConsutasGridEditorColumn()
                    ColEsp.SpecialColumn = New ConsultasGrid.SpecialColumn()

                    With ColEsp.SpecialColumn

                        For Each Atributo As XML.Atributo In Col.Atributos

                            ' Handles the same eleven attribute names GeneraConsultaXML writes for
                            ' each column; any other attribute is ignored.
                            Select Case Atributo.Nombre
                                Case "Acumulado"
                                    .Acumulado = Atributo.Valor
                                Case "AlineaciónCelda"
                                    .AlineaciónCelda = Atributo.Valor
                                Case "AlineaciónEncabezado"
                                    .AlineaciónEncabezado = Atributo.Valor
                                Case "Campo"
                                    .Campo = Atributo.Valor
                                Case "Condición"
                                    .Condición = Atributo.Valor
                                Case "Expresión"
                                    .Expresión = Atributo.Valor
                                Case "Formato"
                                    .Formato = Atributo.Valor
                                Case "Ordenable"
                                    .Ordenable = Atributo.Valor
                                Case "Tipo"
                                    .Tipo = Atributo.Valor
                                Case "Totalizable"
                                    .Totalizable = Atributo.Valor
                                Case "Título"
                                    .Título = Atributo.Valor
                            End Select

                        Next

                    End With

                    'Busca la columna.
                    Dim Encontrado As Boolean = False
                    ' Searches the available nodes in order for a text equal to Campo. Available
                    ' nodes are named by ColumnName, so the first column with that name wins.
                    ' "<Columna_Calculada>" is always found, because RegistrarDatos adds it.
                    For Each nodo As DevComponents.AdvTree.Node In ctrListadoDisponibles.Nodes

                        If nodo.Text = ColEsp.SpecialColumn.Campo Then

                            ' The available node's Tag is the DataColumn set by RegistrarDatos, so
                            ' the loaded column is tied to the real table column.
                            ColEsp.DataColumn = nodo.Tag

                            'Agrega la columna a la lista.
                            Dim oNode As New DevComponents.AdvTree.Node(ColEsp.SpecialColumn.Título)
                            ' Built the same way as nodes created by double-click, using the
                            ' current ItemsForeColor for the image and text.
                            oNode.Image = ChangeColor(My.Resources.SymbolEtiqueta_16, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), ItemsForeColor, True)
                            oNode.Style = New DevComponents.DotNetBar.ElementStyle With {.TextColor = ItemsForeColor}
                            oNode.Tag = ColEsp
                            ctrListadoSeleccionadas.Nodes.Add(oNode)
                            ctrListadoSeleccionadas.SelectedNode = oNode

                            Encontrado = True
                            Exit For

                        End If

                    Next

                    ' A Campo with no matching column is still kept, paired with a standalone
                    ' Double DataColumn that is not in _Datos. For example, XML with Campo
                    ' "Importe" against a table without "Importe" still lists the column under its
                    ' Título and saves it again. Because its type is Double, NodeClick applies the
                    ' numeric property rules to it.
                    If Encontrado = False Then

                        ColEsp.DataColumn = New DataColumn() With {.DataType = GetType(Double)}

                        'Lo coloca con una columna calculada.
                        Dim oNode As New DevComponents.AdvTree.Node(ColEsp.SpecialColumn.Título)
                        oNode.Image = ChangeColor(My.Resources.SymbolEtiqueta_16, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), ItemsForeColor, True)
                        oNode.Style = New DevComponents.DotNetBar.ElementStyle With {.TextColor = ItemsForeColor}
                        oNode.Tag = ColEsp
                        ctrListadoSeleccionadas.Nodes.Add(oNode)
                        ctrListadoSeleccionadas.SelectedNode = oNode

                    End If

                Next

                'Actualiza el grid.
                ctrPropiedadesGenerales.SelectedObject = _PropiedadesGenerales
                ctrPropiedadesGenerales.Refresh()
                ' Calling the handler as if the general grid had changed copies the loaded
                ' settings to ctrConsultaGrid, regenerates the columns and raises Changed. That
                ' branch never reads the event arguments, so Nothing is acceptable.
                Propiedades_PropertyValueChanged(ctrPropiedadesGenerales, Nothing)
                RegenerarColumnas()

                'Deja seleccionada la primera columna.
                If ctrListadoSeleccionadas.Nodes.Count > 0 Then
                    ' Each added node was selected in turn, so selection is reset to the first
                    ' column. The NodeClick handler is then called to refresh the button states and
                    ' column property grid.
                    ctrListadoSeleccionadas.SelectedNode = ctrListadoSeleccionadas.Nodes(0)
                End If
                ' NodeClick reads only SelectedNode, so Nothing is passed for the arguments. With
                ' no columns loaded, it disables the three buttons and empties the column grid.
                ctrListadoSeleccionadas_NodeClick(ctrListadoSeleccionadas, Nothing)

            End If

        End Set

    End Property

#End Region

#Region "Controles"

    ''' <summary>
    ''' Must run before ConsultaXML is set or columns are added. It empties only the available list;
    ''' the selected list is left as it was. The caller's table is changed by the added Double
    ''' column "&lt;Columna_Calculada&gt;". A table that already has a column with that name cannot
    ''' be passed, because DataColumnCollection.Add rejects duplicate names.
    ''' </summary>
    Public Sub RegistrarDatos(Datos As System.Data.DataTable)

        'Libera la lista de disponibles.
        ctrListadoDisponibles.Nodes.Clear()

        'Le agrega una columna calculada.
        Dim Col1 As New DataColumn()
        Col1.DataType = GetType(Double)
        Col1.ColumnName = "<Columna_Calculada>"
        ' Added before the loop, so the calculated column appears last in the available list.
        Datos.Columns.Add(Col1)

        'Asigna el objeto DataTable.
        _Datos = Datos

        'Agrega los objetos DataColumn a la lista de disponibles.
        For Each Col As DataColumn In Datos.Columns

            Dim oNode As New DevComponents.AdvTree.Node(Col.ColumnName)
            oNode.Image = ChangeColor(My.Resources.SymbolEtiqueta_16, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), ItemsForeColor, True)
            oNode.Style = New DevComponents.DotNetBar.ElementStyle With {.TextColor = ItemsForeColor}
            ' The Tag holds the DataColumn itself. The double-click handler and the XML loader
            ' both read it back from here.
            oNode.Tag = Col
            ctrListadoDisponibles.Nodes.Add(oNode)

        Next

    End Sub

    ''' <summary>
    ''' Builds a wrapper whose SpecialColumn defaults depend on the source type, appends it to the
    ''' end of the selected list, selects it, regenerates the grid, refreshes the column property
    ''' grid and raises Changed. Nothing checks for duplicates, so the same source column can be
    ''' added several times.
    ''' </summary>
    Private Sub ctrListadoDisponibles_NodeDoubleClick(sender As Object, e As DevComponents.AdvTree.TreeNodeMouseEventArgs) Handles ctrListadoDisponibles.NodeDoubleClick

        If Not e.Node Is Nothing Then

            'Obtiente la columna.
            Dim col As DataColumn = e.Node.Tag

            'Agrega la columna a la lista.
            Dim oNode As New DevComponents.AdvTree.Node(col.ColumnName)
            oNode.Image = ChangeColor(My.Resources.SymbolEtiqueta_16, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), ItemsForeColor, True)
            oNode.Style = New DevComponents.DotNetBar.ElementStyle With {.TextColor = ItemsForeColor}

            'Incluye la propiedade de columna ue contiene los datos.
            Dim objCol As New ConsutasGridEditorColumn()
            objCol.DataColumn = col

            'Crea una nueva columna multipropósito.
            objCol.SpecialColumn = New ConsultasGrid.SpecialColumn()

            With objCol.SpecialColumn

                'Establece la fuente.
                .Campo = col.ColumnName

                ' The calculated column is Double, so it is right-aligned with "N2" but not
                ' totalizable, unlike other numeric sources.
                If .Campo = "<Columna_Calculada>" Then

                    .AlineaciónCelda = DataGridViewContentAlignment.MiddleRight
                    .AlineaciónEncabezado = DataGridViewContentAlignment.MiddleLeft
                    .Formato = "N2"
                    .Tipo = ConsultasGrid.SpecialColumn.SpecialColumnType.Etiqueta
                    .Totalizable = False

                Else

                    'Ajusta las propiedades en base al tipo de fuente.
                    Select Case col.DataType

                        ' Text is left-aligned with no format string.
                        Case GetType(String)
                            .AlineaciónCelda = DataGridViewContentAlignment.MiddleLeft
                            .AlineaciónEncabezado = DataGridViewContentAlignment.MiddleLeft
                            .Formato = ""
                            .Tipo = ConsultasGrid.SpecialColumn.SpecialColumnType.Etiqueta
                        ' Numeric sources are right-aligned with "N2": two decimals with group
                        ' separators, so 1234 shows as "1,234.00" under an en-US culture. Types
                        ' not listed here, such as Char or DateTime, match no case and keep the
                        ' new SpecialColumn's initial alignment, format and type.
                        Case GetType(Byte), GetType(Decimal), GetType(Double), GetType(Int32), GetType(Int64), GetType(SByte), GetType(Int16), GetType(Single), GetType(UInt32), GetType(UInt64), GetType(UInt16)
                            .AlineaciónCelda = DataGridViewContentAlignment.MiddleRight
                            .AlineaciónEncabezado = DataGridViewContentAlignment.MiddleLeft
                            .Formato = "N2"
                            .Tipo = ConsultasGrid.SpecialColumn.SpecialColumnType.Etiqueta
                            ' Totalizable copies the preview grid's ShowTotales at the moment the
                            ' column is added.
                            .Totalizable = ctrConsultaGrid.ShowTotales
                        ' Booleans become centred checkbox columns.
                        Case GetType(Boolean)
                            .AlineaciónCelda = DataGridViewContentAlignment.MiddleCenter
                            .AlineaciónEncabezado = DataGridViewContentAlignment.MiddleCenter
                            .Formato = ""
                            .Tipo = ConsultasGrid.SpecialColumn.SpecialColumnType.CheckBox

                    End Select

                End If

                'Establece la alineación y el título.
                .Ordenable = True
                ' Every added column is sortable, and its title starts as the source column name;
                ' the user can rename it in the column grid.
                .Título = col.ColumnName

            End With

            ' In the selected list, Tag is the wrapper rather than the DataColumn. Every handler
            ' on that list casts Tag to ConsutasGridEditorColumn.
            oNode.Tag = objCol

            'Agrega el objeto.
            ctrListadoSeleccionadas.Nodes.Add(oNode)

            'Marca el nuevo nodo.
            ctrListadoSeleccionadas.SelectedNode = oNode

            'Regenera la consulta.
            RegenerarColumnas()

            'Simula el evento click sobre el nuevo nodo.
            ctrListadoSeleccionadas_NodeClick(ctrListadoSeleccionadas, New DevComponents.AdvTree.TreeNodeMouseEventArgs(oNode, MouseButtons.Left, 1, 0, 0, 0))

            ' Raised only after the grid and the property grid already show the new column.
            RaiseEvent Changed(Me)

        End If

    End Sub

    ''' <summary>
    ''' Enter on the available list acts as a double-click on the selected node, through synthetic
    ''' mouse arguments that carry that node.
    ''' </summary>
    Private Sub ctrListadoDisponibles_KeyDown(sender As Object, e As KeyEventArgs) Handles ctrListadoDisponibles.KeyDown

        If e.KeyCode = System.Windows.Forms.Keys.Enter AndAlso Not ctrListadoDisponibles.SelectedNode Is Nothing Then
            ctrListadoDisponibles_NodeDoubleClick(ctrListadoDisponibles, New DevComponents.AdvTree.TreeNodeMouseEventArgs(ctrListadoDisponibles.SelectedNode, MouseButtons.Left, 1, 0, 0, 0))
        End If

    End Sub

    ''' <summary>
    ''' Double-clicking a selected column only switches to the column tab; NodeClick has already
    ''' loaded that column's properties.
    ''' </summary>
    Private Sub ctrListadoSeleccionadas_NodeDoubleClick(sender As Object, e As DevComponents.AdvTree.TreeNodeMouseEventArgs) Handles ctrListadoSeleccionadas.NodeDoubleClick

        'Activa la pestaña columna.
        ctrTabControlPropiedades.SelectedTab = ctrTabItemColumna

    End Sub

    ''' <summary>
    ''' Works from SelectedNode rather than e, so callers may pass Nothing or synthetic arguments.
    ''' Up is enabled only when the index is above 0, and Down only when it is below Count - 1. With
    ''' three nodes, index 0 gives Down only and index 2 gives Up only; a single node disables both.
    ''' IgnoredProperties is set before SelectedObject, so the grid is built with the hidden list
    ''' for the chosen type.
    ''' </summary>
    Private Sub ctrListadoSeleccionadas_NodeClick(sender As Object, e As DevComponents.AdvTree.TreeNodeMouseEventArgs) Handles ctrListadoSeleccionadas.NodeClick

        'Ajusta la accesibilidad de los botones.
        ctrEliminarSeleccionada.Enabled = Not ctrListadoSeleccionadas.SelectedNode Is Nothing
        ctrArribaSeleccionada.Enabled = Not ctrListadoSeleccionadas.SelectedNode Is Nothing AndAlso ctrListadoSeleccionadas.SelectedNode.Index > 0
        ctrAbajoSeleccionada.Enabled = Not ctrListadoSeleccionadas.SelectedNode Is Nothing AndAlso ctrListadoSeleccionadas.SelectedNode.Index < ctrListadoSeleccionadas.Nodes.Count - 1

        If ctrListadoSeleccionadas.SelectedNode Is Nothing Then

            ctrPropiedadesColumna.SelectedObject = Nothing
            ctrPropiedadesColumna.Refresh()

        Else

            'Asigna las propiedades de la columna.
            ctrPropiedadesColumna.IgnoredProperties = New String() {""}

            ' The calculated column is detected by Campo rather than by DataType, because its
            ' Double type would otherwise send it to the numeric branch.
            If CType(ctrListadoSeleccionadas.SelectedNode.Tag, ConsutasGridEditorColumn).SpecialColumn.Campo = "<Columna_Calculada>" Then

                ctrPropiedadesColumna.IgnoredProperties = New String() {"Acumulado", "Totalizable"}

            Else

                ' Uses the wrapper's DataColumn type. A column loaded from XML with no matching
                ' field carries a Double column and so falls into the numeric case.
                Select Case CType(ctrListadoSeleccionadas.SelectedNode.Tag, ConsutasGridEditorColumn).DataColumn.DataType
                    Case GetType(Byte), GetType(Decimal), GetType(Double), GetType(Int32), GetType(Int64), GetType(SByte), GetType(Int16), GetType(Single), GetType(UInt32), GetType(UInt64), GetType(UInt16)
                        ctrPropiedadesColumna.IgnoredProperties = New String() {"Expresión"}
                    Case Else
                        ' Strings, Booleans and every other non-numeric type hide the
                        ' accumulation, totals, condition and expression properties.
                        ctrPropiedadesColumna.IgnoredProperties = New String() {"Acumulado", "AutoTotalizar", "Condición", "Expresión", "Totalizable"}
                End Select

            End If

            'Establece el objeto de columna seleccionado.
            ctrPropiedadesColumna.SelectedObject = CType(ctrListadoSeleccionadas.SelectedNode.Tag, ConsutasGridEditorColumn).SpecialColumn

        End If

    End Sub

    ''' <summary>
    ''' One handler serves all three buttons and tells them apart by sender identity. Up and Down
    ''' move a node by inserting a copy and removing the original. Afterwards the grid is
    ''' regenerated, the button states and column grid are refreshed, and Changed is raised. Each
    ''' button is enabled only when a node is selected, so SelectedNode is never Nothing here.
    ''' </summary>
    Private Sub BotonesSeleccionadas_Click(sender As Object, e As EventArgs) Handles ctrEliminarSeleccionada.Click, ctrArribaSeleccionada.Click, ctrAbajoSeleccionada.Click

        Select Case True

            Case sender Is ctrEliminarSeleccionada

                ' Focus returns to the list so keyboard navigation continues after the delete.
                ctrListadoSeleccionadas.Nodes.Remove(ctrListadoSeleccionadas.SelectedNode)
                ctrListadoSeleccionadas.Focus()

            Case sender Is ctrArribaSeleccionada

                Dim Índice As Integer = ctrListadoSeleccionadas.SelectedNode.Index
                ' The new index is Índice - 1, which is at least 0 because this button is only
                ' enabled by the NodeClick handler when the selected node is not the first one.
                ctrListadoSeleccionadas.Nodes.Insert(Índice - 1, ctrListadoSeleccionadas.SelectedNode.Copy())
                ctrListadoSeleccionadas.Nodes.RemoveAt(ctrListadoSeleccionadas.SelectedIndex)
                ' Índice - 1 is where the copy was inserted, and the removed original sat after
                ' it, so this selects the moved copy.
                ctrListadoSeleccionadas.SelectedIndex = Índice - 1
                ctrListadoSeleccionadas.Focus()

            Case sender Is ctrAbajoSeleccionada

                Dim Índice As Integer = ctrListadoSeleccionadas.SelectedNode.Index
                ' Inserting at Índice + 2 puts the copy just after the following node, and leaves
                ' the original at Índice. Example: with A,B,C and B selected, the copy goes in at 3
                ' (A,B,C,B'), removing index 1 leaves A,C,B', and the copy is selected at 2. The
                ' button is only enabled when the selected node is not the last one.
                ctrListadoSeleccionadas.Nodes.Insert(Índice + 2, ctrListadoSeleccionadas.SelectedNode.Copy())
                ctrListadoSeleccionadas.Nodes.RemoveAt(ctrListadoSeleccionadas.SelectedIndex)
                ctrListadoSeleccionadas.SelectedIndex = Índice + 1
                ctrListadoSeleccionadas.Focus()

        End Select

        'Regenera la consulta.
        RegenerarColumnas()

        'Simula el click.
        ctrListadoSeleccionadas_NodeClick(ctrListadoSeleccionadas, New DevComponents.AdvTree.TreeNodeMouseEventArgs(Nothing, MouseButtons.Left, 1, 0, 0, 0))

        RaiseEvent Changed(Me)

    End Sub

    ''' <summary>
    ''' The three panels follow the control's own back colour, with both gradient colours set so
    ''' they stay flat.
    ''' </summary>
    Private Sub Me_BackColorChanged(sender As Object, e As EventArgs) Handles Me.BackColorChanged

        PanelEx1.Style.BackColor1.Color = Me.BackColor
        PanelEx1.Style.BackColor2.Color = Me.BackColor
        PanelEx2.Style.BackColor1.Color = Me.BackColor
        PanelEx2.Style.BackColor2.Color = Me.BackColor
        PanelEx3.Style.BackColor1.Color = Me.BackColor
        PanelEx3.Style.BackColor2.Color = Me.BackColor

    End Sub

    ''' <summary>
    ''' F2 and F3 switch between the general and column tabs. Returning True consumes the key so
    ''' child controls do not also handle it; every other key goes to the base implementation.
    ''' </summary>
    Protected Overrides Function ProcessCmdKey(ByRef msg As System.Windows.Forms.Message, keyData As System.Windows.Forms.Keys) As Boolean

        Select Case keyData

            Case Keys.F2
                ctrTabControlPropiedades.SelectedTab = ctrTabItemGenerales
                Return True

            Case Keys.F3
                ctrTabControlPropiedades.SelectedTab = ctrTabItemColumna
                Return True

            Case Else
                Return MyBase.ProcessCmdKey(msg, keyData)

        End Select

    End Function

    ''' <summary>
    ''' Skipped in the designer. It takes the bottom panel colour from Parent, so the control must
    ''' have a parent when it loads. Colours are read once here from PanelesBackColor,
    ''' ItemsBackColor and ItemsForeColor, so those must be set before loading to reach the property
    ''' trees.
    ''' </summary>
    Private Sub Me_Load(sender As Object, e As EventArgs) Handles Me.Load

        If Not DesignMode Then

            ctrPropiedadesGenerales.SelectedObject = _PropiedadesGenerales
            ' The bottom panel matches the parent's colour on both gradient stops.
            ctrPanelInferior.Style.BackColor1.Color = Parent.BackColor
            ctrPanelInferior.Style.BackColor2.Color = Parent.BackColor

            'Inicializa la consulta.
            ctrConsultaGrid.InicializaColumnas(_ColumnasEspeciales)

            'Formateo de la pestaña general.
            ctrPropiedadesGenerales.PropertyTree.BackgroundStyle.BorderColor = PanelesBackColor
            ctrPropiedadesGenerales.PropertyTree.BackColor = ItemsBackColor
            ctrPropiedadesGenerales.PropertyTree.BackgroundStyle.BackColor = ItemsBackColor
            ' The first style of each property tree sets the row background and text to the item
            ' colours.
            With ctrPropiedadesGenerales.PropertyTree.Styles(0)
                .BackColor = ItemsBackColor
                .TextColor = ItemsForeColor
            End With

            'Formata la ayuda.
            ctrPropiedadesGenerales.HelpExpandableSplitter.Visible = False
            ctrPropiedadesGenerales.HelpPanel.Style.BackColor = PanelesBackColor
            ctrPropiedadesGenerales.HelpPanel.Style.BackColor2 = PanelesBackColor
            ctrPropiedadesGenerales.HelpPanel.Style.Border = DevComponents.DotNetBar.eStyleBorderType.None
            ctrPropiedadesGenerales.HelpPanel.Font = ctrAyudaDisponibles.Font
            ' The splitter is hidden, so the help panel keeps this fixed 50-pixel height.
            ctrPropiedadesGenerales.HelpPanel.Height = 50
            ctrPropiedadesGenerales.HelpPanel.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Far

            'Formateo de la pestaña columna.
            ctrPropiedadesColumna.PropertyTree.BackgroundStyle.BorderColor = PanelesBackColor
            ctrPropiedadesColumna.PropertyTree.BackColor = ItemsBackColor
            ctrPropiedadesColumna.PropertyTree.BackgroundStyle.BackColor = ItemsBackColor
            With ctrPropiedadesColumna.PropertyTree.Styles(0)
                .BackColor = ItemsBackColor
                .TextColor = ItemsForeColor
            End With

            'Formata la ayuda.
            ctrPropiedadesColumna.HelpExpandableSplitter.Visible = False
            ctrPropiedadesColumna.HelpPanel.Style.BackColor = PanelesBackColor
            ctrPropiedadesColumna.HelpPanel.Style.BackColor2 = PanelesBackColor
            ctrPropiedadesColumna.HelpPanel.Style.Border = DevComponents.DotNetBar.eStyleBorderType.None
            ctrPropiedadesColumna.HelpPanel.Font = ctrAyudaDisponibles.Font
            ctrPropiedadesColumna.HelpPanel.Height = 50
            ctrPropiedadesColumna.HelpPanel.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Far

        End If

    End Sub

    ''' <summary>
    ''' The available panel takes half of the width left beside the properties panel, minus 5. With
    ''' a width of 900 and a properties panel of 300, that is (900 - 300) / 2 - 5 = 295. "/" gives a
    ''' Double that is rounded on assignment, so a width of 901 gives 295.5, which rounds to even as
    ''' 296.
    ''' </summary>
    Private Sub Me_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        'Calcula el ancho del panel de columnas disponibles en función del espacio libre.
        Dim Ancho = ctrPanelPropiedades.Width
        Dim Ancho2 As Integer = (Me.Width - Ancho) / 2 - 5
        ctrPanelDisponibles.Width = Ancho2

    End Sub

    ''' <summary>
    ''' Handles both property grids. Any general change copies all six settings to the preview grid,
    ''' whichever one changed. For a column change, only Título needs extra work, because node text
    ''' mirrors the title; every change then reaches the preview through RegenerarColumnas. The
    ''' ConsultaXML setter also calls this directly with Nothing arguments, which only the general
    ''' branch can accept.
    ''' </summary>
    Private Sub Propiedades_PropertyValueChanged(ByVal sender As Object, ByVal e As System.ComponentModel.PropertyChangedEventArgs) Handles ctrPropiedadesGenerales.PropertyValueChanged, ctrPropiedadesColumna.PropertyValueChanged

        Select Case True

            Case sender Is ctrPropiedadesGenerales

                'Establece las propiedades del grid.
                With ctrConsultaGrid

                    .FrozenColumns = _PropiedadesGenerales.ColumnasEstáticas
                    .FrozenRows = _PropiedadesGenerales.FilasEstáticas
                    .ShowTotales = _PropiedadesGenerales.MostrarTotales
                    .Filtro = _PropiedadesGenerales.Filtro
                    .SortColumn = _PropiedadesGenerales.ColumnaOrdenada
                    .SortDirection = _PropiedadesGenerales.DirecciónOrdenamiento

                End With

            Case sender Is ctrPropiedadesColumna

                'Actualiza el texto.
                If e.PropertyName = "Título" Then
                    ' The edited object belongs to the selected node, because NodeClick sets the
                    ' grid's object from SelectedNode.
                    ctrListadoSeleccionadas.SelectedNode.Text = CType(ctrListadoSeleccionadas.SelectedNode.Tag, ConsutasGridEditorColumn).SpecialColumn.Título
                End If

        End Select

        'Regenerar la consulta de las columnas.
        RegenerarColumnas()

        'Lanza el evento de modificación de la consulta.
        RaiseEvent Changed(Me)

    End Sub

    ''' <summary>
    ''' Rebuilds the definitions from the node order, so preview columns always appear in list
    ''' order. The grid is unbound while its column definitions are replaced, then bound again to
    ''' _Datos.
    ''' </summary>
    Private Sub RegenerarColumnas()

        'Limpia al columnas.
        _ColumnasEspeciales.Clear()

        'Pobla la colección de columnas.
        For Each Nodo As DevComponents.AdvTree.Node In ctrListadoSeleccionadas.Nodes
            ' Takes the SpecialColumn from each node's wrapper, the same member the column
            ' property grid was given.
            _ColumnasEspeciales.Add(CType(Nodo.Tag, ConsutasGridEditorColumn).SpecialColumn)
        Next

        'Repuebla la consulta.
        ctrConsultaGrid.DataSource = Nothing
        ctrConsultaGrid.InicializaColumnas(_ColumnasEspeciales)
        ctrConsultaGrid.DataSource = _Datos

    End Sub

    ''' <summary>
    ''' Columna is used as an index into the selected list, which works because RegenerarColumnas
    ''' builds the grid columns in the same order as the nodes. The column's properties are then
    ''' opened on the column tab.
    ''' </summary>
    Private Sub ctrConsultaGrid_ColumnClick(ByVal sender As Object, ByVal Columna As Integer, ByVal TipoColumna As ConsultasGrid.SpecialColumn.SpecialColumnType) Handles ctrConsultaGrid.ColumnClick

        'Actvia el nodo.
        ctrListadoSeleccionadas.SelectedNode = ctrListadoSeleccionadas.Nodes(Columna)

        'Actiiva la pestaña de dolumna.
        ctrTabControlPropiedades.SelectedTab = ctrTabItemColumna

        ctrListadoSeleccionadas_NodeClick(ctrListadoSeleccionadas, Nothing)

    End Sub

#End Region

#Region "Generar la consulta XML"

    ''' <summary>
    ''' Pairs the source DataColumn with the SpecialColumn definition. NodeClick uses the
    ''' DataColumn's type to choose which properties to hide; the grid and the XML use only
    ''' SpecialColumn.
    ''' </summary>
    Private Class ConsutasGridEditorColumn

        Public DataColumn As DataColumn
        Public SpecialColumn As ConsultasGrid.SpecialColumn

    End Class

    ''' <summary>
    ''' Writes a "Consulta" root with six general attributes and a nested "Columnas" node holding
    ''' one "Columna" per selected node, in list order, with eleven attributes each. The DataColumn
    ''' is not written; on load it is found again by Campo. The ConsultaXML setter reads these exact
    ''' names, so a name changed on one side is silently skipped on load.
    ''' </summary>
    Private Function GeneraConsultaXML() As String

        'Genera el XML que contiene la definición.
        Dim XML As New XML

        'Incluye las propiedades generales.
        With XML.Nodos

            'Incluye la propiedades generales.
            Dim n1 As New XML.Nodo With {.Nombre = "Consulta"}
            n1.Atributos.Add(New XML.Atributo With {.Nombre = "ShowTotales", .Valor = _PropiedadesGenerales.MostrarTotales})
            n1.Atributos.Add(New XML.Atributo With {.Nombre = "FrozenColumns", .Valor = _PropiedadesGenerales.ColumnasEstáticas})
            n1.Atributos.Add(New XML.Atributo With {.Nombre = "FrozenRows", .Valor = _PropiedadesGenerales.FilasEstáticas})
            n1.Atributos.Add(New XML.Atributo With {.Nombre = "Filtro", .Valor = _PropiedadesGenerales.Filtro})
            n1.Atributos.Add(New XML.Atributo With {.Nombre = "SortColumn", .Valor = _PropiedadesGenerales.ColumnaOrdenada})
            n1.Atributos.Add(New XML.Atributo With {.Nombre = "SortDirection", .Valor = _PropiedadesGenerales.DirecciónOrdenamiento})
            .Add(n1)

            'Incluye todas las columnas.
            Dim n2 As New XML.Nodo With {.Nombre = "Columnas"}

            'Incluye las columnas.
            For Each Nodo As DevComponents.AdvTree.Node In ctrListadoSeleccionadas.Nodes

                ' The With block only scopes the attribute list; every value is read through
                ' Columna.
                Dim Columna = CType(Nodo.Tag, ConsutasGridEditorColumn).SpecialColumn
                With Columna

                    Dim n3 As New XML.Nodo With {.Nombre = "Columna"}
                    n3.Atributos.Add(New XML.Atributo With {.Nombre = "Acumulado", .Valor = Columna.Acumulado})
                    n3.Atributos.Add(New XML.Atributo With {.Nombre = "AlineaciónCelda", .Valor = Columna.AlineaciónCelda})
                    n3.Atributos.Add(New XML.Atributo With {.Nombre = "AlineaciónEncabezado", .Valor = Columna.AlineaciónEncabezado})
                    n3.Atributos.Add(New XML.Atributo With {.Nombre = "Campo", .Valor = Columna.Campo})
                    n3.Atributos.Add(New XML.Atributo With {.Nombre = "Condición", .Valor = Columna.Condición})
                    n3.Atributos.Add(New XML.Atributo With {.Nombre = "Expresión", .Valor = Columna.Expresión})
                    n3.Atributos.Add(New XML.Atributo With {.Nombre = "Formato", .Valor = Columna.Formato})
                    n3.Atributos.Add(New XML.Atributo With {.Nombre = "Ordenable", .Valor = Columna.Ordenable})
                    n3.Atributos.Add(New XML.Atributo With {.Nombre = "Tipo", .Valor = Columna.Tipo})
                    n3.Atributos.Add(New XML.Atributo With {.Nombre = "Totalizable", .Valor = Columna.Totalizable})
                    n3.Atributos.Add(New XML.Atributo With {.Nombre = "Título", .Valor = Columna.Título})
                    n2.Nodos.Add(n3)

                End With

            Next

            ' "Columnas" is nested inside "Consulta" rather than added as a second root, and the
            ' setter finds it with FindFirstNodo instead of by position.
            n1.Nodos.Add(n2)

        End With

        ' Returns the text produced by the XML object's ToString, which is the form the
        ' ConsultaXML setter passes to LeerXML.
        Return XML.ToString

    End Function

#End Region

End Class
End Namespace
