' Holds the layout of the comapl table and the in-memory values of one row, and is the base class
' of Registro, which adds loading and saving. The constants list the same seven columns in the
' same order in several forms: plain names, display aliases for a search grid, aliases prefixed
' with Aplicaciones_ for reports, and templates with an [Alias] token for queries that name the
' table by alias. The properties are plain get/set wrappers over private fields and do no
' validation.
Namespace Database.Módulos.Compras.Aplicaciones
''' <summary>
''' Estructura de la tabla APLICACIONES.
''' </summary>
Public Class Estructura

    Public Const TableName As String = "comapl"
    ''' <summary>
    ''' Registro uses this list both as its default SELECT column list and as its INSERT column
    ''' list, so adding or reordering a column here changes both statements.
    ''' </summary>
    Public Const ListaCampos As String = "capl_suc,capl_tip,capl_fol,capl_ref_tip,capl_ref_fol,capl_ref_pro,capl_imp"
    Public Const ListaCamposForFindRecord As String = "capl_suc AS Sucursal,capl_tip AS Tipo,capl_fol AS Folio,capl_ref_tip AS ReferenciaTipo,capl_ref_fol AS ReferenciaFolio,capl_ref_pro AS ReferenciaProveedor,capl_imp AS Importe"
    Public Const ListaCamposForReports As String = "capl_suc AS Aplicaciones_Sucursal,capl_tip AS Aplicaciones_Tipo,capl_fol AS Aplicaciones_Folio,capl_ref_tip AS Aplicaciones_ReferenciaTipo,capl_ref_fol AS Aplicaciones_ReferenciaFolio,capl_ref_pro AS Aplicaciones_ReferenciaProveedor,capl_imp AS Aplicaciones_Importe"
    ''' <summary>
    ''' The literal [Alias] token is not valid MySQL and has to be replaced by a real table alias
    ''' before use. For example, with alias a the first entry becomes a.capl_suc.
    ''' </summary>
    Public Const ListaCamposWithAlias As String = "[Alias].capl_suc,[Alias].capl_tip,[Alias].capl_fol,[Alias].capl_ref_tip,[Alias].capl_ref_fol,[Alias].capl_ref_pro,[Alias].capl_imp"
    ''' <summary>
    ''' After substitution the alias also prefixes each result name: with alias a, [Alias]_Sucursal
    ''' becomes a_Sucursal, which keeps these columns distinct from other tables' columns in the
    ''' same result.
    ''' </summary>
    Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].capl_suc AS [Alias]_Sucursal,[Alias].capl_tip AS [Alias]_Tipo,[Alias].capl_fol AS [Alias]_Folio,[Alias].capl_ref_tip AS [Alias]_ReferenciaTipo,[Alias].capl_ref_fol AS [Alias]_ReferenciaFolio,[Alias].capl_ref_pro AS [Alias]_ReferenciaProveedor,[Alias].capl_imp AS [Alias]_Importe"
    Public Const ListaCamposForReportsWithAlias As String = "[Alias].capl_suc AS [Alias]_Aplicaciones_Sucursal,[Alias].capl_tip AS [Alias]_Aplicaciones_Tipo,[Alias].capl_fol AS [Alias]_Aplicaciones_Folio,[Alias].capl_ref_tip AS [Alias]_Aplicaciones_ReferenciaTipo,[Alias].capl_ref_fol AS [Alias]_Aplicaciones_ReferenciaFolio,[Alias].capl_ref_pro AS [Alias]_Aplicaciones_ReferenciaProveedor,[Alias].capl_imp AS [Alias]_Aplicaciones_Importe"

#Region "Declaraciones"

    Private mSucursal As String
    ''' <summary>
    ''' Tipo and ReferenciaTipo are Short, so FillRecordFromDataReader converts their columns with
    ''' CShort. A stored value outside -32768..32767 makes that conversion throw an
    ''' OverflowException.
    ''' </summary>
    Private mTipo As Short
    Private mFolio As String
    Private mReferenciaTipo As Short
    ''' <summary>
    ''' Registro's constructor, Clonar and FillRecordFromDataReader never set this field, so it
    ''' stays Nothing until assigned through its property. GetSentenciaUpdate does not compare it.
    ''' </summary>
    Private mReferenciaTipoAbreviatura As String
    Private mReferenciaFolio As String
    Private mReferenciaProveedor As String
    ''' <summary>
    ''' Decimal keeps the amount exact. Registro starts it at 0, and AddParámetros passes it
    ''' unchanged as a parameter value.
    ''' </summary>
    Private mImporte As Decimal
    ''' <summary>
    ''' DocumentoRelacionado.
    ''' </summary>
    Private mDocumentoRelacionado As Documentos.Registro

#End Region

#Region "Propiedades"
    Public Property Sucursal() As String
        Get
            Sucursal = mSucursal
        End Get
        Set(ByVal Valor As String)
            mSucursal = Valor
        End Set
    End Property

    Public Property Tipo() As Short
        Get
            Tipo = mTipo
        End Get
        Set(ByVal Valor As Short)
            mTipo = Valor
        End Set
    End Property

    Public Property Folio() As String
        Get
            Folio = mFolio
        End Get
        Set(ByVal Valor As String)
            mFolio = Valor
        End Set
    End Property

    Public Property ReferenciaTipo() As Short
        Get
            ReferenciaTipo = mReferenciaTipo
        End Get
        Set(ByVal Valor As Short)
            mReferenciaTipo = Valor
        End Set
    End Property

    Public Property ReferenciaTipoAbreviatura() As String
        Get
            ReferenciaTipoAbreviatura = mReferenciaTipoAbreviatura
        End Get
        Set(ByVal Valor As String)
            mReferenciaTipoAbreviatura = Valor
        End Set
    End Property

    Public Property ReferenciaFolio() As String
        Get
            ReferenciaFolio = mReferenciaFolio
        End Get
        Set(ByVal Valor As String)
            mReferenciaFolio = Valor
        End Set
    End Property

    Public Property ReferenciaProveedor() As String
        Get
            ReferenciaProveedor = mReferenciaProveedor
        End Get
        Set(ByVal Valor As String)
            mReferenciaProveedor = Valor
        End Set
    End Property

    Public Property Importe() As Decimal
        Get
            Importe = mImporte
        End Get
        Set(ByVal Valor As Decimal)
            mImporte = Valor
        End Set
    End Property

    ''' <summary>
    ''' Like ReferenciaTipoAbreviatura, this is neither copied by Clonar nor read from the database
    ''' by Registro, so a clone or a freshly loaded row has it as Nothing.
    ''' </summary>
    Public Property DocumentoRelacionado() As Documentos.Registro
        Get
            DocumentoRelacionado = mDocumentoRelacionado
        End Get
        Set(ByVal Valor As Documentos.Registro)
            mDocumentoRelacionado = Valor
        End Set
    End Property

#End Region

End Class
End Namespace
