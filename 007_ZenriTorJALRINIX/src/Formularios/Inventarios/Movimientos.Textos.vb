Imports DevComponents.DotNetBar

' Movimientos de inventario (007): names the pieces of Movimientos (INVDOC) call: joins to the
' piece that does the work, and holders.
Namespace Formularios.Inventarios
    Partial Public Class Movimientos

        ' The grid's columns as .Formulario creates them (their titles are lost text, so they are named by position):
        ' quantity, unit, factor (hidden), article (duplicates checked), description, unit cost, total.
        Private Const DB_CANTIDAD As Integer = 0
        Private Const DB_ARTICULO As Integer = 3
        Private Const DB_COSTO As Integer = 5
        ' The columns the article lookup (.Resultados's BuscandoInformaciónParaElGrid) shows (properties of an article record).
        Private Const ColumnaFolio As String = "Código"
        Private Const ColumnaNombre As String = "Nombre"
        ' The article lookup's filter (.Proceso's GetArtículo): code equal to the text, or starting with it.
        Private Const Igual As String = "='"
        Private Const [Like] As String = " LIKE '"

        ''' <summary>
        ''' Movimientos de inventario (007): the form's own states. .Estados's state routine (AplicarAcción) selects on Inicial, Nuevo,
        ''' Editar, Buscar, ActualizarGrid and BaseDeDatos, which 003's shared FormularioAcciónEnum gives one value (Capturando1)
        ''' for several; the other pieces' names are those steps: reset (load, after a save), type (after the load), folio
        ''' (Enter on the type, after a save), lines (next folio read), next line (a line added), a movement shown.
        ''' </summary>
        Public Shadows Enum FormularioAcciónEnum
            Inicial
            Nuevo
            Editar
            Buscar
            ActualizarGrid
            BaseDeDatos
            Ninguna = Inicial : Ninguno = Inicial
            ModoEscritura = Nuevo : Consulta = Nuevo
            ModoLectura = Editar
            BusquedaFolio = Buscar : Búsqueda = Buscar
            _5_Modificar_Registro = ActualizarGrid : Captura = ActualizarGrid : Edición = ActualizarGrid
            ModoEdicion = BaseDeDatos : _12_Consultar_Registro = BaseDeDatos
        End Enum

        ' The save button: .Proceso's save runs for the "Normal" document action once it is checked.
        Private Sub Guardar_Click(sender As Object, e As EventArgs)
            ctrToolItemDocumentAction_Normal.Checked = True
            Me_ToolBarItemActionChange(ctrToolItemDocumentAction_Normal, e)
            ctrToolItemDocumentAction_Normal.Checked = False
        End Sub

        Private Const DB_TIPO_MOVIMIENTO As String = "idoc_tip"
        ' Articles offered in the empty-box search: those not locked for movements (iart_blo_mov = 0).
        Private Const DB_Status As String = "iart_blo_mov"

        ' Display/value members of the type combo (a movement type record).
        Private NotInheritable Class Sucursal
            Public NotInheritable Class Registro
                Public NotInheritable Class Control
                    Public Const SelectedItem_Display As String = "Nombre"
                    Public Const SelectedItem_Value As String = "Código"
                End Class
            End Class
        End Class

        ' The type combo starts on the first authorised movement type.
        Private Sub CargarComboMovimientos()
            If CtrCmbSucursal.Items.Count > 0 Then CtrCmbSucursal.SelectedIndex = 0
        End Sub

        ' A folio found by the worker: the record-picked handler (EventHandler).
        Private Sub CtrTxtFolioEntrada_Validated(sender As Object, e As Object)
            formController_ObjetoSeleccionado(sender, e)
        End Sub

        ' The price box's button (F10): EventHandler's load branch for txtPrecio saves the price in list 1.
        Private Sub ctrTxtPrecioSinIVA_ButtonCustomClick(sender As Object, e As EventArgs)
            formController_LoadRegistro(sender, e)
        End Sub

        ' The state routine of .Estados, under the names the other pieces call it.
        Private Sub ConfiguraFormulario()
            AplicarAcción()
        End Sub

        Private Sub ChangeFormularioAcción()
            AplicarAcción()
        End Sub

        Private Sub SetControlStatus()
            AplicarAcción()
        End Sub

        ' Adding the captured article as a line: .Estados's AgregarArtículo.
        Private Sub AgregaRenglón()
            AgregarArtículo()
        End Sub

        Private Sub AgregarArtículoDetalle()
            AgregarArtículo()
        End Sub

        ' Stock check of an exit: .Estados's ExistenciaSuficiente.
        Private Function VerificarCantidades_Articulo(Artículo As Database.Módulos.Inventarios.Artículos.Registro, Cantidad As Double) As Boolean
            Return ExistenciaSuficiente(Artículo, Cantidad)
        End Function

        Private Sub Control_Enter(sender As Object, e As EventArgs)
            CType(sender, Control).Focus()
        End Sub

        ' A column's menu item checked: .Proceso shows/hides the columns titled as the item.
        Private Sub ColumnaMenuItem_CheckedChanged(sender As Object, e As EventArgs)
            ctrToolItemColumnaVisible_BeforeShowSubItems(sender, e)
        End Sub

        ' Inventory parameters (duplicates, multiselection, stock validation, cost editable in entries): one record,
        ' read by the load (CargarInformación) under the names each piece gives it.
        Private objRegistro_Sys As New Database.Módulos.Inventarios.Configuración.Parámetros.Registro

        Private ReadOnly Property ConfiguraciónInventarios As Database.Módulos.Inventarios.Configuración.Parámetros.Registro
            Get
                Return objRegistro_Sys
            End Get
        End Property

        Private ReadOnly Property ctrComboBoxExAllowZero As Database.Módulos.Inventarios.Configuración.Parámetros.Registro
            Get
                Return objRegistro_Sys
            End Get
        End Property

        Private objParámetrosCompras As New Database.Módulos.Compras.Configuración.Parámetros.Registro
        Private TasasDeImpuesto As New Database.Módulos.Generales.Impuestos.Colección
        Private objMovimientos As New Database.Módulos.Inventarios.Configuración.Movimientos.Colección

        ' The movement types the user may run (the type combo's source): the loaded movement types.
        Private ReadOnly Property dtMovimientosAutorizados As Database.Módulos.Inventarios.Configuración.Movimientos.Colección
            Get
                Return objMovimientos
            End Get
        End Property

        ' The four loads of .Proceso's DoWork.
        Private Sub CargarInformación(Impuestos As Database.Módulos.Generales.Impuestos.Colección)
            Impuestos.FillRecords()
            TasasDeImpuesto = Impuestos
        End Sub

        Private Sub CargarInformación(Parámetros As Database.Módulos.Inventarios.Configuración.Parámetros.Registro)
            Parámetros.FillRecord()
            objRegistro_Sys = Parámetros
        End Sub

        Private Sub CargarInformación(Movimientos As Database.Módulos.Inventarios.Configuración.Movimientos.Colección)
            objMovimientos = Movimientos
        End Sub

        Private Sub CargarInformación(Parámetros As Database.Módulos.Compras.Configuración.Parámetros.Registro)
            Parámetros.FillRecord()
            objParámetrosCompras = Parámetros
            objConfiguraciónCompras = Parámetros ' .Formulario's name (the cost rule of a line)
        End Sub

        Private objSucursal As Database.Módulos.Generales.Sucursales.Registro

        ' Status bar texts around the branch name, and a movement's status names (idoc_sta).
        Private Const Busqueda0 As String = "Sucursal: "
        Private Const Busqueda4 As String = ""
        Private Const Activo As String = "Activo"
        Private Const Cancelado As String = "Cancelado"

        ' SQL pieces.
        Private Const MenorQue As String = "<"
        Private Const PorcentajeYComillaSimple As String = "%'"
        Private Const Folio_0 As String = "0"

        Private ReadOnly Property Notificación As String
            Get
                Return Módulos.Constantes.MensajeListo
            End Get
        End Property

        ' A line's comment was added: the state set just before (Edición) is applied again.
        Private Sub CancelarEdición()
            AplicarAcción()
        End Sub

        ' The receiving branch of a transfer (.Proceso's save): the branch chosen on the screen (.Estados's objSucursal).
        Private ReadOnly Property gráficoAnterior As Database.Módulos.Generales.Sucursales.Registro
            Get
                Return objSucursal
            End Get
        End Property

        ' The worker's three grid lookups: the movement types (the type column) and the parameters re-read.
        Private ReadOnly Property ctrGridColumnaTipoDocumento As Database.Módulos.Inventarios.Configuración.Movimientos.Colección
            Get
                Return objMovimientos
            End Get
        End Property

        Private ReadOnly Property ctrGridColumnaUnidad As Database.Módulos.Compras.Configuración.Parámetros.Registro
            Get
                Return objParámetrosCompras
            End Get
        End Property

        Private ReadOnly Property ctrGridColumnaArticuloFiltro As Database.Módulos.Inventarios.Configuración.Parámetros.Registro
            Get
                Return objRegistro_Sys
            End Get
        End Property

    End Class
End Namespace

Namespace Framework.Tools
    ''' <summary>Movimientos de inventario (007): the empty name the pieces give a box or a status with nothing chosen.</summary>
    Public NotInheritable Class Types
        Public Const ObjName As String = ""
    End Class
End Namespace

Namespace Módulos
    Partial Public Module Constantes
        ' Movimientos de inventario (007)
        Public Const ValorPredeterminadoBusquedas As String = ""
        Public Const All As String = ""
        ' Naturaleza & n & Salidas names the n-th INVDOC special action the rights window offers (Constantes.LstConceptosInv,
        ' INVENTARIOS_CONCEPTO_01…); the load authorises the movement types whose nature (icm_tip) is up to that n.
        Public Const Naturaleza As String = "INVENTARIOS_CONCEPTO_0"
        Public Const Salidas As String = ""
        Public Const Tabulador As String = "{TAB}"
        Public Const Textos7ª1 As String = " de "
        Public Const txtArtículoNoPermiteMovimientoEntrada As String = "El artículo no lleva control de existencias: no permite movimientos de inventario"
    End Module
End Namespace

Namespace Database.Módulos.Inventarios.Documentos.Renglones
    Partial Public Class Registro
        ''' <summary>Movimientos de inventario (007): the capture grid's columns by position (see the form's DB_* holders).</summary>
        Public NotInheritable Class Columnas
            Public Const Cantidad As Integer = 0
            Public Const Unidad As Integer = 1
            Public Const FactorDeConversión As Integer = 2
            Public Const Artículo As Integer = 3
            Public Const Descripción As Integer = 4
            Public Const ImporteUnitario As Integer = 5
            Public Const ImporteTotal As Integer = 6
            Public Const Comentario As String = ""
        End Class
        Public Const CostoC As Integer = Columnas.ImporteUnitario
    End Class
End Namespace

Namespace Database.Módulos.Inventarios.Documentos
    Partial Public Class Registro
        ''' <summary>Movimientos de inventario (007): invdoc columns the form filters on.</summary>
        Public NotInheritable Class Columnas
            Public Const Tipo As String = "idoc_tip"
            Public Const Folio As String = "idoc_fol"
        End Class
    End Class
End Namespace

Namespace Database.Módulos.Inventarios.Configuración.Movimientos
    Partial Public Class Registro
        ''' <summary>Movimientos de inventario (007): invcfgmov column of the movement's nature (entry/exit type).</summary>
        Public NotInheritable Class Columnas
            Public Const Naturaleza As String = "icm_tip"
            Public Const Código As String = "icm_cod"
        End Class
    End Class
End Namespace

Namespace Formularios
    Partial Public Class Principal
        ' Movimientos de inventario (007): Formularios/Inventarios/Movimientos copies this special option of the main
        ' window into its Especiales menu when it shows; no menu of the main window has it: hidden. Its action icons
        ' (search, drop-down) are blank placeholders.
        Friend WithEvents ctrItemEspecialMovimientos As New DevComponents.DotNetBar.ButtonItem With {.Name = "ctrItemEspecialMovimientos", .Visible = False}
        Friend ReadOnly ilsActionsIcons As ImageList = IconosDeAcciones()

        Private Shared Function IconosDeAcciones() As ImageList
            Dim Lista As New ImageList
            For Each Icono As Módulos.IconosAcciones In [Enum].GetValues(GetType(Módulos.IconosAcciones))
                Lista.Images.Add(New Bitmap(16, 16))
            Next
            Return Lista
        End Function
    End Class

    Partial Public Class Seguridad
        ''' <summary>Movimientos de inventario (007): the application key whose rights the serial numbers capture of a movement asks.</summary>
        Public NotInheritable Class Acciones
            Public Const CapturarBajas As String = "INVNUMSER"
        End Class
    End Class
End Namespace

Namespace Módulos
    ''' <summary>Movimientos de inventario (007): the icons of Principal.ilsActionsIcons the movements form uses.</summary>
    Public Enum IconosAcciones
        BuscarRegistro
        DesplegarCuadroCombinado
    End Enum
End Namespace

Namespace Configuracion.Seguridad
    ''' <summary>Movimientos de inventario (007): a user's action parameter that hides the cost capture of movements.</summary>
    Public NotInheritable Class Vistas
        Public Const VisualizarCapturaDeCosto As String = "VisualizarCapturaDeCosto"
    End Class
End Namespace

Namespace Database.Módulos.Finanzas.Configuración.Bancos
    ''' <summary>Movimientos de inventario (007): the notice the movements form shows when a document has financial movements.</summary>
    Public Class Registro
        Public NotInheritable Class Mensajes
            Public Const DocumentoRegistroConMovimientosFinancieros As String = "El documento tiene movimientos financieros registrados: no puede cancelarse"
        End Class
    End Class
End Namespace

Namespace Database.Módulos.Inventarios.Artículos
    Partial Public Class Registro
        ''' <summary>Movimientos de inventario (007): invart column the article lookup filters on, and the grid's total column.</summary>
        Public NotInheritable Class Columnas
            Public Const NumeroParte As String = "iart_cod"
            Public Const NumeroParteAnterior As String = "iart_cod"
            Public Const Código As String = "iart_cod"
        End Class
        Public Const DB_TOTAL_COSTO As Integer = 6
    End Class
End Namespace

Namespace Módulos
    Partial Public Module Reportes
        ' Movimientos de inventario (007): prints report number Reporte (a movement type's report) with the given SQL, as IniciaReporte.
        Public Function Render(ByVal Reporte As Integer, Optional ByVal Parámetros As String = "",
                               Optional ByVal ParentForm As System.Windows.Forms.IWin32Window = Nothing,
                               Optional ByVal SentenciaSql As String = "",
                               Optional ByVal AutoGenerarPDF As Boolean = False, Optional ByVal ArchivoPDF As String = "",
                               Optional ByVal ObjetoVariables As Object = Nothing,
                               Optional ByRef StiReport As Stimulsoft.Report.StiReport = Nothing, Optional ByRef Filtros As FiltrosReturn = Nothing) As Boolean
            Return IniciaReporte(Reporte, Parámetros, ParentForm, SentenciaSql, AutoGenerarPDF, ArchivoPDF, ObjetoVariables, StiReport, Filtros)
        End Function
    End Module
End Namespace
