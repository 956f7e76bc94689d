' Describes the inventory parameter configuration table with its name, seven columns and one typed
' property per column. The column lists come in plain, find, report and aliased forms, and every
' form keeps the same column order. Find aliases match the property names exactly, and report
' aliases add a Parámetros_ prefix.
Namespace Database.Módulos.Inventarios.Configuración.Parámetros
  Public Class Estructura
    Public Const TableName As String = "invcfgpar"
    ''' <summary>
    ''' The column order here matches the property order below, from ValidarExistencia through
    ''' ModificarCostoEnEntradas.
    ''' </summary>
    Public Const ListaCampos As String = "icp_val_exi," &
                                         "icp_per_dup," &
                                         "icp_per_mul," &
                                         "icp_con_host," &
                                         "icp_con_uuid," &
                                         "icp_cal_pre," &
                                         "icp_mod_cos"
    Public Const ListaCamposForFindRecord As String = "icp_val_exi AS ValidarExistencia," &
                                                      "icp_per_dup AS PermitirDuplicados," &
                                                      "icp_per_mul AS PermitirMultiselección," &
                                                      "icp_con_host AS ConteoHost," &
                                                      "icp_con_uuid AS ConteoUUID," &
                                                      "icp_cal_pre AS CalcularPrecios," &
                                                      "icp_mod_cos AS ModificarCostoEnEntradas"
    Public Const ListaCamposForReports As String = "icp_val_exi AS Parámetros_ValidarExistencia," &
                                                   "icp_per_dup AS Parámetros_PermitirDuplicados," &
                                                   "icp_per_mul AS Parámetros_PermitirMultiselección," &
                                                   "icp_con_host AS Parámetros_ConteoHost," &
                                                   "icp_con_uuid AS Parámetros_ConteoUUID," &
                                                   "icp_cal_pre AS Parámetros_CalcularPrecios," &
                                                   "icp_mod_cos AS Parámetros_ModificarCostoEnEntradas"
    ''' <summary>
    ''' Each column is prefixed with the literal [Alias] token and given no result name.
    ''' </summary>
    Public Const ListaCamposWithAlias As String = "[Alias].icp_val_exi," &
                                                  "[Alias].icp_per_dup," &
                                                  "[Alias].icp_per_mul," &
                                                  "[Alias].icp_con_host," &
                                                  "[Alias].icp_con_uuid," &
                                                  "[Alias].icp_cal_pre," &
                                                  "[Alias].icp_mod_cos"
    ''' <summary>
    ''' Result names join the [Alias] token to the property name with an underscore.
    ''' </summary>
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].icp_val_exi AS [Alias]_ValidarExistencia," &
                                                               "[Alias].icp_per_dup AS [Alias]_PermitirDuplicados," &
                                                               "[Alias].icp_per_mul AS [Alias]_PermitirMultiselección," &
                                                               "[Alias].icp_con_host AS [Alias]_ConteoHost," &
                                                               "[Alias].icp_con_uuid AS [Alias]_ConteoUUID," &
                                                               "[Alias].icp_cal_pre AS [Alias]_CalcularPrecios," &
                                                               "[Alias].icp_mod_cos AS [Alias]_ModificarCostoEnEntradas"
    ''' <summary>
    ''' Result names combine the [Alias] token, the Parámetros_ prefix and the property name.
    ''' </summary>
    Public Const ListaCamposForReportsWithAlias As String = "[Alias].icp_val_exi AS [Alias]_Parámetros_ValidarExistencia," &
                                                            "[Alias].icp_per_dup AS [Alias]_Parámetros_PermitirDuplicados," &
                                                            "[Alias].icp_per_mul AS [Alias]_Parámetros_PermitirMultiselección," &
                                                            "[Alias].icp_con_host AS [Alias]_Parámetros_ConteoHost," &
                                                            "[Alias].icp_con_uuid AS [Alias]_Parámetros_ConteoUUID," &
                                                            "[Alias].icp_cal_pre AS [Alias]_Parámetros_CalcularPrecios," &
                                                            "[Alias].icp_mod_cos AS [Alias]_Parámetros_ModificarCostoEnEntradas"

    ''' <summary>
    ''' Enumeration-typed, unlike the three Boolean flags.
    ''' </summary>
    Public Property ValidarExistencia As ZenriTor.JALRINIX.Módulos.Enumeraciones.TipoValidaciónEnum
    Public Property PermitirDuplicados As Boolean
    Public Property PermitirMultiselección As Boolean
    ''' <summary>
    ''' ConteoHost and ConteoUUID hold text, while the other five properties are enumerations or
    ''' Booleans.
    ''' </summary>
    Public Property ConteoHost As String
    Public Property ConteoUUID As String
    Public Property CalcularPrecios As ZenriTor.JALRINIX.Módulos.Enumeraciones.RecalcularPreciosEnum
    Public Property ModificarCostoEnEntradas As Boolean

  End Class

End Namespace
