' Declares the controls of the main application window, a form derived from ApplicationForm. A
' DotNetBarManager and eight dock sites hold the bars: a menu bar, a toolbar, a context menu bar
' and a right-hand bar. The menu items cover Generales, Bancos, Inventarios, Compras, Ventas and
' Punto de Venta, and the toolbar items cover interfaces, SAT catalogues and utilities. Each
' control field is Friend WithEvents, so Handles clauses elsewhere in this partial class can bind
' to its events. A field stays Nothing until an instance is assigned to it.
Imports ZenriTor.Core
Imports ZenriTor.Core.Database
Imports ZenriTor.Core.FElectronica
Imports ZenriTor.Core.Forms
Imports ZenriTor.Core.Forms.Templates
Imports ZenriTor.Core.Office

Imports System.ComponentModel

Namespace Formularios
    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
    Partial Public Class Principal
        Inherits ZenriTor.Core.Forms.Templates.ApplicationForm

        '{Variables públicas de la pantalla}
        ''' <summary>
        ''' WithEvents lets methods in this partial class attach to this collection's events through
        ''' Handles clauses. Assigning a new collection moves those handlers to the new instance,
        ''' and setting it to Nothing detaches them.
        ''' </summary>
        Private WithEvents objSucursalesDisponibles As ZenriTor.JALRINIX.Database.Módulos.Generales.Sucursales.Colección

        '{Variables privadas de la pantalla}
        Private lstNotifications As List(Of ZenriTor.JALRINIX.Controles.Notification.NotificationInformation)

        '{Declaración de componentes obligatoria del formulario}
        Private components As System.ComponentModel.IContainer

        ''' <summary>
        ''' Owns the bars placed in the dock sites below, so bars and sites have to be wired to this
        ''' manager for docking to work.
        ''' </summary>
        Friend WithEvents ctrDotNetBarManager As DevComponents.DotNetBar.DotNetBarManager
        ''' <summary>
        ''' Dock sites are the edge containers where the manager docks bars, and they are numbered
        ''' independently of the edges they occupy.
        ''' </summary>
        Friend WithEvents DockSite4 As DevComponents.DotNetBar.DockSite
        Friend WithEvents DockSite1 As DevComponents.DotNetBar.DockSite
        ''' <summary>
        ''' Holds the ctrToolBar* items below, such as Interfaces, SAT, Utilerías and Serial.
        ''' </summary>
        Friend WithEvents ctrToolBar As DevComponents.DotNetBar.Bar
        ''' <summary>
        ''' Holds the ctrMenú* items. Their names follow the pattern module, optional Configuración,
        ''' then entry, which reflects the intended nesting of the menus.
        ''' </summary>
        Friend WithEvents ctrMenúBar As DevComponents.DotNetBar.Bar
        ''' <summary>
        ''' The Generales group covers Configuración/Parámetros, Usuarios, Empresa, Sucursales and
        ''' Impuestos.
        ''' </summary>
        Friend WithEvents ctrMenúGenerales As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúGeneralesConfiguración As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúGeneralesConfiguraciónParámetros As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúGeneralesUsuarios As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúGeneralesEmpresa As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúGeneralesSucursales As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúGeneralesImpuestos As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' Bancos has both Parámetros and Movimientos under Configuración, plus its catalogue,
        ''' operation and report entries.
        ''' </summary>
        Friend WithEvents ctrMenúBancos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúBancosConfiguración As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúBancosConfiguraciónParámetros As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúBancosConfiguraciónMovimientos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúBancosRubros As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúBancosAcreedores As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúBancosCuentas As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúBancosCheques As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúBancosMovimientos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúBancosReportes As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' Inventarios repeats the Bancos layout of Configuración, catalogues, Movimientos,
        ''' Consultas and Reportes.
        ''' </summary>
        Friend WithEvents ctrMenúInventarios As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúInventariosConfiguración As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúInventariosConfiguraciónParámetros As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúInventariosConfiguraciónMovimientos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúInventariosClasificaciones As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúInventariosArtículos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúInventariosMovimientos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúInventariosReportes As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' Compras and Ventas both add Tipos and Giros under Configuración, so changes to one
        ''' module's configuration menu usually need a matching change in the other.
        ''' </summary>
        Friend WithEvents ctrMenúCompras As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúComprasConfiguración As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúComprasConfiguraciónParámetros As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúComprasConfiguraciónMovimientos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúComprasConfiguraciónTipos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúComprasConfiguraciónGiros As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúComprasProveedores As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúComprasDocumentos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúComprasMovimientos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúComprasReportes As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' Ventas matches Compras entry for entry and adds Vendedores at the end of the field list.
        ''' </summary>
        Friend WithEvents ctrMenúVentas As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúVentasConfiguración As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúVentasConfiguraciónParámetros As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúVentasConfiguraciónMovimientos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúVentasConfiguraciónTipos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúVentasConfiguraciónGiros As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúVentasClientes As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúVentasDocumentos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúVentasMovimientos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúVentasReportes As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' A top-level entry that sits outside any module group.
        ''' </summary>
        Friend WithEvents ctrMenúCambiarContraseña As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents DockSite3 As DevComponents.DotNetBar.DockSite
        Friend WithEvents DockSite2 As DevComponents.DotNetBar.DockSite
        Friend WithEvents DockSite5 As DevComponents.DotNetBar.DockSite
        Friend WithEvents DockSite6 As DevComponents.DotNetBar.DockSite
        Friend WithEvents DockSite7 As DevComponents.DotNetBar.DockSite
        Friend WithEvents DockSite8 As DevComponents.DotNetBar.DockSite
        ''' <summary>
        ''' Another top-level entry that belongs to no module.
        ''' </summary>
        Friend WithEvents ctrMenúAcercaDe As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' A ContextMenuBar holds popup menus shown on right-click rather than a visible bar, and
        ''' ctrMenúContextualSucursales is the item it carries.
        ''' </summary>
        Friend WithEvents ctrMenúContextual As DevComponents.DotNetBar.ContextMenuBar
        Friend WithEvents ctrMenúContextualSucursales As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' Declared WithEvents so that its work and completion events can be handled on this form
        ''' through Handles clauses.
        ''' </summary>
        Friend WithEvents ctrBackgroundWorker As ZenriTor.Core.Forms.Controles.SpecialBackgroundWorker
        ''' <summary>
        ''' Each module has its own Consultas item, declared here apart from that module's other
        ''' items.
        ''' </summary>
        Friend WithEvents ctrMenúBancosConsultas As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúInventariosConsultas As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúComprasConsultas As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúVentasConsultas As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' Shows the current sucursal. It sits alongside objSucursalesDisponibles and the
        ''' Sucursales context menu item.
        ''' </summary>
        Friend WithEvents ctrInformationItemSucursal As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' A status-bar item named for avisos, next to the notifications panel declared further
        ''' down.
        ''' </summary>
        Friend WithEvents ctrStatusBarAvisos As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' Punto de Venta has Parámetros and Movimientos under Configuración, and its Movimientos
        ''' field is declared after Documentos.
        ''' </summary>
        Friend WithEvents ctrMenúPuntoDeVenta As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúPuntoDeVentaConfiguración As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúPuntoDeVentaConfiguraciónParámetros As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúPuntoDeVentaConsultas As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúPuntoDeVentaReportes As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúPuntoDeVentaDocumentos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrMenúPuntoDeVentaConfiguraciónMovimientos As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' Interfaces groups its entries per module: Inventarios with Clasificaciones, Artículos
        ''' and Precios, and Compras and Ventas declared separately below.
        ''' </summary>
        Friend WithEvents ctrToolBarInterfaces As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' A toolbar button named Serial, not tied to any module.
        ''' </summary>
        Friend WithEvents ctrToolBarSerial As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' A top-level menu item named Estilo.
        ''' </summary>
        Friend WithEvents ctrMenúEstilo As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' SAT groups the Productos and Unidades entries. The PAC utilities item is declared
        ''' separately in the Utilerías area.
        ''' </summary>
        Friend WithEvents ctrToolBarSAT As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrToolBarSATProductos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrToolBarSATUnidades As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrToolBarInterfacesInventarios As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrToolBarInterfacesInventariosClasificaciones As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrToolBarInterfacesInventariosArtículos As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrToolBarInterfacesInventariosPrecios As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' Utilerías currently holds only Inventarios, with a single CambioDePrecios entry.
        ''' </summary>
        Friend WithEvents ctrToolBarUtilerías As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrToolBarUtileríasInventarios As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrToolBarUtileríasInventariosCambioDePrecios As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrToolBarSATPACUtilerías As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' A separate bar hosting the notifications dock container, so the notifications area can
        ''' be docked independently of the menu and tool bars.
        ''' </summary>
        Friend WithEvents ctrRightBar As DevComponents.DotNetBar.Bar
        ''' <summary>
        ''' The panel control inside ctrNotificacionesDockContainer, and the place where
        ''' notification content is shown.
        ''' </summary>
        Friend WithEvents ctrNotificacionesPanel As DevComponents.DotNetBar.PanelDockContainer
        ''' <summary>
        ''' Hosts ctrNotificacionesPanel inside ctrRightBar. In DotNetBar a DockContainerItem shows
        ''' its assigned control as a dockable tab.
        ''' </summary>
        Friend WithEvents ctrNotificacionesDockContainer As DevComponents.DotNetBar.DockContainerItem
        ''' <summary>
        ''' Interfaces for Compras and Ventas each hold one catalogue entry, Proveedores and
        ''' Clientes respectively.
        ''' </summary>
        Friend WithEvents ctrToolBarInterfacesCompras As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrToolBarInterfacesComprasProveedores As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrToolBarInterfacesVentas As DevComponents.DotNetBar.ButtonItem
        Friend WithEvents ctrToolBarInterfacesVentasClientes As DevComponents.DotNetBar.ButtonItem
        ''' <summary>
        ''' Belongs to the Ventas group, although it is declared last.
        ''' </summary>
        Friend WithEvents ctrMenúVentasVendedores As DevComponents.DotNetBar.ButtonItem
    End Class
End Namespace
