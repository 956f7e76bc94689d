Namespace Database.Módulos.Ventas.Aplicaciones

    ''' <summary>
    ''' Ventas (007 "Ventas documentos"): piezas SQL con que Aplicaciones.Registro arma sus sentencias sobre
    ''' venapl (sql/01-esquema.sql). Los nombres vap_* del código son las columnas vapl_* de la tabla;
    ''' vap_ref_tip_a es la abreviatura del tipo de movimiento del documento aplicado (vencfgmov).
    ''' </summary>
    Friend Module AplicacionesTextos
        Public Const vap_suc As String = "vapl_suc"
        Public Const vap_tip As String = "vapl_tip"
        Public Const vap_fol As String = "vapl_fol"
        Public Const vap_ref_suc As String = "vapl_ref_suc"
        Public Const vap_ref_tip As String = "vapl_ref_tip"
        Public Const vap_ref_tip_a As String = "vapl_ref_tip_a"
        Public Const vap_ref_fol As String = "vapl_ref_fol"
        Public Const vap_ref_cli As String = "vapl_ref_cli"
        Public Const vap_imp As String = "vapl_imp"
        Public Const vap_num_par As String = "vapl_num_par"
        Public Const vap_sal_ant As String = "vapl_sal_ant"

        Public Const vPrefijo As String = "SELECT "
        Public Const vSufijo As String = " FROM venapl LEFT JOIN vencfgmov ON vcm_cod=vapl_ref_tip"
        Public Const vSufijoForFindRecord As String = " FROM venapl"
        Public Const vPrefijoForReports As String = "SELECT "
        Public Const vSELECTForReports As String = Estructura.ListaCamposForReports & ",vcli_nom_fis AS Aplicación_ReferenciaClienteNombre"
        Public Const vFROMForReports As String = " FROM venapl"
        Public Const vLEFT_JOIN_Registro_ClienteTipo_Emisor As String = " LEFT JOIN vencli ON vcli_cod=vapl_ref_cli"
        Public Const vSufijoForReports As String = ""

        Public Const vSentenciaInsert As String = "INSERT INTO venapl (vapl_suc,vapl_tip,vapl_fol,vapl_ref_suc,vapl_ref_tip,vapl_ref_fol,vapl_ref_cli,vapl_imp,vapl_num_par,vapl_sal_ant) VALUES (@vapl_suc,@vapl_tip,@vapl_fol,@vapl_ref_suc,@vapl_ref_tip,@vapl_ref_fol,@vapl_ref_cli,@vapl_imp,@vapl_num_par,@vapl_sal_ant)"
        Public Const vSentenciaDelete As String = "DELETE FROM venapl WHERE vapl_suc=@vapl_suc AND vapl_tip=@vapl_tip AND vapl_fol=@vapl_fol AND vapl_ref_suc=@vapl_ref_suc AND vapl_ref_tip=@vapl_ref_tip AND vapl_ref_fol=@vapl_ref_fol"
        ' Cada pieza del SET termina en la coma que GetSentenciaUpdate quita de la última.
        Public Const vSentenciaUpdate As String = "UPDATE venapl SET "
        Public Const vCambiaSucursal As String = "vapl_suc=@vapl_suc,"
        Public Const vCambiaTipo As String = "vapl_tip=@vapl_tip,"
        Public Const vCambiaFolio As String = "vapl_fol=@vapl_fol,"
        Public Const vCambiaReferenciaSucursal As String = "vapl_ref_suc=@vapl_ref_suc,"
        Public Const vCambiaReferenciaTipo As String = "vapl_ref_tip=@vapl_ref_tip,"
        Public Const vCambiaReferenciaFolio As String = "vapl_ref_fol=@vapl_ref_fol,"
        Public Const vCambiaReferenciaCliente As String = "vapl_ref_cli=@vapl_ref_cli,"
        Public Const vCambiaImporte As String = "vapl_imp=@vapl_imp,"
        Public Const vCambiaNumeroDeParcialidad As String = "vapl_num_par=@vapl_num_par,"
        Public Const vCambiaSaldoAnterior As String = "vapl_sal_ant=@vapl_sal_ant,"
        Public Const vCondicionUpdate As String = " WHERE vapl_suc=@vapl_suc" & AplicacionesNombres.vWHERE_UPDT &
                                                  " AND vapl_tip=@vapl_tip" & AplicacionesNombres.vWHERE_UPDT &
                                                  " AND vapl_fol=@vapl_fol" & AplicacionesNombres.vWHERE_UPDT &
                                                  " AND vapl_ref_suc=@vapl_ref_suc" & AplicacionesNombres.vWHERE_UPDT &
                                                  " AND vapl_ref_tip=@vapl_ref_tip" & AplicacionesNombres.vWHERE_UPDT &
                                                  " AND vapl_ref_fol=@vapl_ref_fol" & AplicacionesNombres.vWHERE_UPDT

        ' GetNextNúmeroDeParcialidad: parcialidad más alta ya aplicada al documento (Sucursal, Tipo y Folio
        ' llegan con los nombres de parámetro del registro), con el alias que lee el código.
        Public Const vSELECT_Registro As String = "SELECT MAX(vapl_num_par) AS `" & Global.ZenriTor.JALRINIX.Módulos.VariablesGlobales.Idioma.FindRecord_Campo_NúmeroDeParcialidad & "` FROM venapl"
        Public Const vWHERE_ReferenciaSucursalIgualA As String = " WHERE vapl_ref_suc=@vapl_suc"
        Public Const vAND_TipoIgualA As String = " AND vapl_ref_tip=@vapl_tip"
        Public Const vAND_FolioIgualA As String = " AND vapl_ref_fol=@vapl_fol"
    End Module

    ''' <summary>
    ''' Nombres de parámetros y listas de campos de Aplicaciones.Registro (su código los nombraba bajo
    ''' ZenriTor.JALRINIX.Database, donde un tipo Parámetros taparía a Core.Database.Parámetros).
    ''' </summary>
    Friend NotInheritable Class AplicacionesNombres
        ''' <summary>Sufijo de los parámetros con los valores originales (WHERE del UPDATE).</summary>
        Public Const vWHERE_UPDT As String = "_original"

        Friend NotInheritable Class Parámetros
            Public Const Sucursal As String = "@vapl_suc"
            Public Const Tipo As String = "@vapl_tip"
            Public Const Folio As String = "@vapl_fol"
            Public Const Aplicaciones_Registro_ReferenciaSucursal As String = "@vapl_ref_suc"
            Public Const Aplicaciones_Registro_ReferenciaTipo As String = "@vapl_ref_tip"
            Public Const Aplicaciones_Registro_ReferenciaFolio As String = "@vapl_ref_fol"
            Public Const Aplicaciones_Registro_ReferenciaCliente As String = "@vapl_ref_cli"
            Public Const Aplicaciones_Registro_Importe As String = "@vapl_imp"
            Public Const Aplicaciones_Registro_NúmeroDeParcialidad As String = "@vapl_num_par"
            Public Const Aplicaciones_Registro_SaldoAnterior As String = "@vapl_sal_ant"
        End Class

        Friend NotInheritable Class Campos
            Friend NotInheritable Class EnUso
                Friend NotInheritable Class Aplicaciones
                    ''' <summary>Las columnas que lee FillRecordFromDataReader, con la abreviatura del tipo aplicado.</summary>
                    Public Const Registro As String = Estructura.ListaCampos & ",vcm_abr AS " & vap_ref_tip_a
                End Class
            End Class
        End Class
    End Class

    ''' <summary>
    ''' Lo que Colección pasa a Registro: la lista de campos de lectura (Spanish) y el texto de estado de
    ''' cada mensaje (CaptionAsString).
    ''' </summary>
    Friend NotInheritable Class Lenguaje
        Public Const Spanish As String = AplicacionesNombres.Campos.EnUso.Aplicaciones.Registro

        Public Shared Function CaptionAsString(ByVal Mensaje As String) As String
            Return Mensaje
        End Function
    End Class

End Namespace

Namespace Módulos

    ' Ventas documentos (Aplicaciones): textos de columnas y de estado que lee Ventas.Aplicaciones.
    Partial Public Module VariablesGlobales
        Public NotInheritable Class Idioma
            Public Const FindRecord_Campo_Sucursal As String = "Sucursal"
            Public Const FindRecord_Campo_Tipo As String = "Tipo"
            Public Const FindRecord_Campo_Tipo_Formato As String = "#,##0"
            Public Const FindRecord_Campo_Folio As String = "Folio"
            Public Const FindRecord_Campo_ReferenciaSucursal As String = "Sucursal del documento"
            Public Const FindRecord_Campo_ReferenciaTipo As String = "Tipo del documento"
            Public Const FindRecord_Campo_ReferenciaFolio As String = "Folio del documento"
            Public Const FindRecord_Campo_ReferenciaCliente As String = "Cliente"
            Public Const FindRecord_Campo_Importe As String = "Importe"
            Public Const FindRecord_Campo_Importe_Formato As String = "#,##0.00"
            Public Const FindRecord_Campo_NúmeroDeParcialidad As String = "Parcialidad"
            Public Const FindRecord_Campo_SaldoAnterior As String = "Saldo anterior"
            Public Const vEstatusLeyendoRegistro As String = "Leyendo registro..."
            Public Const vEstatusErrorLeyendoRegistro As String = "Error al leer el registro"
            Public Const vEstatusAgregandoRegistro As String = "Agregando registro..."
            Public Const vEstatusErrorAgregandoRegistro As String = "Error al agregar el registro"
            Public Const vEstatusActualizandoRegistro As String = "Actualizando registro..."
            Public Const vEstatusErrorActualizandoRegistro As String = "Error al actualizar el registro"
            Public Const vEstatusBORRANDORegistro As String = "Borrando registro..."
            Public Const vEstatusErrorBORRANDORegistro As String = "Error al borrar el registro"
        End Class
    End Module

    ' Ventas documentos (Aplicaciones): mensajes de estado de Ventas.Aplicaciones.Colección.
    Partial Public Module Mensajes
        Public Const Espere As String = "Espere..."
        Public Const Problemas As String = "Ocurrieron problemas"
        Public Const Listo As String = "Listo"
    End Module

End Namespace
