Imports ZenriTor.JALRINIX.Módulos

Namespace Database.Módulos.Comunes.Folios
    ''' <summary>
    ''' Table name and field lists for the folios table. The WithAlias lists contain the literal
    ''' text [Alias] where a table alias goes.
    ''' </summary>
    Public Class Estructura
        ''' <summary>
        ''' Nombre físico de la tabla/vista en el servidor MySQL
        ''' </summary>
        ''' <remarks></remarks>
        Public Const TableName As String = "folios"
        ''' <summary>
        ''' Lista de Campos
        ''' </summary>
        ''' <remarks></remarks>
        Public Const ListaCampos As String = "fol_suc,fol_mod,fol_mov,fol_sig"
        ''' <summary>
        ''' Lista de Campos para la visualización en el Listado
        ''' </summary>
        ''' <remarks></remarks>
        Public Const ListaCamposForFindRecord As String = "fol_suc AS Código,fol_mod AS Módulo,fol_mov AS Movimiento,fol_sig AS Siguiente"
        ''' <summary>
        ''' Lista de Campos para el reporte
        ''' </summary>
        ''' <remarks></remarks>
        Public Const ListaCamposForReports As String = "fol_suc AS Folios_Código,fol_mod AS Folios_Módulo,fol_mov AS Folios_Movimiento,fol_sig AS Folios_Siguiente"
        ''' <summary>
        ''' Lista de Campos con Alias
        ''' </summary>
        ''' <remarks></remarks>
        Public Const ListaCamposWithAlias As String = "[Alias].fol_suc,[Alias].fol_mod,[Alias].fol_mov,[Alias].fol_sig"
        ''' <summary>
        ''' Lista de Campos con Alias para la Visualización del Listado
        ''' </summary>
        ''' <remarks></remarks>
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].fol_suc AS [Alias]_Código,[Alias].fol_mod AS [Alias]_Módulo,[Alias].fol_mov AS [Alias]_Movimiento,[Alias].fol_sig AS [Alias]_Siguiente"
        ''' <summary>
        ''' Lista de Campos con Alias para el reporte
        ''' </summary>
        ''' <remarks></remarks>
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].fol_suc AS [Alias]_Folios_Código,[Alias].fol_mod AS [Alias]_Folios_Módulo,[Alias].fol_mov AS [Alias]_Folios_Movimiento,[Alias].fol_sig AS [Alias]_Folios_Siguiente"
        Public Property Sucursal As String
        Public Property Módulo As String
        ''' <summary>
        ''' Movimiento is Short here, while GetSiguiente accepts an Integer.
        ''' </summary>
        Public Property Movimiento As Short
        Public Property Siguiente As String
    End Class
    Public Class Funciones
        ''' <summary>
        ''' Returns the next number for the working branch, the given module and the given movement.
        ''' The result is vbNullString unless exactly one folio row matches.
        ''' </summary>
        Public Shared Function GetSiguiente(ByVal Módulo As String, ByVal Movimiento As Integer) As String
            Dim Siguiente As String = vbNullString
            Dim Registro As New Registro
            Try
                With Registro
                    Dim Parámetros As New ZenriTor.Core.Database.Parámetros
                    ' Branch and module are escaped and quoted, with Nothing turned into "" first.
                    ' Movimiento is numeric and goes in unquoted.
                    Parámetros.Where = "fol_suc='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(CStr(VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código), "")) & "' AND fol_mod='" & MySql.Data.MySqlClient.MySqlHelper.EscapeString(If(Módulo, "")) & "' AND fol_mov=" & Movimiento
                    ' Any count other than one, zero or duplicates alike, drops the record so no
                    ' number is returned.
                    If .FillRecord(Parámetros) <> 1 Then Registro = Nothing
                End With
                If (Registro IsNot Nothing) Then Siguiente = Registro.Siguiente
            Catch Exception As Exception
                Throw Exception
            End Try
            Return Siguiente
        End Function
    End Class
End Namespace
