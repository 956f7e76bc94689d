Namespace My

    ''' <summary>
    ''' Nombres que Database/Módulos/Inventarios/Documentos/Colección lee de My.Globales (valores de sus nombres y usos).
    ''' </summary>
    Friend Module Globales
        ' Colección.FillRecords lo pasa como lista de columnas de la consulta de documentos.
        Public Const ModuleName As String = Global.ZenriTor.JALRINIX.Database.Módulos.Inventarios.Documentos.Estructura.ListaCampos
        ' Colección.FillRecordsForFindRecord lo pasa como lista de columnas de la búsqueda.
        Public Const FindRecordPrefixAlias As String = Global.ZenriTor.JALRINIX.Database.Módulos.Inventarios.Documentos.Estructura.ListaCamposForFindRecord
        Public Const idoc_suc As String = "idoc_suc"
        Public Const idoc_tip As String = "idoc_tip"
        Public Const idoc_fol As String = "idoc_fol"
        ' Renglones: orden por folio del renglón.
        Public Const irdoc_fol As String = "iren_fol"
        ' Los renglones no tienen estatus: la condición de registros activos no agrega nada.
        Public Const SQL_Condicíon_SoloRegistrosActivos As String = ""
    End Module

    Partial Friend Class MyApplication
        Private ReadOnly dTraduccion As New TextosTraduccion
        ''' <summary>Textos de estado de las colecciones de Inventarios/Documentos.</summary>
        Public ReadOnly Property Traduccion As TextosTraduccion
            Get
                Return dTraduccion
            End Get
        End Property
    End Class

    Friend NotInheritable Class TextosTraduccion
        Public ReadOnly Property Cargando As String = "Cargando información..."
        Public ReadOnly Property ErrorAlCargar As String = "Error al cargar la información"
        Public ReadOnly Property CargaTerminada As String = ""
    End Class

End Namespace
