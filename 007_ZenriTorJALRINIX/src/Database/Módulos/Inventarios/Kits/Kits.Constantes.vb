Namespace Database.Módulos.Inventarios.Kits

    ''' <summary>
    ''' Columnas, parámetros, sentencias y textos de estado de invkit (Estructura). El componente se
    ''' lee con sus columnas de invart en el mismo renglón (Artículos.Registro.FillRecordFromDataReader).
    ''' </summary>
    Public NotInheritable Class Constantes
        Public Const Nada As String = ""
        Public Const Original As String = Database.SufijoOriginal
        Public Const Entero As String = "#,##0"
        Public Const FormatoCantidad As String = "#,##0.00"
        ' Títulos de las columnas de búsqueda.
        Public Const Artículo As String = "Artículo"
        Public Const Renglón As String = "Renglón"
        Public Const Cantidad As String = "Cantidad"
        Public Const Subtotal As String = "Subtotal"
        ' Columnas y parámetros.
        Public Const ClaveArtículo As String = "ikit_art"
        Public Const ClaveRenglón As String = "ikit_ren"
        Public Const ClaveCantidad As String = "ikit_can"
        Public Const ParámetroArtículo As String = "@ikit_art"
        Public Const ParámetroRenglón As String = "@ikit_ren"
        Public Const ParámetroCantidad As String = "@ikit_can"
        Public Const ParámetroComponente As String = "@ikit_com"
        Public Const KeyFields As String = Estructura.ListaCampos & "," & Artículos.Estructura.ListaCampos
        Public Const KeyFieldsForFindRecord As String = Estructura.ListaCamposForFindRecord
        ' Sentencias.
        Public Const SentenciaSelect As String = "SELECT "
        ' invkit también da sus columnas con los nombres Artículo y Renglón, con que Artículo/Paquete filtra y ordena los componentes.
        Public Const SentenciaFrom As String = " FROM (SELECT invkit.*,ikit_art AS Artículo,ikit_ren AS Renglón FROM invkit) invkit LEFT JOIN invart ON iart_cod=ikit_com"
        Public Const SentenciaFromForFindRecord As String = " FROM invkit"
        Public Const SentenciaInsert As String = "INSERT INTO invkit (ikit_art,ikit_ren,ikit_can,ikit_com) VALUES (@ikit_art,@ikit_ren,@ikit_can,@ikit_com)"
        ' Sirve también a Colección.UpdateRecords, que sólo da @ikit_art (borra los componentes del paquete antes de insertarlos).
        Public Const SentenciaDelete As String = "DELETE FROM invkit WHERE ikit_art=@ikit_art"
        ' Cada asignación termina en la coma que GetSentenciaUpdate quita de la última.
        Public Const SentenciaSet As String = "UPDATE invkit SET "
        Public Const AsignaClaveArtículo As String = "ikit_art=@ikit_art,"
        Public Const AsignaClaveRenglón As String = "ikit_ren=@ikit_ren,"
        Public Const AsignaCantidad As String = "ikit_can=@ikit_can,"
        Public Const AsignaComponente As String = "ikit_com=@ikit_com,"
        Public Const SentenciaWhere As String = " WHERE ikit_art=@ikit_artOriginal AND ikit_ren=@ikit_renOriginal"
        ' Reporte: SeleccionarRenglones marca dónde cada parte pone su selección de renglones y
        ' NúmeroRenglones lo que se quita de ella.
        Public Const SeleccionarRenglones As String = "{RENGLONES}"
        Public Const SeleccionarRenglönY As String = "ikit_ren AS Kit_Renglón"
        Public Const SeleccionarRenglönZ As String = "ikit_ren AS Kit_Renglón"
        Public Const NúmeroRenglones As String = "{NUMERO}"
        Public Const SentenciaSelectForReports As String = "SELECT ikit_art AS Kit_Artículo,{RENGLONES}," & Estructura.ListaCamposForReports & ",ikit_com AS Componente_Código FROM invkit{NUMERO}"
        Public Const SentenciaTailForReports As String = ""
        ' Textos de estado.
        Public Const EstadoCargando As String = "Cargando registros..."
        Public Const EstadoCargandoRegistro As String = "Cargando registro..."
        Public Const EstadoAgregandoRegistro As String = "Agregando registro..."
        Public Const EstadoActualizando As String = "Actualizando registros..."
        Public Const EstadoActualizandoRegistro As String = "Actualizando registro..."
        Public Const EstadoBorrandoRegistro As String = "Borrando registro..."
        Public Const EstadoError As String = "Error en la base de datos"
    End Class

End Namespace

Namespace Database.Módulos.Inventarios.Componentes
    Public NotInheritable Class Constantes
        ''' <summary>Une las dos partes del reporte de componentes.</summary>
        Public Const UnionAll As String = " UNION ALL "
    End Class
End Namespace
