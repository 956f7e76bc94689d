Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Database.Funciones
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Comunes.Configuración

  '''*************************************************************************************************************************************************************
  ''' <summary>
  ''' Define la estructura de un registro de la tabla <see cref="TableName"></see> en la base de datos.
  ''' </summary>
  ''' <creationDate>2016/11/07</creationDate>
  ''' <lastUpdateDate>2017/04/25</lastUpdateDate>
  '''*************************************************************************************************************************************************************
  Public Class Estructura

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Nombre de la Tabla
    ''' </summary>
    ''' <creationDate>2016/11/08</creationDate>
    '''*************************************************************************************************************************************************************
    Public Const TableName = "configuracion"

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Lista de Campos (sólo campos de la tabla).
    ''' </summary>
    ''' <creationDate>2016/11/08</creationDate>
    ''' <lastUpdateDate>2018/09/03</lastUpdateDate>
    '''*************************************************************************************************************************************************************
    Public Const ListaCampos As String =
       "cfg_avi_fro," &
       "cfg_avi_hos," &
       "cfg_avi_pto," &
       "cfg_avi_ssl," &
       "cfg_avi_usu," &
       "cfg_avi_pas," &
       "cfg_avi_asu," &
       "cfg_fe_key," &
       "cfg_fe_cer," &
       "cfg_fe_pas"

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Lista de Campos (sólo campos de la tabla) - For Find Record.
    ''' </summary>
    ''' <creationDate>2016/11/08</creationDate>
    ''' <lastUpdateDate>2018/09/03</lastUpdateDate>
    '''*************************************************************************************************************************************************************
    Public Const ListaCamposForFindRecord As String =
       "cfg_avi_fro AS AvisosDesde," &
       "cfg_avi_hos AS AvisosHost," &
       "cfg_avi_pto AS AvisosPuerto," &
       "cfg_avi_ssl AS AvisosSSL," &
       "cfg_avi_usu AS AvisosUsuario," &
       "cfg_avi_pas AS AvisosContraseña," &
       "cfg_avi_asu AS AvisosAsunto," &
       "cfg_fe_key AS FEArchivoKey," &
       "cfg_fe_cer AS FEArchivoCer," &
       "cfg_fe_pas AS FEArchivoContraseña"

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Lista de Campos (sólo campos de la tabla) - For Reports.
    ''' </summary>
    ''' <creationDate>2016/11/08</creationDate>
    ''' <lastUpdateDate>2018/09/03</lastUpdateDate>
    '''*************************************************************************************************************************************************************
    Public Const ListaCamposForReports As String =
       "cfg_avi_fro AS Configuración_AvisosDesde," &
       "cfg_avi_hos AS Configuración_AvisosHost," &
       "cfg_avi_pto AS Configuración_AvisosPuerto," &
       "cfg_avi_ssl AS Configuración_AvisosSSL," &
       "cfg_avi_usu AS Configuración_AvisosUsuario," &
       "cfg_avi_pas AS Configuración_AvisosContraseña," &
       "cfg_avi_asu AS Configuración_AvisosAsunto," &
       "cfg_fe_key AS Configuración_FEArchivoKey," &
       "cfg_fe_cer AS Configuración_FEArchivoCer," &
       "cfg_fe_pas AS Configuración_FEArchivoContraseña"

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Lista de Campos (sólo campos de la tabla) - With Alias.
    ''' </summary>
    ''' <creationDate>2016/11/08</creationDate>
    ''' <lastUpdateDate>2018/09/03</lastUpdateDate>
    '''*************************************************************************************************************************************************************
    Public Const ListaCamposWithAlias As String =
       "[Alias].cfg_avi_fro," &
       "[Alias].cfg_avi_hos," &
       "[Alias].cfg_avi_pto," &
       "[Alias].cfg_avi_ssl," &
       "[Alias].cfg_avi_usu," &
       "[Alias].cfg_avi_pas," &
       "[Alias].cfg_avi_asu," &
       "[Alias].cfg_fe_key," &
       "[Alias].cfg_fe_cer," &
       "[Alias].cfg_fe_pas"

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Lista de Campos (sólo campos de la tabla) - For Find Record With Alias.
    ''' </summary>
    ''' <creationDate>2017/10/25</creationDate>
    ''' <lastUpdateDate>2018/09/03</lastUpdateDate>
    '''*************************************************************************************************************************************************************
    Public Const ListaCamposForFindRecordWithAlias As String =
       "[Alias].cfg_avi_fro AS [Alias]_AvisosDesde," &
       "[Alias].cfg_avi_hos AS [Alias]_AvisosHost," &
       "[Alias].cfg_avi_pto AS [Alias]_AvisosPuerto," &
       "[Alias].cfg_avi_ssl AS [Alias]_AvisosSSL," &
       "[Alias].cfg_avi_usu AS [Alias]_AvisosUsuario," &
       "[Alias].cfg_avi_pas AS [Alias]_AvisosContraseña," &
       "[Alias].cfg_avi_asu AS [Alias]_AvisosAsunto," &
       "[Alias].cfg_fe_key AS [Alias]_FEArchivoKey," &
       "[Alias].cfg_fe_cer AS [Alias]_FEArchivoCer," &
       "[Alias].cfg_fe_pas AS [Alias]_FEArchivoContraseña"

    '''*************************************************************************************************************************************************************
    ''' <summary>
    ''' Lista de Campos (sólo campos de la tabla) - For Report With Alias.
    ''' </summary>
    ''' <creationDate>2018/01/23</creationDate>
    ''' <lastUpdateDate>2018/09/03</lastUpdateDate>
    '''*************************************************************************************************************************************************************
    Public Const ListaCamposForReportsWithAlias As String =
       "[Alias].cfg_avi_fro AS [Alias]_Configuración_AvisosDesde," &
       "[Alias].cfg_avi_hos AS [Alias]_Configuración_AvisosHost," &
       "[Alias].cfg_avi_pto AS [Alias]_Configuración_AvisosPuerto," &
       "[Alias].cfg_avi_ssl AS [Alias]_Configuración_AvisosSSL," &
       "[Alias].cfg_avi_usu AS [Alias]_Configuración_AvisosUsuario," &
       "[Alias].cfg_avi_pas AS [Alias]_Configuración_AvisosContraseña," &
       "[Alias].cfg_avi_asu AS [Alias]_Configuración_AvisosAsunto," &
       "[Alias].cfg_fe_key AS [Alias]_Configuración_FEArchivoKey," &
       "[Alias].cfg_fe_cer AS [Alias]_Configuración_FEArchivoCer," &
       "[Alias].cfg_fe_pas AS [Alias]_Configuración_FEArchivoContraseña"

    '''************************************************************************************************************************************************************
    ''' <summary>
    ''' Campo de la tabla <see cref="TableName"></see>.<b><u></u></b>
    ''' </summary>
    ''' <creationDate>2017/10/25</creationDate>
    ''' <lastUpdateDate>2018/09/03</lastUpdateDate>
    '''************************************************************************************************************************************************************
    Public Property AvisosDesde As String

    '''************************************************************************************************************************************************************
    ''' <summary>
    ''' Campo de la tabla <see cref="TableName"></see>.<b><u></u></b>
    ''' </summary>
    ''' <creationDate>2017/10/25</creationDate>
    ''' <lastUpdateDate>2018/09/03</lastUpdateDate>
    '''************************************************************************************************************************************************************
    Public Property AvisosHost As String

    '''************************************************************************************************************************************************************
    ''' <summary>
    ''' Campo de la tabla <see cref="TableName"></see>.<b><u></u></b>
    ''' </summary>
    ''' <creationDate>2017/10/25</creationDate>
    ''' <lastUpdateDate>2018/09/03</lastUpdateDate>
    '''************************************************************************************************************************************************************
    Public Property AvisosPuerto As Integer

    '''************************************************************************************************************************************************************
    ''' <summary>
    ''' Campo de la tabla <see cref="TableName"></see>.<b><u></u></b>
    ''' </summary>
    ''' <creationDate>2017/10/25</creationDate>
    ''' <lastUpdateDate>2018/09/03</lastUpdateDate>
    '''************************************************************************************************************************************************************
    Public Property AvisosSSL As Boolean

    '''************************************************************************************************************************************************************
    ''' <summary>
    ''' Campo de la tabla <see cref="TableName"></see>.<b><u></u></b>
    ''' </summary>
    ''' <creationDate>2017/10/25</creationDate>
    ''' <lastUpdateDate>2018/09/03</lastUpdateDate>
    '''************************************************************************************************************************************************************
    Public Property AvisosUsuario As String

    '''************************************************************************************************************************************************************
    ''' <summary>
    ''' Campo de la tabla <see cref="TableName"></see>.<b><u></u></b>
    ''' </summary>
    ''' <creationDate>2017/10/25</creationDate>
    ''' <lastUpdateDate>2018/09/03</lastUpdateDate>
    '''************************************************************************************************************************************************************
    Public Property AvisosContraseña As String

    '''************************************************************************************************************************************************************
    ''' <summary>
    ''' Campo de la tabla <see cref="TableName"></see>.<b><u></u></b>
    ''' </summary>
    ''' <creationDate>2017/10/25</creationDate>
    ''' <lastUpdateDate>2018/09/03</lastUpdateDate>
    '''************************************************************************************************************************************************************
    Public Property AvisosAsunto As String

    '''************************************************************************************************************************************************************
    ''' <summary>
    ''' Campo de la tabla <see cref="TableName"></see>.<b><u></u></b>
    ''' </summary>
    ''' <creationDate>2017/10/25</creationDate>
    ''' <lastUpdateDate>2018/09/03</lastUpdateDate>
    '''************************************************************************************************************************************************************
    Public Property FEArchivoKey As String

    '''************************************************************************************************************************************************************
    ''' <summary>
    ''' Campo de la tabla <see cref="TableName"></see>.<b><u></u></b>
    ''' </summary>
    ''' <creationDate>2017/10/25</creationDate>
    ''' <lastUpdateDate>2018/09/03</lastUpdateDate>
    '''************************************************************************************************************************************************************
    Public Property FEArchivoCer As String

    '''************************************************************************************************************************************************************
    ''' <summary>
    ''' Campo de la tabla <see cref="TableName"></see>.<b><u></u></b>
    ''' </summary>
    ''' <creationDate>2017/10/25</creationDate>
    ''' <lastUpdateDate>2018/09/03</lastUpdateDate>
    '''************************************************************************************************************************************************************
    Public Property FEContraseña As String

  End Class

End Namespace
