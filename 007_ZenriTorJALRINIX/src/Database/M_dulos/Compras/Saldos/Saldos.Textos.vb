Namespace Database.Módulos.Compras.Saldos

    ''' <summary>
    ''' Piezas de SQL, columnas y parámetros de comsal que nombra Registro (valores fijados por su uso).
    ''' </summary>
    Partial Public Class Registro
        ' Columnas de la búsqueda (alias de ListaCamposForFindRecord) y formato del saldo.
        Private Const pev As String = "Sucursal"
        Private Const pew As String = "Proveedor"
        Private Const pej As String = "Saldo"
        Private Const hds As String = "#,##0.00"
        ' Parámetros de AddParámetros.
        Private Const klp As String = "@csal_suc"
        Private Const pao As String = "@csal_pro"
        Private Const ovf As String = "@csal_sal"
        ' Sentencias.
        Private Const ota As String = "SELECT "
        Private Const pex As String = " FROM comsal"
        Private Const pey As String = " FROM comsal"
        Private Const pez As String = "SELECT " & ListaCamposForReports & " FROM comsal"
        Private Const pfa As String = "INSERT INTO comsal (csal_suc,csal_pro,csal_sal) VALUES (@csal_suc,@csal_pro,@csal_sal)"
        Private Const pfb As String = "DELETE FROM comsal WHERE csal_suc=@csal_suc AND csal_pro=@csal_pro"
        Private Const pfc As String = "UPDATE comsal SET "
        Private Const pfd As String = "csal_suc=@csal_suc,"
        Private Const pfe As String = "csal_pro=@csal_pro,"
        Private Const pff As String = "csal_sal=@csal_sal,"
        Private Const pfg As String = " WHERE csal_suc=@csal_suc" & JALRINIX.Database.ValoresDatabase.VacíoOriginal & " AND csal_pro=@csal_pro" & JALRINIX.Database.ValoresDatabase.VacíoOriginal
        ''' <summary>
        ''' Suma el importe @bti_sal (con signo) al saldo del proveedor del documento (@cdoc_suc,
        ''' @cdoc_pro): los parámetros que los documentos de compras ponen en el comando.
        ''' </summary>
        Private Const pfh As String = "UPDATE comsal SET csal_sal=csal_sal+@bti_sal WHERE csal_suc=@cdoc_suc AND csal_pro=@cdoc_pro"

        ''' <summary>Sentencia vacía: no hay cambios que guardar.</summary>
        Private Shared Function hen() As String
            Return ""
        End Function
    End Class

End Namespace
