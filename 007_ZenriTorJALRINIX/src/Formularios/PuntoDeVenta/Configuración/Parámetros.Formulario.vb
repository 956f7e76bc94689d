' Holds the point-of-sale parameter form, a catalog-template form split across partial class
' files. The constructor wires the controls, sizes and recolors the four tab icons, and shows the
' credit-movement selector only when the license check passes. Load then sets the add, edit and
' delete permissions and fills the option lists, reading the visibility set in the constructor.
' Shown runs after Load: it locks the work panels, shows progress and hands the data loading to
' the background worker.
Imports ZenriTor.Core.Funciones
Imports System.IO.Ports
Imports DevComponents.AdvTree
Imports DevComponents.DotNetBar
Imports ZenriTor.Core.Forms.Utilerias
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales
Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Database.Módulos.Facturación.CFDI
Imports System.Drawing.Printing

Namespace Formularios.PuntoDeVenta.Configuración

Partial Public Class Parámetros
    Inherits ZenriTor.Core.Forms.Templates.CatalogForm

#Region "Variables y constantes"

    Public WithEvents objRegistro As Database.Módulos.PuntoDeVenta.Configuración.Parámetros.Registro
    Private WithEvents objPuertoSerial As PuertoSerial
    Private colorIcono As Object = Nothing

#End Region

#Region "Inicialización de controles"

    Public Sub New()
        InitializeComponent() : UneControles()

        InicializaControles()

        ' Each tab gets the same resource image, resized to 12 by 12 pixels.
        ctrTabItemGeneral.Image = Imágenes.Resize(My.Resources.changes, 12, 12)
        ctrTabItemVarios.Image = Imágenes.Resize(My.Resources.changes, 12, 12)
        ctrTabItemPuertoSerial.Image = Imágenes.Resize(My.Resources.changes, 12, 12)
        ctrTabItemRegistro.Image = Imágenes.Resize(My.Resources.changes, 12, 12)

        ' The icon color comes from the style assigned to ctrImprimirMuestra; when no color is
        ' found, the tabs keep the unrecolored images.
        colorIcono = GetEstiloAtributo(ctrEstiloProvider.GetEstilo(ctrImprimirMuestra), Tipos.DevComponents.DotNetBar.Office2007ColorTable)

        If Not colorIcono Is Nothing Then
            ctrTabItemGeneral.Image = Imágenes.ChangeColor(ctrTabItemGeneral.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(colorIcono, Drawing.Color), True)
            ctrTabItemVarios.Image = Imágenes.ChangeColor(ctrTabItemVarios.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(colorIcono, Drawing.Color), True)
            ctrTabItemPuertoSerial.Image = Imágenes.ChangeColor(ctrTabItemPuertoSerial.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(colorIcono, Drawing.Color), True)
            ctrTabItemRegistro.Image = Imágenes.ChangeColor(ctrTabItemRegistro.Image, Color.FromArgb(0, 0, 0, 0), Color.FromArgb(255, 255, 255, 255), CType(colorIcono, Drawing.Color), True)
        End If

        ' The label and the credit-movement list are shown only when this license check is true,
        ' and Load fills that list only in that case.
        Dim visible = Módulos.Licencia.EsNuovoPay()

        LabelX23.Visible = visible
        ctrMovimientoOtorgamientoCréditos.Visible = visible

    End Sub

#End Region

#Region "Carga de la pantalla"

    ''' <summary>
    ''' Evento que se ejecuta al termino de la carga de la forma.
    ''' </summary>
    Private Sub Parámetros_Load(sender As Object, e As System.EventArgs) Handles Me.Load

        Cursor = Cursors.WaitCursor

        ' Each permission below is granted when the user's action parameters for ClaveAutorizada
        ' do not contain the matching constant.
        AccionesEspeciales = EstructuraGlobal.UsuarioDeTrabajo.GetAcciónEspecialParams(ClaveAutorizada)
        CanAddNew = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroAgregar)
        CanEdit = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEditar)
        CanDelete = Not EstructuraGlobal.UsuarioDeTrabajo.GetAcciónParams(ClaveAutorizada).Contains(Constantes.ParámetroEliminar)

        ' Registering both panels here lets BloquearControles(True) in the Shown handler lock them
        ' while data loads.
        ControlesABloquear.Add(ctrPanelWorkArea)
        ControlesABloquear.Add(ctrPanelRegistro)

        ' The ticket list starts with a "nonexistent" entry and the cuts list with a "same as
        ' tickets" entry, so every installed printer sits one position after these in both lists.
        ctrImpresoraTickets.Items.Add(Lenguaje.Propiedad.Elemento.Digitador.Inexistente)

        ctrImpresoraCortes.Items.Add(Constantes.ImpresoraCortesIgualTickets)

        'Se carga la lista de impresoras instaladas
        For Each impresora In Printing.PrinterSettings.InstalledPrinters
            ctrImpresoraTickets.Items.Add(impresora)
            ctrImpresoraCortes.Items.Add(impresora)

        Next

        ' The port list holds the "nonexistent" entry followed by two blank entries.
        ctrPuertoComunicaciones.Items.Add(Lenguaje.Propiedad.Elemento.Digitador.Inexistente)
        ctrPuertoComunicaciones.Items.Add("")
        ctrPuertoComunicaciones.Items.Add("")

        ctrMovimientoOtorgamientoCréditos.Items.Add(Lenguaje.Propiedad.Elemento.Digitador.Inexistente)

        If ctrMovimientoOtorgamientoCréditos.Visible = True Then

            ' Adds 30 options, one per day from 1 to 30, each the day prefix followed by the
            ' number formatted with the CerosPunto format string.
            For índice = 1 To 30

                ctrMovimientoOtorgamientoCréditos.Items.Add(Lenguaje.Propiedad.Elemento.Duración.Días_Menor & índice.ToString(Lenguaje.Propiedad.Elemento.Digitador.CerosPunto))

            Next

        End If

        ' Parity and stop-bit names are added in upper case.
        For Each paridad In PuertoSerial.GetParidadesList()

            ctrPuertoSerialParidad.Items.Add(paridad.ToUpper())

        Next

        For Each stopBit In PuertoSerial.GetBitsParadaList()

            ctrPuertoSerialBitsParada.Items.Add(stopBit.ToUpper())

        Next

        ' Resets the form action to 0 before ActualizaAcción refreshes the form for that state.
        FormularioAcción = 0

        ActualizaAcción()

        ' Showing and repainting here lets the form appear before the Shown handler starts the
        ' load.
        Show()
        Refresh()

    End Sub

    Private Sub Parámetros_Shown(sender As Object, e As System.EventArgs) Handles Me.Shown

        BloquearControles(True)

        ChangeProgresoControl(True, True)
        ChangeNotificación(Constantes.MensajeCargandoInformación)
        Refresh()

        'Se crea una instancia de los argumentos que serán pasados al BackgroundWorker
        Dim objArgumentos As New Clases.BackgroundWorker.Argumentos With {.Operación = Clases.BackgroundWorker.OperacionesEnum.CargandoInformación}

        'Se manda a ejecutar el BackgroundWorker        
        If Not ctrBackgroundWorker.IsBusy Then ctrBackgroundWorker.RunWorkerAsync(objArgumentos)

    End Sub

#End Region

End Class

End Namespace
