Namespace Database.Módulos.Compras.Proveedores

    Partial Public Class Registro

        ' Columnas de compro; cada una es también el nombre de su parámetro (con "@" en las sentencias).
        Private Const CódigoTag As String = "cpro_cod"
        ''' <summary>
        ''' The rubro code is stored in this column. LímiteConsultasSELECT also returns it as
        ''' bcr_cod, so the nested Rubro record can read its code from the same row.
        ''' </summary>
        Private Const RubroTag As String = "cpro_rub"
        Private Const NombreFiscalTag As String = "cpro_nom_fis"
        Private Const NombreComercialTag As String = "cpro_nom_com"
        Private Const CalleTag As String = "cpro_cal"
        Private Const NúmeroExteriorTag As String = "cpro_num_ext"
        Private Const NúmeroInteriorTag As String = "cpro_num_int"
        Private Const ColoniaTag As String = "cpro_col"
        Private Const CódigoPostalTag As String = "cpro_cp"
        Private Const CiudadTag As String = "cpro_ciu"
        Private Const MunicipioTag As String = "cpro_mun"
        Private Const EstadoTag As String = "cpro_est"
        Private Const PaísTag As String = "cpro_pai"
        Private Const Telefono1Tag As String = "cpro_tel1"
        Private Const Telefono2Tag As String = "cpro_tel2"
        Private Const RFCTag As String = "cpro_rfc"
        Private Const DíasCréditoTag As String = "cpro_dia_cre"
        Private Const ComentariosTag As String = "cpro_com"
        Private Const TipoTag As String = "cpro_tip"
        Private Const GiroTag As String = "cpro_gir"
        ''' <summary>
        ''' Matches the "AS Saldo" alias in the find-record and report queries, so
        ''' GetColumnasForFindRecord can bind the balance column by this name.
        ''' </summary>
        Private Const SaldoTag As String = "Saldo"
        Private Const NúmeroTag As String = "Número"
        ''' <summary>
        ''' INSERT and UPDATE name the table through this constant, while SELECT and DELETE use the
        ''' literal in Cs.From_Proveedores, so both must name the same table.
        ''' </summary>
        Private Const ProveedoresTabla As String = "compro"
        ' Títulos de las columnas de búsqueda.
        Private Const CódigoForFindRecord As String = "Código"
        Private Const RubroForFindRecord As String = "Rubro"
        Private Const NombreFiscalForFindRecord As String = "Nombre fiscal"
        Private Const NombreComercialForFindRecord As String = "Nombre comercial"
        Private Const CallleDomicilioForFindRecord As String = "Calle"
        Private Const NúmeroExteriorDomicilioForFindRecord As String = "Número exterior"
        Private Const NúmeroInteriorDomicilioForFindRecord As String = "Número interior"
        Private Const ColoniaDomicilioForFindRecord As String = "Colonia"
        Private Const CódigoPostalDomicilioForFindRecord As String = "Código postal"
        Private Const CiudadDomicilioForFindRecord As String = "Ciudad"
        Private Const MunicipioDomicilioForFindRecord As String = "Municipio"
        Private Const EstadoDomicilioForFindRecord As String = "Estado"
        Private Const PaísDomicilioForFindRecord As String = "País"
        Private Const Telefono1ForFindRecord As String = "Teléfono 1"
        Private Const Telefono2ForFindRecord As String = "Teléfono 2"
        Private Const RFCForFindRecord As String = "RFC"
        Private Const TipoForFindRecord As String = "Tipo"
        Private Const GiroForFindRecord As String = "Giro"
        Private Const DíasDeCréditoForFindRecord As String = "Días de crédito"
        Private Const SaldoForFindRecord As String = "Saldo"
        ''' <summary>
        ''' Three sections for positive, negative and zero values: 1234 shows as "1,234", -5 as "-5"
        ''' and 0 as "0". The separators come from the current culture.
        ''' </summary>
        Private Const FormatoCantidad0Sin_De_Cero As String = "#,##0;-#,##0;0"
        ''' <summary>
        ''' Used for the balance column: 1234.5 shows as "1,234.50", always with two decimals.
        ''' </summary>
        Private Const FormatoNÚMERO As String = "#,##0.00"
        ' Lista que lee FillRecord: los campos del proveedor y los de su rubro, tipo y giro, que leen
        ' Rubro, Tipo y Giro del mismo renglón (GetSentenciaSelect la pone entre SELECT y FROM compro).
        Friend Const LímiteConsultasSELECT As String = Estructura.ListaCampos & ",cpro_rub AS bcr_cod,(SELECT bcr_nom FROM bancfgrub WHERE bcr_cod=cpro_rub) AS bcr_nom,cpro_tip AS cct_cod,(SELECT cct_nom FROM comcfgtip WHERE cct_cod=cpro_tip) AS cct_nom,cpro_gir AS ccg_cod,(SELECT ccg_nom FROM comcfggir WHERE ccg_cod=cpro_gir) AS ccg_nom"
        ' Textos de estado.
        Private Const ErrorAlLlenarRegistros As String = "Error al llenar los registros"
        Private Const IniciandoAlta As String = "Agregando proveedor..."
        ''' <summary>
        ''' UpdateRecord also raises this text when an update fails, because no separate update
        ''' error text is defined here.
        ''' </summary>
        Private Const ErrorAlAgregar As String = "Error al agregar el proveedor"
        Private Const IniciandoCambios As String = "Actualizando proveedor..."
        Private Const IniciandoEliminación As String = "Eliminando proveedor..."
        Private Const ErrorAlEliminar As String = "Error al eliminar el proveedor"
        Private NotInheritable Class EventosMensajes
            Public Const IniciarLLenadoRegistros As String = "Llenando registros..."
        End Class

        ''' <summary>Piezas de las sentencias de compro.</summary>
        Private NotInheritable Class Cs
            ''' <summary>
            ''' The pieces carry their own spaces, so "SELECT " plus a column list plus " FROM
            ''' compro" needs no extra separators.
            ''' </summary>
            Public Const [Select] As String = "SELECT "
            Public Const From_Proveedores As String = " FROM compro"
            ''' <summary>
            ''' Ends inside an open quote: the caller appends the working branch code and then
            ''' ClausulaOn, so branch 01 yields csal_suc='01'. The LEFT JOINs keep suppliers that
            ''' lack a rubro, tipo, giro or balance row, with NULL in those columns.
            ''' </summary>
            Public Const From_Proveedores_Saldos As String = " FROM compro LEFT JOIN bancfgrub ON bcr_cod=cpro_rub LEFT JOIN comcfgtip ON cct_cod=cpro_tip LEFT JOIN comcfggir ON ccg_cod=cpro_gir LEFT JOIN comsal ON csal_pro=cpro_cod AND csal_suc='"
            Public Const ClausulaOn As String = "'"
            Public Const [Insert] As String = "INSERT"
            Public Const [Into] As String = " INTO "
            Public Const [Values] As String = " VALUES "
            Public Const [Delete] As String = "DELETE"
            Public Const [WHERE] As String = " WHERE "
            ''' <summary>
            ''' Joined with the table name, a space and SET, this gives "UPDATE compro SET ".
            ''' </summary>
            Public Const [Update] As String = "UPDATE "
            Public Const [Set] As String = "SET "
            Public Const Space2 As String = " "
            Public Const Space4 As String = "    "
            Public Const OpEq As String = "="
            Public Const Coma As String = ","
            Public Const CharWhiteSpace As String = " "
            Public Const PuntoYComa As String = ";"
            Public Const [As] As String = " AS"
            Public Const Concat As String = "CONCAT("
            Public Const Concat_WS As String = "CONCAT_WS("
            Public Const GuiónMedio As String = "-"
            Public Const Separador_Punto_y_Coma As String = ";"
            ''' <summary>
            ''' Appended right after the RFC column, hence the leading comma. The quote it opens is
            ''' closed by Cierre_Saldo_Sucursal after the branch code, and IFNULL turns a missing
            ''' balance row into 0.
            ''' </summary>
            Public Const Saldo_Sucursal As String = ",IFNULL((SELECT csal_sal FROM comsal WHERE csal_pro=cpro_cod AND csal_suc='"
            Public Const Cierre_Saldo_Sucursal As String = "'),0) AS Saldo"
            Public Const From_Proveedores_Reporte As String = " FROM compro,(SELECT @Número:=0) AS n"
            Public Const Order_By As String = " ORDER BY "
            Public Const Código_Orden_Reporte As String = "cpro_cod"
            ''' <summary>
            ''' GetSiguienteCódigo appends this to the code column to get "cpro_cod DESC".
            ''' </summary>
            Public Const [Desc] As String = " DESC"
        End Class

    End Class

    Partial Public Class Colección
        Private NotInheritable Class Recurso
            Public NotInheritable Class Cadenas
                ''' <summary>Lista que lee la colección: la misma de Registro.FillRecord.</summary>
                Public Const TituloVencimientos As String = Registro.LímiteConsultasSELECT
            End Class
        End Class
    End Class

End Namespace

Namespace Global.ZenriTor.JALRINIX

    ''' <summary>Textos de estado de las consultas de las colecciones.</summary>
    Public NotInheritable Class Cadenas
        ''' <summary>
        ''' Raised by Colección. Unlike Registro, which signals a finished load with Cadena_Vacía,
        ''' the collection signals success with SentenciaSelectEjecutada.
        ''' </summary>
        Public Const EjecutandoSentenciaSelect As String = "Ejecutando la consulta..."
        Public Const SentenciaSelectEjecutada As String = "Consulta ejecutada"
        Public Const ErrorAlEjecutarSentenciaSelect As String = "Error al ejecutar la consulta"
    End Class

End Namespace
