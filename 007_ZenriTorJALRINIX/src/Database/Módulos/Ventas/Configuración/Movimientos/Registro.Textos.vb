Namespace Database.Módulos.Ventas.Configuración.Movimientos

    ''' <summary>
    ''' Textos con que Registro y Colección arman sus sentencias sobre vencfgmov (Estructura) y
    ''' anuncian su estado. El folio siguiente de cada tipo sale de la tabla folios de la sucursal
    ''' de trabajo y el módulo de ventas. Los parámetros se llaman como las columnas; los del
    ''' registro original llevan además ValorOriginalCapturado.
    ''' </summary>
    Friend NotInheritable Class DatosCompartidos
        Public Const Código As String = "vcm_cod"
        Public Const Nombre As String = "vcm_nom"
        Public Const Abreviatura As String = "vcm_abr"
        Public Const Tipo As String = "vcm_tip"
        Public Const Reporte As String = "vcm_rep"
        Public Const ListaCampos As String = Estructura.ListaCampos
        Public Const SentenciaSelect As String = "SELECT "
        Public Const SentenciaFrom As String = ",IFNULL(fol_sig,'') AS Folio FROM vencfgmov LEFT JOIN folios ON fol_suc='"
        Public Const TablaMovimientos As String = "' AND fol_mov=vcm_cod AND fol_mod='"
        Public Const ÚltimoMovimiento As String = "'"
        Public Const SentenciaUpdate As String = "UPDATE vencfgmov SET "
        Public Const SentenciaWhere As String = " WHERE "
        Public Const Igual As String = "=@"
        Public Const Coma As String = ","

        Friend NotInheritable Class EstatusEnum
            Inherits Movimientos.EstatusEnum
        End Class
    End Class

    ''' <summary>
    ''' Valores iniciales, sufijo de los parámetros originales y textos de estado. Un texto vacío
    ''' anuncia que la operación terminó, y es también lo que GetSentenciaUpdate devuelve cuando no
    ''' hay cambios y el sufijo de los parámetros con los valores actuales.
    ''' </summary>
    Friend Class EstatusEnum
        Public Const Ninguno As String = ""
        Public Const DefaultValue As String = ""
        Public Const ValorOriginalCapturado As String = Database.SufijoOriginal
        Public Const TablaActualizadaConÉxito As String = ""
        Public Const TablaLeídaConÉxito As String = ""
        Public Const TablaAbiertaConÉxito As String = ""
        Public Const LeyendoTabla As String = "Leyendo la tabla..."
        Public Const AbriendoTabla As String = "Abriendo la tabla..."
        Public Const ActualizandoTabla As String = "Actualizando la tabla..."
        Public Const ErrorAlLeerTabla As String = "Error al leer la tabla"
        Public Const ErrorAlAbrirTabla As String = "Error al abrir la tabla"
        Public Const ErrorAlActualizarTabla As String = "Error al actualizar la tabla"
    End Class

End Namespace
