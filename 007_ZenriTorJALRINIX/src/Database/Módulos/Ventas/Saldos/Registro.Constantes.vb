Namespace Database.Módulos.Ventas.Saldos

    ''' <summary>
    ''' Textos con que Registro arma sus sentencias sobre vensal (Estructura). Los parámetros se
    ''' llaman como las columnas. SentenciaUpdateSaldo la ejecuta Ventas.Documentos con los
    ''' parámetros de su encabezado (@vdoc_suc, @vdoc_cli) y el importe @ImporteSaldo.
    ''' </summary>
    Friend NotInheritable Class Constantes
        Public Const SucursalCaption As String = "Sucursal"
        Public Const SucursalCampo As String = "vsal_suc"
        Public Const ClienteCaption As String = "Cliente"
        Public Const ClienteCampo As String = "vsal_cli"
        Public Const SaldoCaption As String = "Saldo"
        Public Const SaldoCampo As String = "vsal_sal"
        Public Const SaldoFormato As String = "#,##0.00"
        Public Const SucursalParameter As String = "@vsal_suc"
        Public Const ClienteParameter As String = "@vsal_cli"
        Public Const SaldoParameter As String = "@vsal_sal"
        Public Const SelectExpression As String = "SELECT "
        Public Const FromExpression As String = " FROM vensal"
        Public Const FromExpressionForFindRecord As String = " FROM vensal"
        Public Const SentenciaSelectForReports As String = "SELECT vsal_suc AS Saldos_Sucursal,vsal_cli AS Saldos_Cliente,vsal_sal AS Saldos_Saldo FROM vensal"
        Public Const SentenciaInsert As String = "INSERT INTO vensal (vsal_suc,vsal_cli,vsal_sal) VALUES (@vsal_suc,@vsal_cli,@vsal_sal)"
        Public Const SentenciaDelete As String = "DELETE FROM vensal WHERE vsal_suc=@vsal_suc AND vsal_cli=@vsal_cli"
        ' Cada pieza del SET termina en la coma que GetSentenciaUpdate quita de la última.
        Public Const SentenciaUpdatePrefix As String = "UPDATE vensal SET "
        Public Const SucursalUpdateSet As String = "vsal_suc=@vsal_suc,"
        Public Const ClienteUpdateSet As String = "vsal_cli=@vsal_cli,"
        Public Const SaldoUpdateSet As String = "vsal_sal=@vsal_sal,"
        Public Const SentenciaUpdateSuffix As String = " WHERE vsal_suc=@vsal_suc" & Database.SufijoOriginal & " AND vsal_cli=@vsal_cli" & Database.SufijoOriginal
        Public Const SentenciaUpdateSaldo As String = "UPDATE vensal SET vsal_sal=vsal_sal+@ImporteSaldo WHERE vsal_suc=@vdoc_suc AND vsal_cli=@vdoc_cli"
    End Class

End Namespace
