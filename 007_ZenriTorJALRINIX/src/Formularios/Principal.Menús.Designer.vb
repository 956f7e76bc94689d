Imports DevComponents

Namespace Formularios
Partial Class Principal
    Inherits Core.Forms.Templates.ApplicationForm

    Friend WithEvents ctrMenúInventariosDescuentos As DotNetBar.ButtonItem
    Friend WithEvents ctrToolBarUtileríasInventariosConteos As DotNetBar.ButtonItem
    Friend WithEvents ctrToolBarSATAduanas As DotNetBar.ButtonItem
    Friend WithEvents ctrToolBarSATBancos As DotNetBar.ButtonItem
    Friend WithEvents ctrToolBarSATFormasDePago As DotNetBar.ButtonItem
    Friend WithEvents ctrToolBarSATMétodosDePago As DotNetBar.ButtonItem
    Friend WithEvents ctrToolBarSATRegímenesFiscales As DotNetBar.ButtonItem
    Friend WithEvents ctrToolBarSATUsos As DotNetBar.ButtonItem
    Friend WithEvents ctrToolBarSATCatálogos As DotNetBar.ButtonItem
    Friend WithEvents ctrMenúInventariosAjustesRápidos As DotNetBar.ButtonItem
    Friend WithEvents ctrToolBarGerenciales As DotNetBar.ButtonItem
    Friend WithEvents ctrToolBarGerencialesReportes As DotNetBar.ButtonItem
    Friend WithEvents ctrMenúCooperativas As DotNetBar.ButtonItem
    Friend WithEvents ctrMenúCooperativasConfiguración As DotNetBar.ButtonItem
    Friend WithEvents ctrMenúCooperativasConfiguraciónParámetros As DotNetBar.ButtonItem
    Friend WithEvents ctrMenúCooperativasPescadores As DotNetBar.ButtonItem
    Friend WithEvents ctrMenúCooperativasConsultas As DotNetBar.ButtonItem
    Friend WithEvents ctrMenúCooperativasReportes As DotNetBar.ButtonItem
    Friend WithEvents ctrMenúCooperativasTransacciones As DotNetBar.ButtonItem
    Friend WithEvents ctrToolBarInterfacesInventariosNiveles As DotNetBar.ButtonItem
    Friend WithEvents ctrMenúInventariosConfiguraciónPrecios As DotNetBar.ButtonItem
    Friend WithEvents ctrToolBarInterfacesInventariosPaquetes As DotNetBar.ButtonItem
    Friend WithEvents ctrToolBarDashboard As DotNetBar.ButtonItem
    Friend WithEvents ctrDashboard As Core.Forms.Controles.Dashboard
    Friend WithEvents ctrMenúRestaurantes As DotNetBar.ButtonItem
    Friend WithEvents ctrMenúRestaurantesConfiguración As DotNetBar.ButtonItem
    Friend WithEvents ctrMenúRestaurantesConfiguraciónParámetros As DotNetBar.ButtonItem
    Friend WithEvents ctrMenúRestaurantesReportes As DotNetBar.ButtonItem
    Friend WithEvents ctrRestauranteServidor As Controles.RestauranteServidor
    Friend WithEvents ctrToolBarInterfacesInventariosMovimientos As DotNetBar.ButtonItem
    Friend WithEvents ctrServidorComandasPanel As DotNetBar.PanelDockContainer
    Friend WithEvents ctrServidorComandasDockContainer As DotNetBar.DockContainerItem
    Friend WithEvents ctrToolBarWhatsApp As DotNetBar.ButtonItem
    Friend WithEvents ctrToolBarWhatsAppCfg As DotNetBar.ButtonItem
    Friend WithEvents ctrToolBarWhatsAppMasivo As DotNetBar.ButtonItem
    Friend WithEvents ctrMenúGeneralesGruposUsuarios As DotNetBar.ButtonItem
    Friend WithEvents ctrToolBarWhatsAppMensajes As DotNetBar.ButtonItem
End Class
End Namespace
