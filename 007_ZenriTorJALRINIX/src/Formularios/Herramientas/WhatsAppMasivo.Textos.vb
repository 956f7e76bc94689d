' Herramientas WhatsAppMasivo: los textos y piezas SQL que el
' formulario lee de Recursos, con las
' tablas y columnas de sql/01-esquema.sql (mensajes, vencli) y sql/23-cooperativas-sat.sql (vcli_fch_reg).
Namespace Formularios.Herramientas

    Partial Public Class WhatsAppMasivo

        Private NotInheritable Class Recursos
            ''' <summary>Mensajes que se ofrecen: la tabla mensajes no distingue canal, así que todos.</summary>
            Public Const CatCorreoClaveWhatsApp As String = "TRUE"
            ''' <summary>Propiedad del registro de mensajes que muestra la lista.</summary>
            Public Const Nombre As String = "Nombre"
            Public Const OpciónFiltrarPorListado As String = "Todos los clientes"
            Public Const OpciónFiltrarPorFechaRegistro As String = "Clientes registrados entre dos fechas"
            Public Const ListoStatusBar As String = "Listo"
            Public Const MensajeNoParametrizadoWhatsApp As String = "La empresa no tiene configurada una instancia de WhatsApp."
            Public Const MensajeNoParametrizadoWhatsAppTitulo As String = "WhatsApp sin configurar"
            Public Const EnviarMensajesBoton As String = "Enviar mensajes"
            Public Const SiguienteBoton As String = "Siguiente"
            ''' <summary>Entre el avance y el total ("3 de 10").</summary>
            Public Const FormatoDeLongitudtexto As String = " de "
            ''' <summary>Nombre del vínculo del texto de ctrGenerarCSV.</summary>
            Public Const etiquetaGenerarCSVLink As String = "GenerarCSV"
            ''' <summary>Clientes que no están inactivos: vencli no guarda estatus, así que todos.</summary>
            Public Const etiquetaClientesSinInactivoWhere As String = "TRUE"
            Public Const NombreFiscal As String = "vcli_nom_fis"
            ''' <summary>Rango de la fecha de registro: ... &lt;del&gt; ... &lt;al&gt; ... (fechas yyyy-MM-dd, días completos).</summary>
            Public Const FechaRegistro2Where As String = "vcli_fch_reg BETWEEN '"
            Public Const FechaRegistroWhere As String = " 00:00:00' AND '"
            Public Const FechaRegistro3Where As String = " 23:59:59'"
            Public Const MensajeEnviandoWhatsApp As String = "Enviando mensaje "
            Public Const MensajeEnviandoWhatsAppPara As String = " para "
            ''' <summary>Lo que devuelve UltraMSG cuando el servicio no responde.</summary>
            Public Const CatTextoJson As String = "[Sin respuesta]"
            Public Const MensajeNoParseableWhatsApp As String = "El servicio de WhatsApp no respondió."
            ''' <summary>Llave de la respuesta JSON de "me" con el teléfono del dispositivo.</summary>
            Public Const EstiloTextoStandar As String = "success"
            Public Const MensajeErrorCargarInformación As String = "Error al cargar la información"
        End Class

    End Class

End Namespace
