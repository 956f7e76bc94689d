' Describes the client table in two ways: constant column lists used to build SELECT text, and a
' data holder with one backing field per client attribute. The lists come in three shapes: raw
' columns, columns renamed for search results and columns renamed for reports. Each shape also has
' a copy with every column qualified by an alias, so it can sit inside a join. The properties read
' and write their fields with no checks, so any rule on codes, amounts or ranges has to be applied
' by whatever fills or saves the object.
Option Explicit On
Imports ZenriTor.JALRINIX.Módulos.Bases
Imports ZenriTor.JALRINIX.Bases.Templates
Namespace Database.Módulos.Ventas.Clientes
''' <summary>
''' The constants are built at compile time from Textos members, so each of those members must
''' itself be a constant, and the instance part holds one client's values. Nothing in this class
''' opens a connection or runs SQL.
''' </summary>
Public Class Estructura
    ''' <summary>
    ''' Name of the client table, taken from Textos so the SQL text and these lists share one
    ''' spelling.
    ''' </summary>
    Public Const TableName As String = Textos.vencli
    ''' <summary>
    ''' Twenty-three columns joined by Coma with no trailing separator, running from vcli_cod to
    ''' vcli_reg_fis. vcli_tip, vcli_gir and vcli_reg_fis come back only as their stored values, not
    ''' as the records held in Tipo, Giro and RégimenFiscal. Adding a column means putting a Coma
    ''' after the current last entry and giving the new value a field to land in.
    ''' </summary>
    Public Const ListaCampos As String = Textos.vcli_cod & Textos.Coma _
                                       & Textos.vcli_nom_fis & Textos.Coma _
                                       & Textos.vcli_nom_com & Textos.Coma _
                                       & Textos.vcli_cal & Textos.Coma _
                                       & Textos.vcli_num_ext & Textos.Coma _
                                       & Textos.vcli_num_int & Textos.Coma _
                                       & Textos.vcli_col & Textos.Coma _
                                       & Textos.vcli_cp & Textos.Coma _
                                       & Textos.vcli_ciu & Textos.Coma _
                                       & Textos.vcli_mun & Textos.Coma _
                                       & Textos.vcli_est & Textos.Coma _
                                       & Textos.vcli_pai & Textos.Coma _
                                       & Textos.vcli_tel1 & Textos.Coma _
                                       & Textos.vcli_tel2 & Textos.Coma _
                                       & Textos.vcli_rfc & Textos.Coma _
                                       & Textos.vcli_dia_cre & Textos.Coma _
                                       & Textos.vcli_com & Textos.Coma _
                                       & Textos.vcli_tip & Textos.Coma _
                                       & Textos.vcli_gir & Textos.Coma _
                                       & Textos.vcli_lis_pre & Textos.Coma _
                                       & Textos.vcli_ret_isr & Textos.Coma _
                                       & Textos.vcli_ret_iva & Textos.Coma _
                                       & Textos.vcli_reg_fis
    ''' <summary>
    ''' Nineteen columns for search results, each renamed with AS to a Textos heading. The list
    ''' drops comments, price list, both retentions and tax regime. It shows vct_nom and vcg_nom in
    ''' place of the raw vcli_tip and vcli_gir values and ends with a balance column.
    ''' IFNULL(vsal_sal, Cero) replaces a missing balance with the Cero text, so a client with no
    ''' balance value still gets one. vct_nom, vcg_nom and vsal_sal are not among ListaCampos'
    ''' columns, so any statement using this list has to bring their tables into the FROM clause.
    ''' </summary>
    Public Const ListaCamposForFindRecord As String = Textos.vcli_cod & Textos.AS & Textos.Código & Textos.Coma _
                                                    & Textos.vcli_nom_fis & Textos.AS & Textos.NombreFiscal & Textos.Coma _
                                                    & Textos.vcli_nom_com & Textos.AS & Textos.NombreComercial & Textos.Coma _
                                                    & Textos.vcli_cal & Textos.AS & Textos.Calle & Textos.Coma _
                                                    & Textos.vcli_num_ext & Textos.AS & Textos.NúmeroExterior & Textos.Coma _
                                                    & Textos.vcli_num_int & Textos.AS & Textos.NúmeroInterior & Textos.Coma _
                                                    & Textos.vcli_col & Textos.AS & Textos.Colonia & Textos.Coma _
                                                    & Textos.vcli_cp & Textos.AS & Textos.CódigoPostal & Textos.Coma _
                                                    & Textos.vcli_ciu & Textos.AS & Textos.Ciudad & Textos.Coma _
                                                    & Textos.vcli_mun & Textos.AS & Textos.Municipio & Textos.Coma _
                                                    & Textos.vcli_est & Textos.AS & Textos.Estado & Textos.Coma _
                                                    & Textos.vcli_pai & Textos.AS & Textos.País & Textos.Coma _
                                                    & Textos.vcli_tel1 & Textos.AS & Textos.Teléfono1 & Textos.Coma _
                                                    & Textos.vcli_tel2 & Textos.AS & Textos.Teléfono2 & Textos.Coma _
                                                    & Textos.vcli_rfc & Textos.AS & Textos.RFC & Textos.Coma _
                                                    & Textos.vct_nom & Textos.AS & Textos.Tipo & Textos.Coma _
                                                    & Textos.vcg_nom & Textos.AS & Textos.Giro & Textos.Coma _
                                                    & Textos.vcli_dia_cre & Textos.AS & Textos.DíasDeCrédito & Textos.Coma _
                                                    & Textos.IFNULL & Textos.ParéntesisAbierto & Textos.vsal_sal & Textos.Coma & Textos.Cero _
                                                    & Textos.ParéntesisCerrado & Textos.AS & Textos.Saldo
    ''' <summary>
    ''' Twenty-one columns for reports, each renamed to a Cliente_ heading from Textos. Unlike the
    ''' search list, it keeps comments, price list and both retentions. It leaves out type, line of
    ''' business and tax regime entirely, and it ends with the same IFNULL balance column. Headings
    ''' differ from the search list, so a report bound to these names cannot read a result built
    ''' from ListaCamposForFindRecord.
    ''' </summary>
    Public Const ListaCamposForReports As String = Textos.vcli_cod & Textos.AS & Textos.Cliente_Código & Textos.Coma _
                                                  & Textos.vcli_nom_fis & Textos.AS & Textos.Cliente_NombreFiscal & Textos.Coma _
                                                  & Textos.vcli_nom_com & Textos.AS & Textos.Cliente_NombreComercial & Textos.Coma _
                                                  & Textos.vcli_cal & Textos.AS & Textos.Cliente_Calle & Textos.Coma _
                                                  & Textos.vcli_num_ext & Textos.AS & Textos.Cliente_NúmeroExterior & Textos.Coma _
                                                  & Textos.vcli_num_int & Textos.AS & Textos.Cliente_NúmeroInterior & Textos.Coma _
                                                  & Textos.vcli_col & Textos.AS & Textos.Cliente_Colonia & Textos.Coma _
                                                  & Textos.vcli_cp & Textos.AS & Textos.Cliente_CódigoPostal & Textos.Coma _
                                                  & Textos.vcli_ciu & Textos.AS & Textos.Cliente_Ciudad & Textos.Coma _
                                                  & Textos.vcli_mun & Textos.AS & Textos.Cliente_Municipio & Textos.Coma _
                                                  & Textos.vcli_est & Textos.AS & Textos.Cliente_Estado & Textos.Coma _
                                                  & Textos.vcli_pai & Textos.AS & Textos.Cliente_País & Textos.Coma _
                                                  & Textos.vcli_tel1 & Textos.AS & Textos.Cliente_Teléfono1 & Textos.Coma _
                                                  & Textos.vcli_tel2 & Textos.AS & Textos.Cliente_Teléfono2 & Textos.Coma _
                                                  & Textos.vcli_rfc & Textos.AS & Textos.Cliente_RFC & Textos.Coma _
                                                  & Textos.vcli_dia_cre & Textos.AS & Textos.Cliente_DíasDeCrédito & Textos.Coma _
                                                  & Textos.vcli_com & Textos.AS & Textos.Cliente_Comentarios & Textos.Coma _
                                                  & Textos.vcli_lis_pre & Textos.AS & Textos.Cliente_ListaDePrecios & Textos.Coma _
                                                  & Textos.vcli_ret_isr & Textos.AS & Textos.Cliente_RetenciónISR & Textos.Coma _
                                                  & Textos.vcli_ret_iva & Textos.AS & Textos.Cliente_RetenciónIVA & Textos.Coma _
                                                  & Textos.IFNULL & Textos.ParéntesisAbierto & Textos.vsal_sal & Textos.Coma & Textos.Cero _
                                                  & Textos.ParéntesisCerrado & " As " & Textos.Cliente_Saldo
    ''' <summary>
    ''' Same 23 columns in the same order as ListaCampos, each written as Alias, Punto, column. The
    ''' Alias text must match the name given to the client table in the FROM clause, or every column
    ''' reference fails. In MySQL the result columns keep their bare names, so rows from this list
    ''' carry the same names as rows from ListaCampos.
    ''' </summary>
    Public Const ListaCamposWithAlias As String = Textos.Alias & Textos.Punto & Textos.vcli_cod & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_nom_fis & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_nom_com & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_cal & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_num_ext & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_num_int & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_col & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_cp & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_ciu & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_mun & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_est & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_pai & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_tel1 & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_tel2 & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_rfc & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_dia_cre & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_com & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_tip & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_gir & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_lis_pre & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_ret_isr & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_ret_iva & Textos.Coma _
                                                & Textos.Alias & Textos.Punto & Textos.vcli_reg_fis
    ''' <summary>
    ''' The search list in aliased form: the same 19 entries in the same order. Each source column
    ''' is qualified by Alias and Punto, and each heading gets Alias, GuiónBajo and the search
    ''' heading. The result names therefore differ from those of ListaCamposForFindRecord, and code
    ''' reading by heading must use the prefixed names. The IFNULL balance keeps its Cero fallback
    ''' inside the alias form.
    ''' </summary>
    Public Const ListaCamposForFindRecordWithAlias As String = Textos.Alias & Textos.Punto & Textos.vcli_cod & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Código & Textos.Coma _
                                                             & Textos.Alias & Textos.Punto & Textos.vcli_nom_fis & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.NombreFiscal & Textos.Coma _
                                                             & Textos.Alias & Textos.Punto & Textos.vcli_nom_com & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.NombreComercial & Textos.Coma _
                                                             & Textos.Alias & Textos.Punto & Textos.vcli_cal & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Calle & Textos.Coma _
                                                             & Textos.Alias & Textos.Punto & Textos.vcli_num_ext & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.NúmeroExterior & Textos.Coma _
                                                             & Textos.Alias & Textos.Punto & Textos.vcli_num_int & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.NúmeroInterior & Textos.Coma _
                                                             & Textos.Alias & Textos.Punto & Textos.vcli_col & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Colonia & Textos.Coma _
                                                             & Textos.Alias & Textos.Punto & Textos.vcli_cp & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.CódigoPostal & Textos.Coma _
                                                             & Textos.Alias & Textos.Punto & Textos.vcli_ciu & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Ciudad & Textos.Coma _
                                                             & Textos.Alias & Textos.Punto & Textos.vcli_mun & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Municipio & Textos.Coma _
                                                             & Textos.Alias & Textos.Punto & Textos.vcli_est & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Estado & Textos.Coma _
                                                             & Textos.Alias & Textos.Punto & Textos.vcli_pai & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.País & Textos.Coma _
                                                             & Textos.Alias & Textos.Punto & Textos.vcli_tel1 & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Teléfono1 & Textos.Coma _
                                                             & Textos.Alias & Textos.Punto & Textos.vcli_tel2 & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Teléfono2 & Textos.Coma _
                                                             & Textos.Alias & Textos.Punto & Textos.vcli_rfc & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.RFC & Textos.Coma _
                                                             & Textos.Alias & Textos.Punto & Textos.vct_nom & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Tipo & Textos.Coma _
                                                             & Textos.Alias & Textos.Punto & Textos.vcg_nom & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Giro & Textos.Coma _
                                                             & Textos.Alias & Textos.Punto & Textos.vcli_dia_cre & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.DíasDeCrédito & Textos.Coma _
                                                             & Textos.IFNULL & Textos.ParéntesisAbierto & Textos.Alias & Textos.Punto & Textos.vsal_sal & Textos.Coma & Textos.Cero _
                                                             & Textos.ParéntesisCerrado & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Saldo
    ''' <summary>
    ''' The report list in aliased form: the same 21 entries in the same order as
    ''' ListaCamposForReports. Each source column is written as Alias, Punto, column, and each
    ''' heading as Alias, GuiónBajo and the Cliente_ heading, ending with the IFNULL balance under
    ''' the prefixed Cliente_Saldo heading.
    ''' </summary>
    Public Const ListaCamposForReportsWithAlias As String = Textos.Alias & Textos.Punto & Textos.vcli_cod & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_Código & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_nom_fis & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_NombreFiscal & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_nom_com & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_NombreComercial & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_cal & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_Calle & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_num_ext & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_NúmeroExterior & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_num_int & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_NúmeroInterior & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_col & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_Colonia & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_cp & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_CódigoPostal & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_ciu & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_Ciudad & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_mun & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_Municipio & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_est & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_Estado & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_pai & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_País & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_tel1 & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_Teléfono1 & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_tel2 & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_Teléfono2 & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_rfc & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_RFC & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_dia_cre & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_DíasDeCrédito & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_com & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_Comentarios & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_lis_pre & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_ListaDePrecios & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_ret_isr & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_RetenciónISR & Textos.Coma _
                                                          & Textos.Alias & Textos.Punto & Textos.vcli_ret_iva & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_RetenciónIVA & Textos.Coma _
                                                          & Textos.IFNULL & Textos.ParéntesisAbierto & Textos.Alias & Textos.Punto & Textos.vsal_sal & Textos.Coma & Textos.Cero _
                                                          & Textos.ParéntesisCerrado & Textos.AS & Textos.Alias & Textos.GuiónBajo & Textos.Cliente_Saldo

    'Campos
    Private _Código As String
    ''' <summary>
    ''' Legal name and trade name map to vcli_nom_fis and vcli_nom_com in every list.
    ''' </summary>
    Private _NombreFiscal As String
    Private _NombreComercial As String
    ''' <summary>
    ''' A single object stands for the address, while every list carries it as nine separate columns
    ''' from vcli_cal to vcli_pai. Code moving data between rows and this field has to split and
    ''' rebuild it.
    ''' </summary>
    Private _Domicilio As Domicilio
    ''' <summary>
    ''' Two phone numbers, vcli_tel1 and vcli_tel2, kept as text, so leading zeros and separators
    ''' survive.
    ''' </summary>
    Private _Teléfono1 As String
    Private _Teléfono2 As String
    Private _RFC As String
    ''' <summary>
    ''' Days of credit from vcli_dia_cre. As an Integer it starts at 0 on a new object until
    ''' something assigns it.
    ''' </summary>
    Private _DíasDeCrédito As Integer
    ''' <summary>
    ''' Comments map to vcli_com, which the raw and report lists select but the search lists do not.
    ''' </summary>
    Private _Comentarios As String
    ''' <summary>
    ''' Type and line of business are held as configuration records. The raw lists carry only
    ''' vcli_tip and vcli_gir, and the search lists carry only the names vct_nom and vcg_nom, so
    ''' neither list alone fills these records.
    ''' </summary>
    Private _Tipo As ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Tipos.Registro
    Private _Giro As ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Giros.Registro
    ''' <summary>
    ''' Price list number from vcli_lis_pre. As a Short, it holds values from -32768 to 32767.
    ''' </summary>
    Private _ListaDePrecios As Short
    ''' <summary>
    ''' ISR and IVA retentions come from vcli_ret_isr and vcli_ret_iva as Decimal, so values keep
    ''' their exact decimal digits instead of binary rounding.
    ''' </summary>
    Private _RetenciónISR As Decimal
    Private _RetenciónIVA As Decimal
    ''' <summary>
    ''' Tax regime record matching vcli_reg_fis. Only ListaCampos and ListaCamposWithAlias select
    ''' that column.
    ''' </summary>
    Private _RégimenFiscal As ZenriTor.JALRINIX.Database.Módulos.Sat.RégimenFiscal.Registro
    ''' <summary>
    ''' The only field with no column in any of these lists, so a SELECT built from them alone
    ''' cannot fill it.
    ''' </summary>
    Private _ParámetrosEspeciales As ZenriTor.JALRINIX.Database.Módulos.Comunes.ParámetrosEspeciales.Registro
    'Propiedades
    Public Property Código() As String
        Get
            ' Returns the code exactly as stored. Nothing trims it or pads it to a fixed length.
            Return _Código
        End Get
        Set(ByVal value As String)
            ' Any text is accepted, including an empty string or Nothing.
            _Código = value
        End Set
    End Property
    Public Property NombreFiscal() As String
        Get
            Return _NombreFiscal
        End Get
        Set(ByVal value As String)
            _NombreFiscal = value
        End Set
    End Property
    Public Property NombreComercial() As String
        Get
            Return _NombreComercial
        End Get
        Set(ByVal value As String)
            _NombreComercial = value
        End Set
    End Property
    Public Property Domicilio() As Domicilio
        Get
            Return _Domicilio
        End Get
        Set(ByVal value As Domicilio)
            ' No check is made on the address assigned, and the whole value is replaced at once.
            _Domicilio = value
        End Set
    End Property
    Public Property Teléfono1() As String
        Get
            Return _Teléfono1
        End Get
        Set(ByVal value As String)
            _Teléfono1 = value
        End Set
    End Property
    Public Property Teléfono2() As String
        Get
            Return _Teléfono2
        End Get
        Set(ByVal value As String)
            _Teléfono2 = value
        End Set
    End Property
    Public Property RFC() As String
        Get
            ' No format check is made, so any text is kept as the RFC.
            Return _RFC
        End Get
        Set(ByVal value As String)
            _RFC = value
        End Set
    End Property
    Public Property DíasDeCrédito() As Integer
        Get
            Return _DíasDeCrédito
        End Get
        Set(ByVal value As Integer)
            ' Negative values and zero are accepted; nothing here limits the range.
            _DíasDeCrédito = value
        End Set
    End Property
    Public Property Comentarios() As String
        Get
            Return _Comentarios
        End Get
        Set(ByVal value As String)
            _Comentarios = value
        End Set
    End Property
    Public Property Tipo() As ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Tipos.Registro
        Get
            Return _Tipo
        End Get
        Set(ByVal value As ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Tipos.Registro)
            _Tipo = value
        End Set
    End Property
    Public Property Giro() As ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Giros.Registro
        Get
            Return _Giro
        End Get
        Set(ByVal value As ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Giros.Registro)
            _Giro = value
        End Set
    End Property
    Public Property ListaDePrecios() As Short
        Get
            Return _ListaDePrecios
        End Get
        Set(ByVal value As Short)
            ' An Integer larger than the Short range raises an overflow when converted for this
            ' setter, so such values never reach the field.
            _ListaDePrecios = value
        End Set
    End Property
    Public Property RetenciónISR() As Decimal
        Get
            Return _RetenciónISR
        End Get
        Set(ByVal value As Decimal)
            ' Stored as given; no check keeps the retention within zero to one hundred or any
            ' other range.
            _RetenciónISR = value
        End Set
    End Property
    Public Property RetenciónIVA() As Decimal
        Get
            Return _RetenciónIVA
        End Get
        Set(ByVal value As Decimal)
            ' Same as the ISR retention: the value is stored unchecked.
            _RetenciónIVA = value
        End Set
    End Property
    Public Property RégimenFiscal() As ZenriTor.JALRINIX.Database.Módulos.Sat.RégimenFiscal.Registro
        Get
            Return _RégimenFiscal
        End Get
        Set(ByVal value As ZenriTor.JALRINIX.Database.Módulos.Sat.RégimenFiscal.Registro)
            ' The setter replaces the whole tax regime record reference.
            _RégimenFiscal = value
        End Set
    End Property
    Public Property ParámetrosEspeciales() As ZenriTor.JALRINIX.Database.Módulos.Comunes.ParámetrosEspeciales.Registro
        Get
            Return _ParámetrosEspeciales
        End Get
        Set(ByVal value As ZenriTor.JALRINIX.Database.Módulos.Comunes.ParámetrosEspeciales.Registro)
            ' Replaces the whole parameters record. Code that filled the previous record keeps its
            ' own reference, not this one.
            _ParámetrosEspeciales = value
        End Set
    End Property
End Class
End Namespace
