Namespace Database.Módulos.Comunes.Versión

    ' Inicio (007): piezas de SQL y textos de estado que Registro nombra sin tenerlos; valores de sus
    ' nombres y usos sobre la tabla version (ver_may, ver_men).
    Friend Module VersiónTextos

        ''' <summary>Separador entre Mayor y Menor: ToString se compara con la versión "Mayor.Menor" del programa.</summary>
        Public Function Tabuladores(ByVal Cantidad As Integer) As String
            Return New String("."c, Cantidad)
        End Function

        ' Parámetros: prefijo, nombres (columna) y sufijo de los valores originales.
        Public Const Param As String = "@"
        Public Const ModeloRef As String = "ver_may"
        Public Const FabricanteRef As String = "ver_men"
        Public Const AsignaciónParam As String = "=@"
        Public Const ValorOriginalPorParam As String = "Original"

        ' Sentencias.
        Public Const FiltroSQLComunGrupoEmpresarial As String = ""
        Public Const InserteEn As String = "INSERT INTO "
        Public Const Valores As String = " VALUES"
        Public Const coY As String = ""
        Public Const BorreDe As String = "DELETE FROM "
        Public Const FiltroSQLComunBorrar As String = "WHERE ver_may=@ver_may AND ver_men=@ver_men"
        Public Const ActualiceA As String = "UPDATE "
        Public Const ElConjunto As String = " SET "
        ''' <summary>Sentencia vacía: nada que ejecutar; también el sufijo de los valores actuales.</summary>
        Public Const Sin_Cambios As String = ""

        ' Estatus.
        Public Const MsgLeyendoRegistros As String = "Leyendo registros..."
        Public Const MsgAddRecord As String = "Agregando registro..."
        Public Const MsgUpdateRecord As String = "Actualizando registro..."
        Public Const MsgDeleteRecord As String = "Eliminando registro..."
        Public Const MsgError As String = "Error"
        Public Const MsgOk As String = ""

    End Module

End Namespace

Namespace Database

    ' Inicio (007): WHERE del UPDATE de Comunes.Versión (valores originales, sufijo ValorOriginalPorParam).
    Friend Module VersiónWhere
        Public Const WhereParam As String = " WHERE ver_may=@ver_mayOriginal AND ver_men=@ver_menOriginal"
    End Module

End Namespace
