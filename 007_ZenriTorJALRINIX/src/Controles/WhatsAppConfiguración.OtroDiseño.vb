Namespace Controles
''' <summary>
''' Campos del panel de datos de otro diseño de este control (empresa, vigencia, licencia, instancia, token, estado, teléfonos,
''' mensaje, archivo y envío), a los que WhatsApp/Utilerías da su estilo al abrirse. Este diseño no los muestra: quedan fuera
''' de la pantalla y el estilo no cambia nada a la vista.
''' </summary>
Partial Public Class WhatsAppConfiguración
    Friend ReadOnly ctrEtiIdEmpresa, ctrEtiVigencia, ctrLicencia, ctrTokenTitulo, ctrIntaciaTitulo, ctrInstancia, ctrToken, ctrEstado,
        ctrTelefonos, ctrMensaje, ctrArchivo, ctrEnviarTitulo As New Control
End Class
End Namespace
