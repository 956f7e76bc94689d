' Describes the venapl table through its name, several prebuilt column lists for different SELECT
' shapes, and a plain property-backed holder for one application row. The full list names all ten
' columns. The find-record list keeps the first eight and gives them readable names. The report
' list keeps six reference and amount columns under names prefixed Aplicación_. Each WithAlias
' variant repeats one of these lists with the literal token [Alias] before every column, and
' before every result name where one is given. Four of the properties have no column in any list.
Namespace Database.Módulos.Ventas.Aplicaciones
    Public Class Estructura
        ''' <summary>
        ''' Table name used with the column lists; every column named below carries the vapl_
        ''' prefix.
        ''' </summary>
        Public Const TableName As String = "venapl"
        ''' <summary>
        ''' All ten columns, separated by Constantes.Coma with no trailing separator. They follow
        ''' the order of the matching properties below, skipping ReferenciaTipoAbreviatura, which
        ''' has no column.
        ''' </summary>
        Public Const ListaCampos As String = "vapl_suc" & Constantes.Coma &
                                                           "vapl_tip" & Constantes.Coma &
                                                           "vapl_fol" & Constantes.Coma &
                                                           "vapl_ref_suc" & Constantes.Coma &
                                                           "vapl_ref_tip" & Constantes.Coma &
                                                           "vapl_ref_fol" & Constantes.Coma &
                                                           "vapl_ref_cli" & Constantes.Coma &
                                                           "vapl_imp" & Constantes.Coma &
                                                           "vapl_num_par" & Constantes.Coma &
                                                           "vapl_sal_ant"
        ''' <summary>
        ''' Leaves out vapl_num_par and vapl_sal_ant, so a DataTable loaded from it has eight
        ''' columns named Sucursal through Importe instead of the raw column names.
        ''' </summary>
        Public Const ListaCamposForFindRecord As String = "vapl_suc AS Sucursal" & Constantes.Coma &
                                                           "vapl_tip AS Tipo" & Constantes.Coma &
                                                           "vapl_fol AS Folio" & Constantes.Coma &
                                                           "vapl_ref_suc AS ReferenciaSucursal" & Constantes.Coma &
                                                           "vapl_ref_tip AS ReferenciaTipo" & Constantes.Coma &
                                                           "vapl_ref_fol AS ReferenciaFolio" & Constantes.Coma &
                                                           "vapl_ref_cli AS ReferenciaCliente" & Constantes.Coma &
                                                           "vapl_imp AS Importe"
        ''' <summary>
        ''' Keeps only the reference, amount, partial-payment number and previous-balance columns,
        ''' each renamed with an Aplicación_ prefix; for example, vapl_imp AS Aplicación_Importe.
        ''' The branch, type, folio and client columns are left out.
        ''' </summary>
        Public Const ListaCamposForReports As String = "vapl_ref_suc AS Aplicación" & "_" & "ReferenciaSucursal" & Constantes.Coma &
                                                           "vapl_ref_tip AS Aplicación" & "_" & "ReferenciaTipo" & Constantes.Coma &
                                                           "vapl_ref_fol AS Aplicación" & "_" & "ReferenciaFolio" & Constantes.Coma &
                                                           "vapl_imp AS Aplicación" & "_" & "Importe" & Constantes.Coma &
                                                           "vapl_num_par AS Aplicación" & "_" & "NúmeroDeParcialidad" & Constantes.Coma &
                                                           "vapl_sal_ant AS Aplicación" & "_" & "SaldoAnterior"
        ''' <summary>
        ''' Same ten columns and order as ListaCampos, each preceded by the [Alias] token and
        ''' Constantes.Punto. The token is plain text in the constant and nothing here changes it.
        ''' </summary>
        Public Const ListaCamposWithAlias As String = "[Alias]" & Constantes.Punto & "vapl_suc" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_tip" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_fol" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_ref_suc" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_ref_tip" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_ref_fol" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_ref_cli" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_imp" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_num_par" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_sal_ant"
        ''' <summary>
        ''' The token appears twice per column, as the qualifier and as the start of the result
        ''' name; for example, the first entry ends AS [Alias]_Sucursal. Replacing it therefore
        ''' changes both the table reference and the output column names.
        ''' </summary>
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias]" & Constantes.Punto & "vapl_suc AS [Alias]" & "_" & "Sucursal" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_tip AS [Alias]" & "_" & "Tipo" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_fol AS [Alias]" & "_" & "Folio" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_ref_suc AS [Alias]" & "_" & "ReferenciaSucursal" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_ref_tip AS [Alias]" & "_" & "ReferenciaTipo" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_ref_fol AS [Alias]" & "_" & "ReferenciaFolio" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_ref_cli AS [Alias]" & "_" & "ReferenciaCliente" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_imp AS [Alias]" & "_" & "Importe"
        ''' <summary>
        ''' Result names here combine both prefixes in the order token, Aplicación, field, as in
        ''' [Alias]_Aplicación_Importe. The column set matches ListaCamposForReports.
        ''' </summary>
        Public Const ListaCamposForReportsWithAlias As String = "[Alias]" & Constantes.Punto & "vapl_ref_suc AS [Alias]" & "_" & "Aplicación" & "_" & "ReferenciaSucursal" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_ref_tip AS [Alias]" & "_" & "Aplicación" & "_" & "ReferenciaTipo" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_ref_fol AS [Alias]" & "_" & "Aplicación" & "_" & "ReferenciaFolio" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_imp AS [Alias]" & "_" & "Aplicación" & "_" & "Importe" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_num_par AS [Alias]" & "_" & "Aplicación" & "_" & "NúmeroDeParcialidad" & Constantes.Coma &
                                                           "[Alias]" & Constantes.Punto & "vapl_sal_ant AS [Alias]" & "_" & "Aplicación" & "_" & "SaldoAnterior"
        ''' <summary>
        ''' Most backing fields map one-to-one to a vapl_ column in the lists above.
        ''' </summary>
        Private m_Sucursal As String
        ''' <summary>
        ''' Short limits the type codes and the partial-payment number to the range -32768 to 32767.
        ''' </summary>
        Private m_Tipo As Short
        Private m_Folio As String
        Private m_ReferenciaSucursal As String
        Private m_ReferenciaTipo As Short
        ''' <summary>
        ''' No column list includes this field, so none of the SELECT strings here supply it, and it
        ''' stays Nothing unless set through its property.
        ''' </summary>
        Private m_ReferenciaTipoAbreviatura As String
        Private m_ReferenciaFolio As String
        Private m_ReferenciaCliente As String
        ''' <summary>
        ''' Decimal keeps amounts exact, with no binary rounding of values such as 0.10.
        ''' </summary>
        Private m_Importe As Decimal
        Private m_NúmeroDeParcialidad As Short
        Private m_SaldoAnterior As Decimal
        ''' <summary>
        ''' Like ReferenciaTipoAbreviatura, this field and the next two have no column here and
        ''' start as Nothing.
        ''' </summary>
        Private m_ReferenciaUUID As String
        Private m_ReferenciaMétodoDePago As String
        ''' <summary>
        ''' Holds a reference to a Documentos.Registro object; the property returns and stores that
        ''' same reference without copying it.
        ''' </summary>
        Private m_DocumentoRelacionado As Documentos.Registro
        ''' <summary>
        ''' Properties only read and write their backing fields, with no validation, trimming or
        ''' change notification, so any value is accepted, including Nothing.
        ''' </summary>
        Public Property Sucursal As String
            Get
                Return m_Sucursal
            End Get
            Set(value As String)
                m_Sucursal = value
            End Set
        End Property
        Public Property Tipo As Short
            Get
                Return m_Tipo
            End Get
            Set(value As Short)
                m_Tipo = value
            End Set
        End Property
        Public Property Folio As String
            Get
                Return m_Folio
            End Get
            Set(value As String)
                m_Folio = value
            End Set
        End Property
        Public Property ReferenciaSucursal As String
            Get
                Return m_ReferenciaSucursal
            End Get
            Set(value As String)
                m_ReferenciaSucursal = value
            End Set
        End Property
        ''' <summary>
        ''' One of the three vapl_ref_ columns for branch, type and folio, which appear together in
        ''' every column list above.
        ''' </summary>
        Public Property ReferenciaTipo As Short
            Get
                Return m_ReferenciaTipo
            End Get
            Set(value As Short)
                m_ReferenciaTipo = value
            End Set
        End Property
        ''' <summary>
        ''' Text companion to the numeric ReferenciaTipo; nothing here derives one from the other.
        ''' </summary>
        Public Property ReferenciaTipoAbreviatura As String
            Get
                Return m_ReferenciaTipoAbreviatura
            End Get
            Set(value As String)
                m_ReferenciaTipoAbreviatura = value
            End Set
        End Property
        Public Property ReferenciaFolio As String
            Get
                Return m_ReferenciaFolio
            End Get
            Set(value As String)
                m_ReferenciaFolio = value
            End Set
        End Property
        Public Property ReferenciaCliente As String
            Get
                Return m_ReferenciaCliente
            End Get
            Set(value As String)
                m_ReferenciaCliente = value
            End Set
        End Property
        Public Property Importe As Decimal
            Get
                Return m_Importe
            End Get
            Set(value As Decimal)
                m_Importe = value
            End Set
        End Property
        ''' <summary>
        ''' Read from vapl_num_par; it is absent from both find-record lists, so lookups built on
        ''' them do not return it.
        ''' </summary>
        Public Property NúmeroDeParcialidad As Short
            Get
                Return m_NúmeroDeParcialidad
            End Get
            Set(value As Short)
                m_NúmeroDeParcialidad = value
            End Set
        End Property
        Public Property SaldoAnterior As Decimal
            Get
                Return m_SaldoAnterior
            End Get
            Set(value As Decimal)
                m_SaldoAnterior = value
            End Set
        End Property
        Public Property ReferenciaUUID As String
            Get
                Return m_ReferenciaUUID
            End Get
            Set(value As String)
                m_ReferenciaUUID = value
            End Set
        End Property
        Public Property ReferenciaMétodoDePago As String
            Get
                Return m_ReferenciaMétodoDePago
            End Get
            Set(value As String)
                m_ReferenciaMétodoDePago = value
            End Set
        End Property
        ''' <summary>
        ''' Setting this does not update ReferenciaSucursal, ReferenciaFolio or any other field, so
        ''' the caller must keep them in step.
        ''' </summary>
        Public Property DocumentoRelacionado As Documentos.Registro
            Get
                Return m_DocumentoRelacionado
            End Get
            Set(value As Documentos.Registro)
                m_DocumentoRelacionado = value
            End Set
        End Property
    End Class
End Namespace
