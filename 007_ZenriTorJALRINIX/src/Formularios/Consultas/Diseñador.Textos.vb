Namespace Formularios.Consultas

    ' Textos que Diseñador.vb nombra.
    Partial Class Diseñador

        ''' <summary>Sin nombre de referencia / sin contenido leído (el diseñador compara contra él).</summary>
        Private Const cvAgrupación As String = ""
        Private Const cvActitudPreparada As String = "Preparado."
        Private Const cvFiltroSOLOXML As String = "Archivos XML (*.xml)|*.xml"
        Private Const cvSeleccionarArchivoASValidar As String = "Seleccionar archivo a validar"
        Private Const cvSeCreoEsteArchivoXML As String = "Consulta.xml"
        Private Const cvExportarAlArchivoXML As String = "Exportar al archivo XML"

    End Class

End Namespace
