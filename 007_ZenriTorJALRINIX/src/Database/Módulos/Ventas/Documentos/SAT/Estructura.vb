' Describes one table: its name, its eleven column names in several ready-made SELECT list forms,
' and a typed property for each column. The plain list gives raw column names. The find-record
' list renames them to the property names, and the report list adds a SAT_ prefix to the eight
' signature columns. The WithAlias variants repeat these with a literal [Alias] token in front of
' each column and alias.
Namespace Database.Módulos.Ventas.Documentos.SAT

Public Class Estructura

  ' Objetos de datos MySQL
  Public Const TableName As String = "vensat"
  ''' <summary>
  ''' Column order here matches the order of the private fields below; every other list literal
  ''' repeats these columns in this same order.
  ''' </summary>
  Public Const ListaCampos As String = "vsat_suc,vsat_tip,vsat_fol,vsat_cad,vsat_uuid,vsat_fch,vsat_cer,vsat_cer_sat,vsat_sel,vsat_sel_sat,vsat_xml"
  Public Const ListaCamposForFindRecord As String = "vsat_suc AS Sucursal,vsat_tip AS Tipo,vsat_fol AS Folio,vsat_cad AS Cadena,vsat_uuid AS UUID,vsat_fch AS FechaTimbrado,vsat_cer AS Certificado,vsat_cer_sat AS CertificadoSAT,vsat_sel AS Sello,vsat_sel_sat AS SelloSAT,vsat_xml AS XML"
  ''' <summary>
  ''' Leaves out vsat_suc, vsat_tip and vsat_fol and returns only the eight stamping columns, each
  ''' prefixed SAT_.
  ''' </summary>
  Public Const ListaCamposForReports As String = "vsat_cad AS SAT_Cadena,vsat_uuid AS SAT_UUID,vsat_fch AS SAT_FechaTimbrado,vsat_cer AS SAT_Certificado,vsat_cer_sat AS SAT_CertificadoSAT,vsat_sel AS SAT_Sello,vsat_sel_sat AS SAT_SelloSAT,vsat_xml AS SAT_XML"

  ' Objetos de datos MySQL utilizados por los RowSet de las vistas (Cuando se usa [Vw] de objeto de datos MySQL).
  Public Const ListaCamposWithAlias As String = "[Alias].vsat_suc,[Alias].vsat_tip,[Alias].vsat_fol,[Alias].vsat_cad,[Alias].vsat_uuid,[Alias].vsat_fch,[Alias].vsat_cer,[Alias].vsat_cer_sat,[Alias].vsat_sel,[Alias].vsat_sel_sat,[Alias].vsat_xml"
  ''' <summary>
  ''' If the [Alias] token were replaced with V, the UUID entry would read V.vsat_uuid AS V_UUID.
  ''' </summary>
  Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].vsat_suc AS [Alias]_Sucursal,[Alias].vsat_tip AS [Alias]_Tipo,[Alias].vsat_fol AS [Alias]_Folio,[Alias].vsat_cad AS [Alias]_Cadena,[Alias].vsat_uuid AS [Alias]_UUID,[Alias].vsat_fch AS [Alias]_FechaTimbrado,[Alias].vsat_cer AS [Alias]_Certificado,[Alias].vsat_cer_sat AS [Alias]_CertificadoSAT,[Alias].vsat_sel AS [Alias]_Sello,[Alias].vsat_sel_sat AS [Alias]_SelloSAT,[Alias].vsat_xml AS [Alias]_XML"
  ''' <summary>
  ''' Same eight columns as ListaCamposForReports; the alias becomes [Alias]_SAT_ followed by the
  ''' property name.
  ''' </summary>
  Public Const ListaCamposForReportsWithAlias As String = "[Alias].vsat_cad AS [Alias]_SAT_Cadena,[Alias].vsat_uuid AS [Alias]_SAT_UUID,[Alias].vsat_fch AS [Alias]_SAT_FechaTimbrado,[Alias].vsat_cer AS [Alias]_SAT_Certificado,[Alias].vsat_cer_sat AS [Alias]_SAT_CertificadoSAT,[Alias].vsat_sel AS [Alias]_SAT_Sello,[Alias].vsat_sel_sat AS [Alias]_SAT_SelloSAT,[Alias].vsat_xml AS [Alias]_SAT_XML"

  ' Objetos de datos MySQL con espacio de nombres completamente calificados (Cuando se usa [Qry] de objeto de datos MySQL).
  ' -> Para generar el espacio de nombres completamente calificado por su tabla.
  ' {REPLACE}
  ' (?<Field>\w+?),?
  ' {By}
  ' ${TableName}.$+

  ' -> Para generar el alias.
  ' {REPLACE}
  ' (\w+?)\.(\w+?),?
  ' {By}
  ' '[Alias].$1 AS [Alias]_$2,'+

  Private r_Sucursal As String
  ''' <summary>
  ''' Tipo is the only numeric column. Each of the other ten, including the stamp date in
  ''' FechaTimbrado, is held as a String with no parsing or validation.
  ''' </summary>
  Private r_Tipo As Int16
  Private r_Folio As String
  Private r_Cadena As String
  Private r_UUID As String
  ''' <summary>
  ''' Because the date is held as text, its format is whatever the database value converts to.
  ''' </summary>
  Private r_FechaTimbrado As String
  Private r_Certificado As String
  Private r_CertificadoSAT As String
  Private r_Sello As String
  Private r_SelloSAT As String
  Private r_XML As String

  ''' <summary>
  ''' Each property reads and writes its private field directly with no checks, so Nothing and empty
  ''' strings pass through unchanged.
  ''' </summary>
  Public Property Sucursal As String
    Get
      Return r_Sucursal
    End Get
    Set(value As String)
      r_Sucursal = value
    End Set
  End Property
  ''' <summary>
  ''' Int16 limits the value to -32768..32767; a larger number cannot be assigned here.
  ''' </summary>
  Public Property Tipo As Int16
    Get
      Return r_Tipo
    End Get
    Set(value As Int16)
      r_Tipo = value
    End Set
  End Property
  Public Property Folio As String
    Get
      Return r_Folio
    End Get
    Set(value As String)
      r_Folio = value
    End Set
  End Property
  Public Property Cadena As String
    Get
      Return r_Cadena
    End Get
    Set(value As String)
      r_Cadena = value
    End Set
  End Property
  Public Property UUID As String
    Get
      Return r_UUID
    End Get
    Set(value As String)
      r_UUID = value
    End Set
  End Property
  Public Property FechaTimbrado As String
    Get
      Return r_FechaTimbrado
    End Get
    Set(value As String)
      r_FechaTimbrado = value
    End Set
  End Property
  Public Property Certificado As String
    Get
      Return r_Certificado
    End Get
    Set(value As String)
      r_Certificado = value
    End Set
  End Property
  Public Property CertificadoSAT As String
    Get
      Return r_CertificadoSAT
    End Get
    Set(value As String)
      r_CertificadoSAT = value
    End Set
  End Property
  Public Property Sello As String
    Get
      Return r_Sello
    End Get
    Set(value As String)
      r_Sello = value
    End Set
  End Property
  Public Property SelloSAT As String
    Get
      Return r_SelloSAT
    End Get
    Set(value As String)
      r_SelloSAT = value
    End Set
  End Property
  ''' <summary>
  ''' XML holds the full vsat_xml column in one String.
  ''' </summary>
  Public Property XML As String
    Get
      Return r_XML
    End Get
    Set(value As String)
      r_XML = value
    End Set
  End Property

End Class

End Namespace
