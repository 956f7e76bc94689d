' Declares the table name and column lists for the point-of-sale parameters table, plus one plain
' property per setting. Each list names the same nine pvcp_ columns in the same order. The
' find-record lists alias each column to the matching property name, and the report lists add a
' Parámetros_ prefix, so results can be matched to properties or to report fields by name. The
' WithAlias variants carry the literal token [Alias] before each column and inside each alias, and
' it must be replaced by a table alias before the text is used in a query.
Namespace Database.Módulos.PuntoDeVenta.Configuración.Parámetros
  Public Class Estructura
    Public Const TableName As String = "pvtacfgpar"

    ''' <summary>
    ''' Bare column names in a fixed order; the other five lists follow this same order.
    ''' </summary>
    Public Const ListaCampos As String = "pvcp_ini_fol,pvcp_fac_art,pvcp_uno_def,pvcp_pag_tot,pvcp_cfg_tic,pvcp_cfg_cor,pvcp_cfg_pag,pvcp_cfg_seg,pvcp_cfg_efe"
    ''' <summary>
    ''' Each alias equals a property name below, so pvcp_cfg_seg, for instance, comes back as
    ''' ClavesDeSeguridad rather than as a name derived from the column.
    ''' </summary>
    Public Const ListaCamposForFindRecord As String = "pvcp_ini_fol AS IniciarFoliaciónDiariamente,pvcp_fac_art AS ArtículoFacturación,pvcp_uno_def AS UnoDefault,pvcp_pag_tot AS PagoTotalDefault,pvcp_cfg_tic AS ConfiguraciónTicket,pvcp_cfg_cor AS ConfiguraciónCorte,pvcp_cfg_pag AS ConfiguraciónPago,pvcp_cfg_seg AS ClavesDeSeguridad,pvcp_cfg_efe AS ConfiguraciónEfectivo"
    ''' <summary>
    ''' Same columns as the find-record list, but each alias gets a Parámetros_ prefix, so they stay
    ''' distinct when joined with other tables' report fields.
    ''' </summary>
    Public Const ListaCamposForReports As String = "pvcp_ini_fol AS Parámetros_IniciarFoliaciónDiariamente,pvcp_fac_art AS Parámetros_ArtículoFacturación,pvcp_uno_def AS Parámetros_UnoDefault,pvcp_pag_tot AS Parámetros_PagoTotalDefault,pvcp_cfg_tic AS Parámetros_ConfiguraciónTicket,pvcp_cfg_cor AS Parámetros_ConfiguraciónCorte,pvcp_cfg_pag AS Parámetros_ConfiguraciónPago,pvcp_cfg_seg AS Parámetros_ClavesDeSeguridad,pvcp_cfg_efe AS Parámetros_ConfiguraciónEfectivo"

    Public Const ListaCamposWithAlias As String = "[Alias].pvcp_ini_fol,[Alias].pvcp_fac_art,[Alias].pvcp_uno_def,[Alias].pvcp_pag_tot,[Alias].pvcp_cfg_tic,[Alias].pvcp_cfg_cor,[Alias].pvcp_cfg_pag,[Alias].pvcp_cfg_seg,[Alias].pvcp_cfg_efe"
    ''' <summary>
    ''' [Alias] appears twice per column, as the table qualifier and as the alias prefix. With alias
    ''' x, pvcp_ini_fol comes back as x_IniciarFoliaciónDiariamente.
    ''' </summary>
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].pvcp_ini_fol AS [Alias]_IniciarFoliaciónDiariamente,[Alias].pvcp_fac_art AS [Alias]_ArtículoFacturación,[Alias].pvcp_uno_def AS [Alias]_UnoDefault,[Alias].pvcp_pag_tot AS [Alias]_PagoTotalDefault,[Alias].pvcp_cfg_tic AS [Alias]_ConfiguraciónTicket,[Alias].pvcp_cfg_cor AS [Alias]_ConfiguraciónCorte,[Alias].pvcp_cfg_pag AS [Alias]_ConfiguraciónPago,[Alias].pvcp_cfg_seg AS [Alias]_ClavesDeSeguridad,[Alias].pvcp_cfg_efe AS [Alias]_ConfiguraciónEfectivo"
    Public Const ListaCamposForReportsWithAlias As String = "[Alias].pvcp_ini_fol AS [Alias]_Parámetros_IniciarFoliaciónDiariamente,[Alias].pvcp_fac_art AS [Alias]_Parámetros_ArtículoFacturación,[Alias].pvcp_uno_def AS [Alias]_Parámetros_UnoDefault,[Alias].pvcp_pag_tot AS [Alias]_Parámetros_PagoTotalDefault,[Alias].pvcp_cfg_tic AS [Alias]_Parámetros_ConfiguraciónTicket,[Alias].pvcp_cfg_cor AS [Alias]_Parámetros_ConfiguraciónCorte,[Alias].pvcp_cfg_pag AS [Alias]_Parámetros_ConfiguraciónPago,[Alias].pvcp_cfg_seg AS [Alias]_Parámetros_ClavesDeSeguridad,[Alias].pvcp_cfg_efe AS [Alias]_Parámetros_ConfiguraciónEfectivo"

    ''' <summary>
    ''' Three settings are Boolean and default to False; the string settings default to Nothing,
    ''' since no constructor sets them.
    ''' </summary>
    Private IniciarFoliaciónDiariamenteP As Boolean
    Public Property IniciarFoliaciónDiariamente As Boolean
      Get
        Return IniciarFoliaciónDiariamenteP
      End Get
      Set(ByVal Value As Boolean)
        IniciarFoliaciónDiariamenteP = Value
      End Set
    End Property

    Private ArtículoFacturaciónP As String
    Public Property ArtículoFacturación As String
      Get
        Return ArtículoFacturaciónP
      End Get
      Set(ByVal Value As String)
        ArtículoFacturaciónP = Value
      End Set
    End Property

    Private UnoDefaultP As Boolean
    Public Property UnoDefault As Boolean
      Get
        Return UnoDefaultP
      End Get
      Set(ByVal Value As Boolean)
        UnoDefaultP = Value
      End Set
    End Property

    Private PagoTotalDefaultP As Boolean
    Public Property PagoTotalDefault As Boolean
      Get
        Return PagoTotalDefaultP
      End Get
      Set(ByVal Value As Boolean)
        PagoTotalDefaultP = Value
      End Set
    End Property

    Private ConfiguraciónTicketP As String
    Public Property ConfiguraciónTicket As String
      Get
        Return ConfiguraciónTicketP
      End Get
      Set(ByVal Value As String)
        ConfiguraciónTicketP = Value
      End Set
    End Property

    Private ConfiguraciónCorteP As String
    Public Property ConfiguraciónCorte As String
      Get
        Return ConfiguraciónCorteP
      End Get
      Set(ByVal Value As String)
        ConfiguraciónCorteP = Value
      End Set
    End Property

    Private ConfiguraciónPagoP As String
    Public Property ConfiguraciónPago As String
      Get
        Return ConfiguraciónPagoP
      End Get
      Set(ByVal Value As String)
        ConfiguraciónPagoP = Value
      End Set
    End Property

    Private ClavesDeSeguridadP As String
    ''' <summary>
    ''' Backed by column pvcp_cfg_seg in every list, despite the name difference.
    ''' </summary>
    Public Property ClavesDeSeguridad As String
      Get
        Return ClavesDeSeguridadP
      End Get
      Set(ByVal Value As String)
        ClavesDeSeguridadP = Value
      End Set
    End Property

    Private ConfiguraciónEfectivoP As String
    Public Property ConfiguraciónEfectivo As String
      Get
        Return ConfiguraciónEfectivoP
      End Get
      Set(ByVal Value As String)
        ConfiguraciónEfectivoP = Value
      End Set
    End Property

    ''' <summary>
    ''' The only property with no column in any of the lists above, so none of these select lists
    ''' returns a value for it.
    ''' </summary>
    Private ParámetrosEspecialesP As String
    Public Property ParámetrosEspeciales As String
      Get
        Return ParámetrosEspecialesP
      End Get
      Set(ByVal Value As String)
        ParámetrosEspecialesP = Value
      End Set
    End Property
  End Class
End Namespace
