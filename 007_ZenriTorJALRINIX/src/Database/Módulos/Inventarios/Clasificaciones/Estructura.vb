Namespace Database.Módulos.Inventarios.Clasificaciones
    ''' <summary>
    ''' Defines the shape of a classification row. Colección and Registro build their queries from
    ''' the same-named resource strings, not from these constants, so editing one list does not
    ''' change the other.
    ''' </summary>
    Public Class Estructura

#Region "Constantes"

        ''' <summary>Nombre de la tabla en la base de datos</summary> 
        Public Const TableName As String = "invclf"

        ''' <summary>Lista de los campos en la tabla que conforman la estructura de los datos</summary> 
        Public Const ListaCampos As String = "iclf_cod,iclf_nom,iclf_dia_gar,iclf_app_inc"

        ''' <summary>Lista de los campos con alias en la tabla que conforman la estructura de los datos para mostrar al buscar un registro</summary> 
        Public Const ListaCamposForFindRecord As String = "iclf_cod AS Código,iclf_nom AS Nombre,iclf_dia_gar AS DíasAGarantizar"

        ''' <summary>Lista de los campos con alias en la tabla que conforman la estructura de los datos para los reportes</summary> 
        Public Const ListaCamposForReports As String = "iclf_cod AS Clasificación_Código,iclf_nom AS Clasificación_Nombre,iclf_dia_gar AS Clasificación_DíasAGarantizar,iclf_app_inc AS Clasificación_IncluirEnAplicaciones"

        ''' <summary>Lista de los campos de la estructura en la tabla pero detallados de manera explícita</summary> 
        Public Const ListaCamposWithAlias As String = "[Alias].iclf_cod,[Alias].iclf_nom,[Alias].iclf_dia_gar,[Alias].iclf_app_inc"

        ''' <summary>Lista de los campos con alias en la tabla que conforman la estructura de los datos para mostrar al buscar un registro</summary> 
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].iclf_cod AS [Alias]_Código,[Alias].iclf_nom AS [Alias]_Nombre,[Alias].iclf_dia_gar AS [Alias]_DíasAGarantizar"

        ''' <summary>Lista de los campos con alias en la tabla que conforman la estructura de los datos para los reportes</summary> 
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].iclf_cod AS [Alias]_Clasificación_Código,[Alias].iclf_nom AS [Alias]_Clasificación_Nombre,[Alias].iclf_dia_gar AS [Alias]_Clasificación_DíasAGarantizar,[Alias].iclf_app_inc AS [Alias]_Clasificación_IncluirEnAplicaciones"

#End Region

#Region "Propiedades"

        ''' <summary>Llave primaria</summary> 
        Public Property Código As String

        Public Property Nombre As String

        ''' <summary>
        ''' The value ranges from 0 to 65535. A database value outside that range fails in CUShort
        ''' when loaded.
        ''' </summary>
        Public Property DíasAGarantizar As UInt16

        Public Property IncluirEnAplicaciones As Boolean

#End Region

    End Class
End Namespace
