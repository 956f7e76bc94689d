Namespace Filtros.Inventarios
    ' Filtros: textos y piezas SQL que nombra el filtro de etiquetas
    ' (invart/invclf, invren, invcfgmov).
    Partial Public Class Etiquetas

        ''' <summary>Constantes de este filtro (evita la ambigüedad entre My.Resources.Constantes y Módulos.Constantes).</summary>
        Private NotInheritable Class Constantes
            Public Const ValorCampoVacio As String = ""
            Public Const MensajeEsperandoDeInformación As String = "Esperando información..."
            Public Const TituloMensajeFallaEliminación As String = "No se pudo eliminar"
            ''' <summary>
            ''' These are read-only properties rather than Const members. Each getter returns the
            ''' same-named member of Módulos.Constantes when it is read, so this nested class only
            ''' resolves the name clash and keeps a single source for these texts.
            ''' </summary>
            Public Shared ReadOnly Property CaracteresDisponibles As String
                Get
                    Return Módulos.Constantes.CaracteresDisponibles
                End Get
            End Property
            Public Shared ReadOnly Property MensajeCargandoInformación As String
                Get
                    Return Módulos.Constantes.MensajeCargandoInformación
                End Get
            End Property
            Public Shared ReadOnly Property MensajeErrorInesperado As String
                Get
                    Return Módulos.Constantes.MensajeErrorInesperado
                End Get
            End Property
            Public Shared ReadOnly Property MensajeGrabandoInformación As String
                Get
                    Return Módulos.Constantes.MensajeGrabandoInformación
                End Get
            End Property
            ''' <summary>
            ''' ParámetroAgregar, ParámetroEditar and ParámetroEliminar forward the module's
            ''' operation parameters unchanged. Any comparison against them therefore follows
            ''' whatever Módulos.Constantes returns.
            ''' </summary>
            Public Shared ReadOnly Property ParámetroAgregar As String
                Get
                    Return Módulos.Constantes.ParámetroAgregar
                End Get
            End Property
            Public Shared ReadOnly Property ParámetroEditar As String
                Get
                    Return Módulos.Constantes.ParámetroEditar
                End Get
            End Property
            Public Shared ReadOnly Property ParámetroEliminar As String
                Get
                    Return Módulos.Constantes.ParámetroEliminar
                End Get
            End Property
        End Class

        Private NotInheritable Class Textos
            Public Const Etiquetas_TipoDePartidaPorClasificación As String = "Por clasificación"
            Public Const Etiquetas_TipoDePartidaPorArtículo As String = "Por artículo"
            Public Const Etiquetas_TipoDePartidaPorDocumento As String = "Por documento"
            Public Const Etiquetas_TipoOrdenaciónPorCódigo As String = "Por código"
            Public Const Etiquetas_TipoOrdenaciónPorNombre As String = "Por nombre"
            ''' <summary>Títulos de las búsquedas (BuscarRegistro los recibe como TextoTítulo).</summary>
            Public Const ctrBusquedaClasificaciones As String = "Seleccione la clasificación"
            Public Const ctrBusquedaArtículos As String = "Seleccione el artículo"
            Public Const ctrBusquedaDocumentos As String = "Seleccione el documento"
            ''' <summary>
            ''' The spaces on both sides let range pieces be joined directly, with no extra padding.
            ''' </summary>
            Public Const SQLAND As String = " AND "
            ' Rangos: 1/3 desde (código/nombre), 4/5 hasta (código/nombre), 2 cierra el valor.
            Public Const CondicionClasificación1 As String = "iart_clf >= '"
            Public Const CondicionClasificación2 As String = "'"
            Public Const CondicionClasificación3 As String = "iclf_nom >= '"
            ''' <summary>
            ''' The upper bounds use a strict "&lt;", so the "hasta" value itself is excluded.
            ''' Example: codes from A to M give iart_clf &gt;= 'A' AND iart_clf &lt; 'M', built as
            ''' CondicionClasificación1, A, CondicionClasificación2, SQLAND,
            ''' CondicionClasificación4, M and CondicionClasificación2.
            ''' </summary>
            Public Const CondicionClasificación4 As String = "iart_clf < '"
            Public Const CondicionClasificación5 As String = "iclf_nom < '"
            Public Const CondicionArtículos1 As String = "iart_cod >= '"
            Public Const CondicionArtículos2 As String = "'"
            ''' <summary>
            ''' Sorting by name uses 3 and 5 instead of 1 and 4. Example: iart_nom &gt;= 'Clavo' AND
            ''' iart_nom &lt; 'Tornillo'.
            ''' </summary>
            Public Const CondicionArtículos3 As String = "iart_nom >= '"
            Public Const CondicionArtículos4 As String = "iart_cod < '"
            Public Const CondicionArtículos5 As String = "iart_nom < '"
            ''' <summary>Sin rango: 6 + 7 es la condición entera; con rango (y en documentos) 8 se añade tras ella.</summary>
            Public Const CondicionArtículos6 As String = "iart_cod"
            ''' <summary>
            ''' The leading space is needed because this piece is appended directly after the column
            ''' name in CondicionArtículos6.
            ''' </summary>
            Public Const CondicionArtículos7 As String = " IS NOT NULL"
            ''' <summary>
            ''' Example with a range: iart_cod &gt;= 'A' AND iart_cod &lt; 'M' AND iart_cod IS NOT
            ''' NULL. The piece starts with its own AND, so no SQLAND goes before it.
            ''' </summary>
            Public Const CondicionArtículos8 As String = " AND iart_cod IS NOT NULL"
            ' Documentos: renglones de un tipo en la sucursal de trabajo, desde un folio.
            Public Const CondicionSucursal1 As String = "iren_suc = '"
            ''' <summary>
            ''' Only the branch value is quoted; the type after iren_tip = goes in bare, as a
            ''' number. Example: iren_suc = '01' AND iren_tip = 5, followed by CondicionMayorOIgual,
            ''' the folio and CondicionFolio1, giving AND iren_fol &gt;= '100'.
            ''' </summary>
            Public Const CondicionSucursal2 As String = "' AND iren_tip = "
            Public Const CondicionSucursal3 As String = ""
            Public Const CondicionMayorOIgual As String = " AND iren_fol >= '"
            Public Const CondicionFolio1 As String = "'"
            ''' <summary>Tipos de movimiento que tienen formato de impresión (invcfgmov.icm_rep).</summary>
            Public Const CondicionExistenciaMovimientoConFormato As String = "icm_rep <> 0"
            ''' <summary>Lista que el reporte de etiquetas (Reportes.CreateReportData) arma según el origen.</summary>
            Public Const SQLRecibo1 As String = Database.Módulos.Inventarios.Kits.Registro.SelectComponentes
            Public Const SQLRecibo2 As String = Database.Módulos.Inventarios.Kits.Registro.SelectReemplazo
            Public Const SQLRecibo3 As String = Database.Módulos.Inventarios.Kits.Registro.SelectReemplazoDocumento
        End Class

    End Class
End Namespace

Namespace My.Resources
    ' Filtros: el icono de búsqueda de 16 que nombra Filtros/Inventarios/Etiquetas es Iconos.Buscar.
    Partial Friend Class Iconos
        ''' <summary>
        ''' This alias returns the Buscar bitmap of the same partial class, so the name the labels
        ''' filter uses resolves to the existing icon.
        ''' </summary>
        Friend Shared ReadOnly Property Busqueda16() As System.Drawing.Bitmap
            Get
                Return Buscar
            End Get
        End Property
    End Class
End Namespace
