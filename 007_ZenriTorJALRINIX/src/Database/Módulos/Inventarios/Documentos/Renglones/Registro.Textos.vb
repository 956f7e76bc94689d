Namespace Database.Módulos.Inventarios.Documentos.Renglones

    ''' <summary>Columnas de invren que el documento lee por nombre (Documentos.Renglones.Campos).</summary>
    Public NotInheritable Class Campos
        Public Const Renglón As String = "iren_ren"
    End Class

    ''' <summary>Textos de estado de Renglones.Registro (Mensajes de Core.Database y de Módulos no aplican aquí).</summary>
    Friend NotInheritable Class Mensajes
        Public Const ActualizandoBaseDatos As String = "Actualizando la base de datos..."
        Public Const ErrorBaseDatos As String = "Error en la base de datos"
    End Class

    ''' <summary>Textos de estado y sufijos de Renglones.Colección.</summary>
    Friend NotInheritable Class EN
        Public Const LeyendoRegistros As String = "Leyendo registros..."
        Public Const ActualizandoRegistros As String = "Actualizando registros..."
        Public Const EliminandoRegistros As String = "Eliminando registros..."
        Public Const ErrorEnLecturaDeRegistros As String = "Error en la lectura de registros"
        ' Listo es también la sentencia "sin cambios" de GetSentenciaUpdate (VACÍO) y el sufijo de los valores actuales.
        Public Const Listo As String = ""
        ' Sufijo de los valores originales: el WHERE de GetSentenciaUpdate los nombra con Parámetro.
        Public Const LlavePrimariaNueva As String = "Original"
    End Class

    ''' <summary>Listas de columnas que Renglones.Colección pasa a GetSentenciaSelect/ForFindRecord.</summary>
    Friend NotInheritable Class db
        Public Const RegistroListadoGeneral As String = Estructura.ListaCampos
        Public Const RegistroListadoGeneralForFindRecord As String = Estructura.ListaCamposForFindRecord
    End Class

    ''' <summary>
    ''' Columnas de invren; cada una es también el nombre de su parámetro (MySql.Data acepta @columna para él):
    ''' GetSentenciaUpdate arma "columna=@columna," y el WHERE "columna=@columna" &amp; Parámetro.
    ''' Los Get* de columnas que invren no tiene (de reportes de otra tabla) llevan su propio nombre.
    ''' </summary>
    Friend NotInheritable Class NombresCampos
        Public Const GetSucursal As String = "iren_suc"
        Public Const GetTipo As String = "iren_tip"
        Public Const GetFolio As String = "iren_fol"
        Public Const GetRenglón As String = "iren_ren"
        Public Const GetCantidad As String = "iren_can"
        Public Const GetUnidad As String = "iren_uni"
        Public Const GetArtículo As String = "iren_art"
        Public Const GetDescripción As String = "iren_des"
        Public Const GetImporteUnitario As String = "iren_imp_uni"
        Public Const GetImporteTotal As String = "iren_imp_tot"
        Public Const GetUso As String = "GetUso"
        Public Const GetMoneda As String = "GetMoneda"
        Public Const GetReferencia As String = "GetReferencia"
        Public Const GetReferenciaTraspaso As String = "GetReferenciaTraspaso"
        Public Const GetReferenciaSucursalSerie As String = "GetReferenciaSucursalSerie"
        Public Const GetReferenciaTipoSerie As String = "GetReferenciaTipoSerie"
        Public Const GetReferenciaFolioSerie As String = "GetReferenciaFolioSerie"
        Public Const GetSucursalReferencia As String = "GetSucursalReferencia"
        Public Const GetTipoReferencia As String = "GetTipoReferencia"
        Public Const GetFolioReferencia As String = "GetFolioReferencia"
        Public Const GetPrecioSinIVAMoneda2 As String = "GetPrecioSinIVAMoneda2"
    End Class

    ' Nombres sin significado (tablas y servidores de otro sistema): devuelven su propio nombre.
    Friend NotInheritable Class ModConexiones
        Friend NotInheritable Class Tablas
            Friend NotInheritable Class NombresCampos
                Public Const GetTipo As String = "GetTipo"
            End Class
        End Class
    End Class
    Friend NotInheritable Class eomov_inv
        Friend NotInheritable Class NombresCampos
            Public Const GetSucursalReferencia As String = "GetSucursalReferencia"
            Public Const GetTipoReferencia As String = "GetTipoReferencia"
            Public Const GetFolioReferencia As String = "GetFolioReferencia"
            Public Const GetReferencia As String = "GetReferencia"
        End Class
    End Class
    Friend NotInheritable Class NombresCamposTablaTransacciones
        Public Const GetTransacción As String = "GetTransacción"
    End Class

    Friend Module RenglonesTextos
        Public Const [From] As String = "SELECT "
        ' La tabla va en FromAlias (tras la lista de columnas): la pieza que sigue a [From] queda vacía.
        Public Const TablaNegocios As String = ""
        Public Const FromAlias As String = " FROM invren "
        Public Const [Alias] As String = "r"
        Public Const Insert As String = "INSERT INTO invren (iren_suc,iren_tip,iren_fol,iren_ren,iren_can,iren_uni,iren_fac_con,iren_art,iren_des,iren_imp_uni,iren_imp_tot) VALUES (@iren_suc,@iren_tip,@iren_fol,@iren_ren,@iren_can,@iren_uni,@iren_fac_con,@iren_art,@iren_des,@iren_imp_uni,@iren_imp_tot)"
        Public Const Delete As String = "DELETE FROM invren WHERE iren_suc=@iren_suc AND iren_tip=@iren_tip AND iren_fol=@iren_fol AND iren_ren=@iren_ren"
        Public Const Update As String = "UPDATE invren"
        Public Const [Set] As String = " SET "
        Public Const WHERE As String = " WHERE "
        Public Const [AND] As String = " AND "
        Public Const [ON] As String = " ON "
        Public Const INNER_JOIN As String = " INNER JOIN "
        Public Const InnerJoinAlias As String = " "
        Public Const AliasTipos As String = "t"
        Public Const IGUAL As String = "=@"
        Public Const Punto As String = "."
        Public Const Coma As String = ","
        Public Const Parámetro As String = "Original"
        Public Const LlavePrimaria As String = "Original"
        Public Const Condiciones As String = ""
        ' FillRecord la pasa como lista de columnas.
        Public Const WhereCondiciones As String = Estructura.ListaCampos
        Public Const t025tip As String = "t025tip"
        Public Const T025uso As String = "T025uso"
        Public Const t025aut As String = "t025aut"
        Public Const m028mon As String = "m028mon"
        Public Const TablaAlias18 As String = "TablaAlias18"
        Public Const m028monAlias18 As String = "m028monAlias18"
        Public Const eomov_invAlias18 As String = "eomov_invAlias18"
        Public Const eomov_invSucursalReferencia As String = "eomov_invSucursalReferencia"
        Public Const eomov_invTipoReferencia As String = "eomov_invTipoReferencia"
        Public Const eomov_invFolioReferencia As String = "eomov_invFolioReferencia"
        Public Const eomov_invReferencia As String = "eomov_invReferencia"
        Public Const NombreServidorAutorizaciones As String = "NombreServidorAutorizaciones"
        Public Const BaseDatosAutorizaciones As String = "BaseDatosAutorizaciones"
        Public Const NombreTablaTransacciones As String = "NombreTablaTransacciones"
    End Module

End Namespace
