Namespace Database.Módulos.Comunes.Configuración

  Partial Public Class Registro

    ''' <summary>
    ''' Names the configuration record (table configuracion, one row, no key) builds its statements
    ''' from: column (…Campo), parameter (…Parámetro, the column name), caption (…Texto), SET
    ''' fragments of UPDATE (each ending in one comma) and status texts.
    ''' </summary>
    Private Const ConfiguracionAvisosDesdeCampo As String = "cfg_avi_fro"
    ''' <summary>
    ''' Each parameter name is its column name with "@" in front, and it must match the placeholder
    ''' text used in EstatementInsert and in the SET fragment for that column, or the command
    ''' parameter will not bind.
    ''' </summary>
    Private Const ConfiguracionAvisosDesdeParámetro As String = "@cfg_avi_fro"
    Private Const ConfiguracionAvisosDesdeTexto As String = "Avisos desde"
    Private Const EstatementUpdateSET_ConfiguraciónDatosAvisosDesde As String = "cfg_avi_fro=@cfg_avi_fro,"
    Private Const ConfiguracionAvisosHostCampo As String = "cfg_avi_hos"
    Private Const ConfiguracionAvisosHostParámetro As String = "@cfg_avi_hos"
    Private Const ConfiguracionAvisosHostTexto As String = "Avisos host"
    Private Const EstatementUpdateSET_ConfiguraciónDatosAvisosHost As String = "cfg_avi_hos=@cfg_avi_hos,"
    Private Const ConfiguracionAvisosPuertoCampo As String = "cfg_avi_pto"
    Private Const ConfiguracionAvisosPuertoParámetro As String = "@cfg_avi_pto"
    Private Const ConfiguracionAvisosPuertoTexto As String = "Avisos puerto"
    Private Const EstatementUpdateSET_ConfiguraciónDatosAvisosPuerto As String = "cfg_avi_pto=@cfg_avi_pto,"
    Private Const ConfiguracionAvisosSSLCampo As String = "cfg_avi_ssl"
    Private Const ConfiguracionAvisosSSLParámetro As String = "@cfg_avi_ssl"
    Private Const ConfiguracionAvisosSSLTexto As String = "Avisos SSL"
    Private Const EstatementUpdateSET_ConfiguraciónDatosAvisosSSL As String = "cfg_avi_ssl=@cfg_avi_ssl,"
    Private Const ConfiguracionAvisosUsuarioCampo As String = "cfg_avi_usu"
    Private Const ConfiguracionAvisosUsuarioParámetro As String = "@cfg_avi_usu"
    Private Const ConfiguracionAvisosUsuarioTexto As String = "Avisos usuario"
    Private Const EstatementUpdateSET_ConfiguraciónDatosAvisosUsuario As String = "cfg_avi_usu=@cfg_avi_usu,"
    Private Const ConfiguracionAvisosContraseñaCampo As String = "cfg_avi_pas"
    Private Const ConfiguracionAvisosContraseñaParámetro As String = "@cfg_avi_pas"
    Private Const ConfiguracionAvisosContraseñaTexto As String = "Avisos contraseña"
    Private Const EstatementUpdateSET_ConfiguraciónDatosAvisosContraseña As String = "cfg_avi_pas=@cfg_avi_pas,"
    Private Const ConfiguracionAvisosAsuntoCampo As String = "cfg_avi_asu"
    Private Const ConfiguracionAvisosAsuntoParámetro As String = "@cfg_avi_asu"
    Private Const ConfiguracionAvisosAsuntoTexto As String = "Avisos asunto"
    Private Const EstatementUpdateSET_ConfiguraciónDatosAvisosAsunto As String = "cfg_avi_asu=@cfg_avi_asu,"
    ''' <summary>
    ''' The three FE columns follow the same Campo/Parámetro/Texto/SET pattern as the Avisos group.
    ''' </summary>
    Private Const ConfiguracionFEArchivoKeyCampo As String = "cfg_fe_key"
    Private Const ConfiguracionFEArchivoKeyParámetro As String = "@cfg_fe_key"
    Private Const ConfiguracionFEArchivoKeyTexto As String = "Archivo .key"
    Private Const EstatementUpdateSET_ConfiguraciónFEArchivoKey As String = "cfg_fe_key=@cfg_fe_key,"
    Private Const ConfiguracionFEArchivoCerCampo As String = "cfg_fe_cer"
    Private Const ConfiguracionFEArchivoCerParámetro As String = "@cfg_fe_cer"
    Private Const ConfiguracionFEArchivoCerTexto As String = "Archivo .cer"
    Private Const EstatementUpdateSET_ConfiguraciónFEArchivoCer As String = "cfg_fe_cer=@cfg_fe_cer,"
    Private Const ConfiguracionFEArchivoContraseñaCampo As String = "cfg_fe_pas"
    Private Const ConfiguracionFEArchivoContraseñaParámetro As String = "@cfg_fe_pas"
    Private Const ConfiguracionFEArchivoContraseñaTexto As String = "Contraseña del sello"
    Private Const EstatementUpdateSET_ConfiguraciónFEContraseña As String = "cfg_fe_pas=@cfg_fe_pas,"
    ''' <summary>
    ''' The custom numeric format "0" shows the port as a whole number with no group separators, so
    ''' 587 prints "587", and 1234.6 would round to "1235".
    ''' </summary>
    Private Const ConfiguracionAvisosPuertoFormato As String = "0"
    ''' <summary>
    ''' Used with EstatementSelectFROM around a column list. The leading space in " FROM " keeps the
    ''' join valid, e.g. "SELECT cfg_avi_hos FROM " plus the table name.
    ''' </summary>
    Private Const EstatementSelect As String = "SELECT "
    Private Const EstatementSelectFROM As String = " FROM " & Estructura.TableName
    ''' <summary>
    ''' Reports take every column listed in Estructura.ListaCampos, not a chosen subset.
    ''' </summary>
    Private Const EstatementSelectForReports As String = "SELECT " & Estructura.ListaCampos & " FROM " & Estructura.TableName
    ''' <summary>
    ''' Columns and placeholders pair up by position: ten of each, in the same order. Adding a field
    ''' means extending both lists at the same index.
    ''' </summary>
    Private Const EstatementInsert As String = "INSERT INTO " & Estructura.TableName & " (cfg_avi_fro,cfg_avi_hos,cfg_avi_pto,cfg_avi_ssl,cfg_avi_usu,cfg_avi_pas,cfg_avi_asu,cfg_fe_key,cfg_fe_cer,cfg_fe_pas) VALUES (@cfg_avi_fro,@cfg_avi_hos,@cfg_avi_pto,@cfg_avi_ssl,@cfg_avi_usu,@cfg_avi_pas,@cfg_avi_asu,@cfg_fe_key,@cfg_fe_cer,@cfg_fe_pas)"
    ''' <summary>
    ''' There is no WHERE clause, so this removes every row in the table.
    ''' </summary>
    Private Const EstatementDelete As String = "DELETE FROM " & Estructura.TableName
    Private Const EstatementUpdate As String = "UPDATE " & Estructura.TableName & " SET "
    ' The table holds a single row.
    Private Const EstatementUpdateWHERE_ConfiguraciónIDUnico As String = " LIMIT 1"
    Private Const ParámetroSufijoORIGINAL As String = "_Original"
    ''' <summary>
    ''' Status texts shown while the record is being read or written. EstatusError stands alone, so
    ''' it carries no detail of what failed.
    ''' </summary>
    Private Const EstatusConsultandoRegistro As String = "Consultando la configuración..."
    Private Const EstatusInsertando As String = "Insertando la configuración..."
    Private Const EstatusError As String = "Error"

  End Class

End Namespace
