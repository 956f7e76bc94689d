Namespace Módulos
    ' Ventas Documentos (007): lo que Formularios/Ventas/Documentos.Resultados lee de Constantes (valores de sus nombres y usos).
    Partial Public Module Constantes
        Public Const FORMULARIO_LISTO As String = "Listo"
        ' Propiedades que muestran la lista de tipos de documento (DisplayMember/ValueMember) y las
        ' columnas de los resultados de una búsqueda: código, nombre, existencia.
        Public Const CampoTipoID As String = "Código"
        Public Const CampoCódigoTipo As String = "Nombre"
        Public Const CampoExistencia As String = "Existencia"
        Public Const FormatoNumérico As String = "N2"
        Public Const AlineaciónDerecha As String = "Derecha"
        ''' <summary>Cómo sale un documento grabado: impreso o como archivo PDF (que además se envía por correo).</summary>
        Public Enum NuevoDocumentoEnum
            Impreso
            PDF
        End Enum
    End Module
End Namespace
