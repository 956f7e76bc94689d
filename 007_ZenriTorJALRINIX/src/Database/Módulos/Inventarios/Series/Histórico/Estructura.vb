' Declares the table name, the column lists used to select from it, and one typed property per
' column of a history row. Each row ties an article, a serial, a date and a code to an origin and
' a destination, each described by Sucursal, Módulo, Tipo, Folio and Especial values, with a
' Renglón on the origin side only. The column lists come in three shapes (plain, renamed for
' searching, renamed for reports), each also in a form carrying an [Alias] token. The properties
' are plain get/set wrappers over private fields with no validation or conversion.
Namespace Database.Módulos.Inventarios.Series.Histórico
    Public Class Estructura
        ''' <summary>
        ''' Every column list below uses this table's iserh_ column names, so a query built from
        ''' them needs this table, or an alias for it, in its FROM clause.
        ''' </summary>
        Public Const TableName = "invserhis"
        ''' <summary>
        ''' Lists all 15 columns. iserh_ori_esp comes before iserh_ori_ren here, the reverse of the
        ''' order of the backing fields, so do not assume the two orders match.
        ''' </summary>
        Public Const ListaCampos = "iserh_cod,iserh_art,iserh_ser,iserh_fch," +
                                   "iserh_ori_suc,iserh_ori_mod,iserh_ori_tip,iserh_ori_fol,iserh_ori_esp,iserh_ori_ren," +
                                   "iserh_des_suc,iserh_des_mod,iserh_des_tip,iserh_des_fol,iserh_des_esp"

        ''' <summary>
        ''' Same 15 columns, each renamed with AS, so a result set built from it, such as the
        ''' DataTable from a reader, carries readable column names.
        ''' </summary>
        Public Const ListaCamposForFindRecord = "iserh_cod AS Código,iserh_art AS Artículo,iserh_ser AS Serie,iserh_fch AS Fecha," +
                                                "iserh_ori_suc AS OrigenSucursal,iserh_ori_mod AS OrigenMódulo,iserh_ori_tip AS OrigenTipo,iserh_ori_fol AS OrigenFolio," +
                                                "iserh_ori_esp AS OrigenEspecial,iserh_ori_ren AS OrigenRenglón," +
                                                "iserh_des_suc AS DestinoSucursal,iserh_des_mod AS DestinoMódulo,iserh_des_tip AS DestinoTipo,iserh_des_fol AS DestinoFolio," +
                                                "iserh_des_esp AS DestinoEspecial"

        ''' <summary>
        ''' Holds 14 columns, leaving out iserh_art. Every name is prefixed Histórico_, so these
        ''' names cannot clash with same-named columns from other tables in one result.
        ''' </summary>
        Public Const ListaCamposForReports = "iserh_cod AS Histórico_Código,iserh_ser AS Histórico_Serie,iserh_fch AS Histórico_Fecha," +
                                             "iserh_ori_suc AS Histórico_OrigenSucursal,iserh_ori_mod AS Histórico_OrigenMódulo,iserh_ori_tip AS Histórico_OrigenTipo,iserh_ori_fol AS Histórico_OrigenFolio," +
                                             "iserh_ori_esp AS Histórico_OrigenEspecial,iserh_ori_ren AS Histórico_OrigenRenglón," +
                                             "iserh_des_suc AS Histórico_DestinoSucursal,iserh_des_mod AS Histórico_DestinoMódulo,iserh_des_tip AS Histórico_DestinoTipo,iserh_des_fol AS Histórico_DestinoFolio," +
                                             "iserh_des_esp AS Histórico_DestinoEspecial"

        ''' <summary>
        ''' [Alias] is literal text, not MySQL identifier syntax, so it must be replaced with a real
        ''' table alias before the list runs; with alias h the first entry reads h.iserh_cod.
        ''' </summary>
        Public Const ListaCamposWithAlias = "[Alias].iserh_cod,[Alias].iserh_art,[Alias].iserh_ser,[Alias].iserh_fch," +
                                            "[Alias].iserh_ori_suc,[Alias].iserh_ori_mod,[Alias].iserh_ori_tip,[Alias].iserh_ori_fol,[Alias].iserh_ori_esp,[Alias].iserh_ori_ren," +
                                            "[Alias].iserh_des_suc,[Alias].iserh_des_mod,[Alias].iserh_des_tip,[Alias].iserh_des_fol,[Alias].iserh_des_esp"

        ''' <summary>
        ''' [Alias] appears in both the qualifier and the output name, so one replacement yields,
        ''' for example, h.iserh_cod AS h_Código. This lets two aliases of this table sit side by
        ''' side without duplicate column names.
        ''' </summary>
        Public Const ListaCamposForFindRecordWithAlias = "[Alias].iserh_cod AS [Alias]_Código,[Alias].iserh_art AS [Alias]_Artículo,[Alias].iserh_ser AS [Alias]_Serie,[Alias].iserh_fch AS [Alias]_Fecha," +
                                                         "[Alias].iserh_ori_suc AS [Alias]_OrigenSucursal,[Alias].iserh_ori_mod AS [Alias]_OrigenMódulo,[Alias].iserh_ori_tip AS [Alias]_OrigenTipo,[Alias].iserh_ori_fol AS [Alias]_OrigenFolio," +
                                                         "[Alias].iserh_ori_esp AS [Alias]_OrigenEspecial,[Alias].iserh_ori_ren AS [Alias]_OrigenRenglón," +
                                                         "[Alias].iserh_des_suc AS [Alias]_DestinoSucursal,[Alias].iserh_des_mod AS [Alias]_DestinoMódulo,[Alias].iserh_des_tip AS [Alias]_DestinoTipo,[Alias].iserh_des_fol AS [Alias]_DestinoFolio," +
                                                         "[Alias].iserh_des_esp AS [Alias]_DestinoEspecial"

        ''' <summary>
        ''' Combines the report subset without iserh_art with alias-prefixed names, for example
        ''' h.iserh_cod AS h_Histórico_Código.
        ''' </summary>
        Public Const ListaCamposForReportsWithAlias = "[Alias].iserh_cod AS [Alias]_Histórico_Código,[Alias].iserh_ser AS [Alias]_Histórico_Serie,[Alias].iserh_fch AS [Alias]_Histórico_Fecha," +
                                                      "[Alias].iserh_ori_suc AS [Alias]_Histórico_OrigenSucursal,[Alias].iserh_ori_mod AS [Alias]_Histórico_OrigenMódulo,[Alias].iserh_ori_tip AS [Alias]_Histórico_OrigenTipo,[Alias].iserh_ori_fol AS [Alias]_Histórico_OrigenFolio," +
                                                      "[Alias].iserh_ori_esp AS [Alias]_Histórico_OrigenEspecial,[Alias].iserh_ori_ren AS [Alias]_Histórico_OrigenRenglón," +
                                                      "[Alias].iserh_des_suc AS [Alias]_Histórico_DestinoSucursal,[Alias].iserh_des_mod AS [Alias]_Histórico_DestinoMódulo,[Alias].iserh_des_tip AS [Alias]_Histórico_DestinoTipo,[Alias].iserh_des_fol AS [Alias]_Histórico_DestinoFolio," +
                                                      "[Alias].iserh_des_esp AS [Alias]_Histórico_DestinoEspecial"
        ''' <summary>
        ''' Until set, the fields keep .NET defaults: 0 for numbers, Nothing for strings and
        ''' DateTime.MinValue for _Fecha.
        ''' </summary>
        Private _Código As Integer
        Private _Artículo As String
        Private _Serie As String
        Private _Fecha As DateTime
        Private _OrigenSucursal As String
        Private _OrigenMódulo As String
        ''' <summary>
        ''' Short holds -32768 to 32767, so origin and destination type codes must stay within that
        ''' range.
        ''' </summary>
        Private _OrigenTipo As Short
        Private _OrigenFolio As String
        Private _OrigenRenglón As Integer
        Private _OrigenEspecial As String
        Private _DestinoSucursal As String
        Private _DestinoMódulo As String
        Private _DestinoTipo As Short
        Private _DestinoFolio As String
        Private _DestinoEspecial As String

        ''' <summary>
        ''' Each alias in ListaCamposForFindRecord equals the name of one of these properties, for
        ''' example iserh_cod AS Código, which gives the column-to-property pairing.
        ''' </summary>
        Public Property Código As Integer
            Get
                Return _Código
            End Get
            Set(value As Integer)
                _Código = value
            End Set
        End Property

        Public Property Artículo As String
            Get
                Return _Artículo
            End Get
            Set(value As String)
                _Artículo = value
            End Set
        End Property

        Public Property Serie As String
            Get
                Return _Serie
            End Get
            Set(value As String)
                _Serie = value
            End Set
        End Property

        ''' <summary>
        ''' Declared as Date while its field is DateTime; in Visual Basic both name System.DateTime,
        ''' so no conversion happens.
        ''' </summary>
        Public Property Fecha As Date
            Get
                Return _Fecha
            End Get
            Set(value As Date)
                _Fecha = value
            End Set
        End Property

        Public Property OrigenSucursal As String
            Get
                Return _OrigenSucursal
            End Get
            Set(value As String)
                _OrigenSucursal = value
            End Set
        End Property

        Public Property OrigenMódulo As String
            Get
                Return _OrigenMódulo
            End Get
            Set(value As String)
                _OrigenMódulo = value
            End Set
        End Property

        Public Property OrigenTipo As Short
            Get
                Return _OrigenTipo
            End Get
            Set(value As Short)
                _OrigenTipo = value
            End Set
        End Property

        Public Property OrigenFolio As String
            Get
                Return _OrigenFolio
            End Get
            Set(value As String)
                _OrigenFolio = value
            End Set
        End Property

        Public Property OrigenRenglón As Integer
            Get
                Return _OrigenRenglón
            End Get
            Set(value As Integer)
                _OrigenRenglón = value
            End Set
        End Property

        Public Property OrigenEspecial As String
            Get
                Return _OrigenEspecial
            End Get
            Set(value As String)
                _OrigenEspecial = value
            End Set
        End Property

        ''' <summary>
        ''' The Destino properties mirror the Origen ones, except that the destination has no
        ''' Renglón.
        ''' </summary>
        Public Property DestinoSucursal As String
            Get
                Return _DestinoSucursal
            End Get
            Set(value As String)
                _DestinoSucursal = value
            End Set
        End Property

        Public Property DestinoMódulo As String
            Get
                Return _DestinoMódulo
            End Get
            Set(value As String)
                _DestinoMódulo = value
            End Set
        End Property

        Public Property DestinoTipo As Short
            Get
                Return _DestinoTipo
            End Get
            Set(value As Short)
                _DestinoTipo = value
            End Set
        End Property

        Public Property DestinoFolio As String
            Get
                Return _DestinoFolio
            End Get
            Set(value As String)
                _DestinoFolio = value
            End Set
        End Property

        ''' <summary>
        ''' Paired with iserh_des_esp, the last column in every list above.
        ''' </summary>
        Public Property DestinoEspecial As String
            Get
                Return _DestinoEspecial
            End Get
            Set(value As String)
                _DestinoEspecial = value
            End Set
        End Property
    End Class
End Namespace
