Namespace Módulos
    ' Reportes y Consultas (007): textos de las ventanas Reportes/Consultas Seleccionar y Configurar.
    Partial Public Module Constantes
        Public Const FormularioReportesConfigurar As String = "ReportesConfigurar"
        Public Const MensajeCargaTerminada As String = "Carga terminada"
        ''' <summary>Separa los caracteres escritos del máximo en la barra de estado ("12 de 255").</summary>
        Public Const MensajeCaracteresDe As String = "de"
        Public Const MensajeDesbloqueandoControles As String = "Desbloqueando controles..."
        ''' <summary>Texto de los campos antes de capturar (el mismo que Reportes/Configurar escribe: "N/A").</summary>
        Public Const MensajeValorInicial As String = "N/A"
        Public Const MensajeOperaciónRealizadaConÉxito As String = "Operación realizada con éxito"
        Public Const MensajeListoParaCapturarDatos As String = "Listo para capturar datos"
        Public Const MensajeModificacion As String = "¿Salir sin guardar los cambios hechos?"
        Public Const MensajeModificacionesPendientesDeGuardar As String = "Hay modificaciones pendientes de guardar. ¿Desea guardarlas?"
        ''' <summary>
        ''' Plantilla de la descripción del reporte elegido; Reportes/Seleccionar cambia cada marca por
        ''' el código, el tipo y la descripción del reporte.
        ''' </summary>
        Public Const MensajeDescripciónAuxiliarCreacionReporteCódigo As String = "[Código]"
        Public Const MensajeDescripciónAuxiliarCreacionReporteTipo As String = "[Tipo]"
        Public Const MensajeDescripciónAuxiliarCreacionReporteDescripción As String = "[Descripción]"
        Public Const MensajeDescripciónAuxiliarCreacionReporte As String = "Reporte " & MensajeDescripciónAuxiliarCreacionReporteCódigo & " de tipo " & MensajeDescripciónAuxiliarCreacionReporteTipo & ": " & MensajeDescripciónAuxiliarCreacionReporteDescripción
        Public Const FormatoCódigoUnico As String = "00000"
        ''' <summary>Separador de palabras en los nombres de las enumeraciones de tipos de reporte.</summary>
        Public Const Guion As String = "_"
        ' Reportes (007), Diseñador: NombreReferencia/SQL sin valor, y la marca de un título recortado.
        Public Const NINGUNO As String = ""
        Public Const TresPuntos As String = "..."
    End Module
End Namespace
