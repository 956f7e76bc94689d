' Maps one customer row of the Clientes table to an in-memory record and carries it through MySQL
' reads and writes. FillRecord builds a SELECT, copies each row into the instance through
' FillRecordFromDataReader, then snapshots the result into RegistroOriginal with
' InicializaRegistro. GetSentenciaUpdate later compares the live fields with that snapshot so only
' changed columns are written. AddRecord and UpdateRecord refresh the snapshot after they commit.
' AddParámetros binds one shared field set for insert, update and delete, with a name suffix so
' old and new values can sit in the same command. Progress and failures are reported as text
' through EstatusChanged, and the special-parameters record tied to the VENCLI catalog is loaded,
' saved or deleted along with the customer.
Imports MySql.Data.MySqlClient

Imports ZenriTor.Core.Database
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Funciones
Imports ZenriTor.Core.Database.Enumeraciones

Imports ZenriTor.JALRINIX.Módulos
Imports ZenriTor.JALRINIX.Módulos.Aplicaciones

Namespace Database.Módulos.Ventas.Clientes
    ''' <summary>
    ''' The data fields used here (Código, Domicilio, Tipo, Giro and the rest) come from Estructura.
    ''' This class adds the MySQL access, the SQL text builders and the change-tracking snapshot on
    ''' top of them.
    ''' </summary>
    Public Class Registro
        Inherits Estructura

        ''' <summary>
        ''' Computes the code a new customer would get. It reads the single top row and hands that
        ''' row's Código to the shared folio routine, so the result depends on DefaultOrder putting
        ''' the highest existing code first.
        ''' </summary>
        Public Shared Function GetSiguienteCódigo() As String
            Dim SiguienteCódigo As String = String.Empty

            ' A private instance is used, so the lookup never changes a record a caller is
            ' editing. Its status events have no handlers attached.
            Dim Registro = New Registro()

            Try
                ' Only one row is asked for, in the order given by DefaultOrder.Descending. The
                ' code of that row is the base for the next one.
                Dim Parámetros As New Parámetros With {.OrderBy = Tablas.Clientes.Columnas.DefaultOrder.Descending, .NúmeroRegistros = 1}

                ' When the table is empty, no row is read and Código keeps the empty string set by
                ' the constructor. In that case GetSiguienteFolio receives an empty string, and
                ' the True flag is passed along unchanged. FillRecord also loads
                ' ParámetrosEspeciales for whatever code was read.
                Registro.FillRecord(Parámetros)

                SiguienteCódigo = Registro.Código

                SiguienteCódigo = ZenriTor.Core.Funciones.Folios.GetSiguienteFolio(SiguienteCódigo, True)
            Catch mySqlEx As MySqlException

            Catch ex As Exception

            End Try

            ' Both catch blocks are empty, so on any exception the method returns whatever
            ' SiguienteCódigo held at that moment. That is an empty string if the read failed, or
            ' the last stored code unincremented if GetSiguienteFolio failed. ToUpper applies on
            ' every path.
            Return SiguienteCódigo.ToUpper()
        End Function

        ''' <summary>
        ''' Raised with a Textos.Estatus text when an operation starts or fails, and with an empty
        ''' string when it finishes. On failure the exception is rethrown before the empty-string
        ''' event, so listeners are left showing the error text.
        ''' </summary>
        Public Event EstatusChanged(ByVal Estatus As String)

        ''' <summary>
        ''' Snapshot of the values as last loaded or saved, used as the comparison base for updates.
        ''' It is Nothing until InicializaRegistro runs, so GetSentenciaUpdate and UpdateRecord
        ''' require a prior FillRecord that read at least one row, a successful AddRecord or
        ''' UpdateRecord, or an explicit InicializaRegistro call.
        ''' </summary>
        Public Property RegistroOriginal As Registro

        ''' <summary>
        ''' Gives every field a non-null starting value and creates empty nested records. Clonar,
        ''' AddParámetros and GetSentenciaUpdate can then read .Código and the address fields
        ''' without null checks. ListaDePrecios starts at 1, while credit days and both retentions
        ''' start at zero. RegistroOriginal is left unset.
        ''' </summary>
        Public Sub New()
            Me.Código = String.Empty
            Me.NombreFiscal = String.Empty
            Me.NombreComercial = String.Empty
            Me.Domicilio = New ZenriTor.JALRINIX.Bases.Templates.Domicilio()
            Me.Teléfono1 = String.Empty
            Me.Teléfono2 = String.Empty
            Me.RFC = String.Empty
            Me.DíasDeCrédito = 0
            Me.Comentarios = String.Empty
            Me.Tipo = New ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Tipos.Registro()
            Me.Giro = New ZenriTor.JALRINIX.Database.Módulos.Ventas.Configuración.Giros.Registro()
            Me.ListaDePrecios = 1
            Me.RetenciónISR = 0D
            Me.RetenciónIVA = 0D
            Me.RégimenFiscal = New ZenriTor.JALRINIX.Database.Módulos.Sat.RégimenFiscal.Registro()
            Me.ParámetrosEspeciales = New ZenriTor.JALRINIX.Database.Módulos.Comunes.ParámetrosEspeciales.Registro()
        End Sub

        ''' <summary>
        ''' Destino is ByRef and is replaced with a brand-new Registro, so the object it pointed to
        ''' before is not modified. Scalar fields are assigned directly, and each nested record is
        ''' copied through its own Clonar into the new instance's member. RegistroOriginal itself is
        ''' not copied, so the clone has no snapshot.
        ''' </summary>
        Public Overloads Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro()

            With Destino
                .Código = Me.Código
                .NombreFiscal = Me.NombreFiscal
                .NombreComercial = Me.NombreComercial
                Me.Domicilio.Clonar(.Domicilio)
                .Teléfono1 = Me.Teléfono1
                .Teléfono2 = Me.Teléfono2
                .RFC = Me.RFC
                .DíasDeCrédito = Me.DíasDeCrédito
                .Comentarios = Me.Comentarios
                Me.Tipo.Clonar(.Tipo)
                Me.Giro.Clonar(.Giro)
                .ListaDePrecios = Me.ListaDePrecios
                .RetenciónISR = Me.RetenciónISR
                .RetenciónIVA = Me.RetenciónIVA
                Me.RégimenFiscal.Clonar(.RégimenFiscal)
                Me.ParámetrosEspeciales.Clonar(.ParámetrosEspeciales)
            End With
        End Sub

        ''' <summary>
        ''' Passes RegistroOriginal ByRef to Clonar, so it ends up pointing at a fresh copy of the
        ''' current values. Any edit made after this call shows up as a difference in
        ''' GetSentenciaUpdate.
        ''' </summary>
        Public Overloads Sub InicializaRegistro()
            Clonar(RegistroOriginal)
        End Sub

        ''' <summary>
        ''' The columns follow the same order as the aliases in the default list of
        ''' GetSentenciaSelectForFindRecord, from Código through DíasDeCrédito and Saldo. Tipo and
        ''' Giro show name columns from their own tables and Saldo comes from SaldosClientes, so the
        ''' search query has to supply those columns. Text is left-aligned, credit days use the
        ''' integer format and the balance uses the decimal format.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Columna)
            Return New List(Of Columna) From {
                  New Columna With {.Texto = Textos.Encabezados.Código, .Campo = Tablas.Clientes.Columnas.Código, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = Textos.Encabezados.NombreFiscal, .Campo = Tablas.Clientes.Columnas.NombreFiscal, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = Textos.Encabezados.NombreComercial, .Campo = Tablas.Clientes.Columnas.NombreComercial, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = Textos.Encabezados.Calle, .Campo = Tablas.Clientes.Columnas.Calle, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = Textos.Encabezados.NúmeroExterior, .Campo = Tablas.Clientes.Columnas.NúmeroExterior, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = Textos.Encabezados.NúmeroInterior, .Campo = Tablas.Clientes.Columnas.NúmeroInterior, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = Textos.Encabezados.Colonia, .Campo = Tablas.Clientes.Columnas.Colonia, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = Textos.Encabezados.CódigoPostal, .Campo = Tablas.Clientes.Columnas.CódigoPostal, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = Textos.Encabezados.Ciudad, .Campo = Tablas.Clientes.Columnas.Ciudad, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = Textos.Encabezados.Municipio, .Campo = Tablas.Clientes.Columnas.Municipio, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = Textos.Encabezados.Estado, .Campo = Tablas.Clientes.Columnas.Estado, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = Textos.Encabezados.País, .Campo = Tablas.Clientes.Columnas.País, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = Textos.Encabezados.Teléfono1, .Campo = Tablas.Clientes.Columnas.Teléfono1, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = Textos.Encabezados.Teléfono2, .Campo = Tablas.Clientes.Columnas.Teléfono2, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = Textos.Encabezados.RFC, .Campo = Tablas.Clientes.Columnas.RFC, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = Textos.Encabezados.Tipo, .Campo = Tablas.Tipos.Columnas.Nombre, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = Textos.Encabezados.Giro, .Campo = Tablas.Giros.Columnas.Nombre, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty},
                    New Columna With {.Texto = Textos.Encabezados.DíasDeCrédito, .Campo = Tablas.Clientes.Columnas.DíasDeCrédito, .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = Formatos.Enteros},
                    New Columna With {.Texto = Textos.Encabezados.Saldo, .Campo = Tablas.SaldosClientes.Columnas.Saldo, .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = Formatos.Decimales}
            }
        End Function

        ''' <summary>
        ''' Adds one parameter per stored column, named after the column plus Sufijo. A suffix lets
        ''' two value sets share one command: UpdateRecord binds the snapshot with the Original
        ''' suffix for the WHERE clause and the live values with no suffix for SET. The command must
        ''' not already contain the same names.
        ''' </summary>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
            With Objeto
                MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.Código & Sufijo, .Código)
                MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.NombreFiscal & Sufijo, .NombreFiscal)
                MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.NombreComercial & Sufijo, .NombreComercial)

                ' The address object is flattened into separate customer columns; no separate
                ' address row is written.
                With .Domicilio
                    MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.Calle & Sufijo, .Calle)
                    MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.NúmeroExterior & Sufijo, .NúmeroExterior)
                    MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.NúmeroInterior & Sufijo, .NúmeroInterior)
                    MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.Colonia & Sufijo, .Colonia)
                    MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.CódigoPostal & Sufijo, .CódigoPostal)
                    MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.Ciudad & Sufijo, .Ciudad)
                    MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.Municipio & Sufijo, .Municipio)
                    MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.Estado & Sufijo, .Estado)
                    MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.País & Sufijo, .País)
                End With

                MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.Teléfono1 & Sufijo, .Teléfono1)
                MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.Teléfono2 & Sufijo, .Teléfono2)
                MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.RFC & Sufijo, .RFC)
                MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.DíasDeCrédito & Sufijo, .DíasDeCrédito)
                MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.Comentarios & Sufijo, .Comentarios)
                ' Type, line of business and tax regime are stored by their Código only, so
                ' nothing else in those nested records reaches this table. ParámetrosEspeciales is
                ' not bound here and is saved through its own record.
                MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.Tipo & Sufijo, .Tipo.Código)
                MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.Giro & Sufijo, .Giro.Código)
                MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.ListaDePrecios & Sufijo, .ListaDePrecios)
                MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.RetenciónISR & Sufijo, .RetenciónISR)
                MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.RetenciónIVA & Sufijo, .RetenciónIVA)
                MySqlComando.Parameters.AddWithValue(Tablas.Clientes.Columnas.RégimenFiscal & Sufijo, .RégimenFiscal.Código)
            End With
        End Sub

        ''' <summary>
        ''' Builds the plain SELECT used by FillRecord. FillRecordFromDataReader and the nested
        ''' records look up columns by name, so a caller-supplied ListaCampos must still contain
        ''' every column they read.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "vcli_cod,vcli_nom_fis,vcli_nom_com,vcli_cal,vcli_num_ext,vcli_num_int,vcli_col,vcli_cp,vcli_ciu,vcli_mun,vcli_est,vcli_pai,vcli_tel1,vcli_tel2,vcli_rfc,vcli_dia_cre,vcli_com,vcli_tip,vcli_gir,vcli_lis_pre,vcli_ret_isr,vcli_ret_iva,vcli_reg_fis",
                                                  Optional ByVal Parámetros As Parámetros = Nothing) As String
            ' The Select prefix, the field list and the From text are concatenated here.
            ' Filtering, ordering and limits from Parámetros are applied by the shared
            ' Funciones.GetSentenciaSelect.
            Return Funciones.GetSentenciaSelect(Tablas.Clientes.Sentencias.Select & ListaCampos & Tablas.Clientes.Sentencias.From, Parámetros, ServidoresEnum.MySql, True)
        End Function

        ''' <summary>
        ''' Builds the query behind the search grid described by GetColumnasForFindRecord. It joins
        ''' either the balance of the working branch or the balances of all branches.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = "vcli_cod AS Código,vcli_nom_fis AS NombreFiscal,vcli_nom_com AS NombreComercial,vcli_cal AS Calle,vcli_num_ext AS NúmeroExterior,vcli_num_int AS NúmeroInterior,vcli_col AS Colonia,vcli_cp AS CódigoPostal,vcli_ciu AS Ciudad,vcli_mun AS Municipio,vcli_est AS Estado,vcli_pai AS País,vcli_tel1 AS Teléfono1,vcli_tel2 AS Teléfono2,vcli_rfc AS RFC,vct_nom AS Tipo,vcg_nom AS Giro,vcli_dia_cre AS DíasDeCrédito,IFNULL(vsal_sal,0) AS Saldo",
                                                               Optional ByVal Parámetros As Parámetros = Nothing,
                                                               Optional ByVal TodasLasSucursales As Boolean = False) As String

            Dim SentenciaSelect As String = Textos.Constantes.Vacío

            ' In all-branches mode, the branch-specific balance column text is swapped for another
            ' expression and rows are grouped by customer code. The result is one row per customer
            ' instead of one per branch balance.
            If TodasLasSucursales Then
                If Parámetros Is Nothing Then
                    ' A Parámetros object is created only when none was given, because GroupBy
                    ' needs somewhere to live.
                    Parámetros = New Parámetros
                End If

                ' This overwrites any GroupBy the caller set. Parámetros is a reference, so the
                ' caller's own object keeps this change after the call returns.
                Parámetros.GroupBy = Tablas.Clientes.Columnas.Código

                ' Replace affects only the exact Vsal_Sal text. A custom field list without that
                ' text keeps its own balance expression unchanged while still being grouped.
                SentenciaSelect = Funciones.GetSentenciaSelect(Tablas.Clientes.Sentencias.Select & ListaCamposForFindRecord.Replace(Tablas.SaldosClientes.Sentencias.Vsal_Sal, Tablas.SaldosClientes.Sentencias._vsal_sal) & Tablas.SaldosClientes.Sentencias.AllVentas_SaldosClientes & Tablas.Clientes.Sentencias.From, Parámetros, ServidoresEnum.MySql, True)
            Else
                ' The working branch code from the global structure is spliced into the join text,
                ' followed by a closing parenthesis. The result therefore depends on
                ' SucursalDeTrabajo being set when the query is built.
                SentenciaSelect = Funciones.GetSentenciaSelect(Tablas.Clientes.Sentencias.Select & ListaCamposForFindRecord & Tablas.SaldosClientes.Sentencias.Leftjoin & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & Textos.Símbolos.ParéntesisC, Parámetros, ServidoresEnum.MySql, True)
            End If

            Return SentenciaSelect
        End Function

        ''' <summary>
        ''' Builds the report query over all customer columns, with the type and line-of-business
        ''' tables joined on their code columns. The working branch balance join is included only
        ''' when SaldoDeLaSucursalDeTrabajo is True.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Parámetros = Nothing,
                                                            Optional ByVal SaldoDeLaSucursalDeTrabajo As Boolean = True) As String

            ' IIf is an ordinary function, so both of its branches are evaluated before one is
            ' picked. SucursalDeTrabajo.Código is therefore read even when the flag is False, and
            ' SucursalDeTrabajo must not be Nothing.
            Return Funciones.GetSentenciaSelect(Tablas.Clientes.Sentencias.Select & Tablas.Clientes.Columnas.Columnas & Tablas.Clientes.Sentencias.From &
                                                IIf(SaldoDeLaSucursalDeTrabajo, Tablas.SaldosClientes.Sentencias.Leftjoin & VariablesGlobales.EstructuraGlobal.SucursalDeTrabajo.Código & Textos.Símbolos.ParéntesisC, Textos.Constantes.Vacío) &
                                                Tablas.Tipos.Sentencias.Inner & Tablas.Tipos.Sentencias.On & Tablas.Tipos.Columnas.Código &
                                                Tablas.Giros.Sentencias.Inner & Tablas.Giros.Sentencias.On & Tablas.Giros.Columnas.Código, Parámetros, ServidoresEnum.MySql, True)
        End Function

        ''' <summary>
        ''' Returns fixed statement text. All per-record values reach it through the parameters
        ''' bound by AddParámetros.
        ''' </summary>
        Public Shared Function GetSentenciaInsert() As String
            Return Tablas.Clientes.Sentencias.Insert
        End Function

        Public Shared Function GetSentenciaDelete() As String
            Return Tablas.Clientes.Sentencias.Delete
        End Function

        ''' <summary>
        ''' Builds an UPDATE that sets only the columns whose live value differs from
        ''' RegistroOriginal. It returns an empty string when nothing changed, which UpdateRecord
        ''' treats as nothing to do. Example: if only RFC changed, the result is the Update text,
        ''' then the RFC column, Igual, ParámetroPV and the RFC column name, then the Where text
        ''' matching Código against the parameter named Código plus Original.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String
            Dim Sentencia As String = String.Empty

            ' This condition lists exactly the comparisons used by the branches below, which
            ' guarantees at least one branch appends text before the trailing separator is cut. A
            ' field added here must also get a matching branch, and the reverse.
            If Me.Código <> Me.RegistroOriginal.Código OrElse
                    Me.NombreFiscal <> Me.RegistroOriginal.NombreFiscal OrElse
                    Me.NombreComercial <> Me.RegistroOriginal.NombreComercial OrElse
                    Me.Domicilio.Calle <> Me.RegistroOriginal.Domicilio.Calle OrElse
                    Me.Domicilio.NúmeroExterior <> Me.RegistroOriginal.Domicilio.NúmeroExterior OrElse
                    Me.Domicilio.NúmeroInterior <> Me.RegistroOriginal.Domicilio.NúmeroInterior OrElse
                    Me.Domicilio.Colonia <> Me.RegistroOriginal.Domicilio.Colonia OrElse
                    Me.Domicilio.CódigoPostal <> Me.RegistroOriginal.Domicilio.CódigoPostal OrElse
                    Me.Domicilio.Ciudad <> Me.RegistroOriginal.Domicilio.Ciudad OrElse
                    Me.Domicilio.Municipio <> Me.RegistroOriginal.Domicilio.Municipio OrElse
                    Me.Domicilio.Estado <> Me.RegistroOriginal.Domicilio.Estado OrElse
                    Me.Domicilio.País <> Me.RegistroOriginal.Domicilio.País OrElse
                    Me.Teléfono1 <> Me.RegistroOriginal.Teléfono1 OrElse
                    Me.Teléfono2 <> Me.RegistroOriginal.Teléfono2 OrElse
                    Me.RFC <> Me.RegistroOriginal.RFC OrElse
                    Me.DíasDeCrédito <> Me.RegistroOriginal.DíasDeCrédito OrElse
                    Me.Comentarios <> Me.RegistroOriginal.Comentarios OrElse
                    Me.Tipo.Código <> Me.RegistroOriginal.Tipo.Código OrElse
                    Me.Giro.Código <> Me.RegistroOriginal.Giro.Código OrElse
                    Me.ListaDePrecios <> Me.RegistroOriginal.ListaDePrecios OrElse
                    Me.RetenciónISR <> Me.RegistroOriginal.RetenciónISR OrElse
                    Me.RetenciónIVA <> Me.RegistroOriginal.RetenciónIVA OrElse
                    Me.RégimenFiscal.Código <> Me.RegistroOriginal.RégimenFiscal.Código Then
                ' Every SET item uses the column name as its parameter name, so it reads the
                ' unsuffixed value bound from the live record.
                Sentencia = Tablas.Clientes.Sentencias.Update

                If Me.Código <> Me.RegistroOriginal.Código Then
                    ' Changing Código is supported: SET writes the new code while the WHERE
                    ' clause, bound to the snapshot's code, still finds the existing row.
                    Sentencia += Tablas.Clientes.Columnas.Código & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.Código & Tablas.Constantes.Coma
                End If

                If Me.NombreFiscal <> Me.RegistroOriginal.NombreFiscal Then
                    Sentencia += Tablas.Clientes.Columnas.NombreFiscal & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.NombreFiscal & Tablas.Constantes.Coma
                End If

                If Me.NombreComercial <> Me.RegistroOriginal.NombreComercial Then
                    Sentencia += Tablas.Clientes.Columnas.NombreComercial & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.NombreComercial & Tablas.Constantes.Coma
                End If

                If Me.Domicilio.Calle <> Me.RegistroOriginal.Domicilio.Calle Then
                    Sentencia += Tablas.Clientes.Columnas.Calle & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.Calle & Tablas.Constantes.Coma
                End If

                If Me.Domicilio.NúmeroExterior <> Me.RegistroOriginal.Domicilio.NúmeroExterior Then
                    Sentencia += Tablas.Clientes.Columnas.NúmeroExterior & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.NúmeroExterior & Tablas.Constantes.Coma
                End If

                If Me.Domicilio.NúmeroInterior <> Me.RegistroOriginal.Domicilio.NúmeroInterior Then
                    Sentencia += Tablas.Clientes.Columnas.NúmeroInterior & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.NúmeroInterior & Tablas.Constantes.Coma
                End If

                If Me.Domicilio.Colonia <> Me.RegistroOriginal.Domicilio.Colonia Then
                    Sentencia += Tablas.Clientes.Columnas.Colonia & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.Colonia & Tablas.Constantes.Coma
                End If

                If Me.Domicilio.CódigoPostal <> Me.RegistroOriginal.Domicilio.CódigoPostal Then
                    Sentencia += Tablas.Clientes.Columnas.CódigoPostal & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.CódigoPostal & Tablas.Constantes.Coma
                End If

                If Me.Domicilio.Ciudad <> Me.RegistroOriginal.Domicilio.Ciudad Then
                    Sentencia += Tablas.Clientes.Columnas.Ciudad & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.Ciudad & Tablas.Constantes.Coma
                End If

                If Me.Domicilio.Municipio <> Me.RegistroOriginal.Domicilio.Municipio Then
                    Sentencia += Tablas.Clientes.Columnas.Municipio & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.Municipio & Tablas.Constantes.Coma
                End If

                If Me.Domicilio.Estado <> Me.RegistroOriginal.Domicilio.Estado Then
                    Sentencia += Tablas.Clientes.Columnas.Estado & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.Estado & Tablas.Constantes.Coma
                End If

                If Me.Domicilio.País <> Me.RegistroOriginal.Domicilio.País Then
                    Sentencia += Tablas.Clientes.Columnas.País & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.País & Tablas.Constantes.Coma
                End If

                If Me.Teléfono1 <> Me.RegistroOriginal.Teléfono1 Then
                    Sentencia += Tablas.Clientes.Columnas.Teléfono1 & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.Teléfono1 & Tablas.Constantes.Coma
                End If

                If Me.Teléfono2 <> Me.RegistroOriginal.Teléfono2 Then
                    Sentencia += Tablas.Clientes.Columnas.Teléfono2 & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.Teléfono2 & Tablas.Constantes.Coma
                End If

                If Me.RFC <> Me.RegistroOriginal.RFC Then
                    Sentencia += Tablas.Clientes.Columnas.RFC & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.RFC & Tablas.Constantes.Coma
                End If

                If Me.DíasDeCrédito <> Me.RegistroOriginal.DíasDeCrédito Then
                    Sentencia += Tablas.Clientes.Columnas.DíasDeCrédito & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.DíasDeCrédito & Tablas.Constantes.Coma
                End If

                If Me.Comentarios <> Me.RegistroOriginal.Comentarios Then
                    Sentencia += Tablas.Clientes.Columnas.Comentarios & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.Comentarios & Tablas.Constantes.Coma
                End If

                If Me.Tipo.Código <> Me.RegistroOriginal.Tipo.Código Then
                    Sentencia += Tablas.Clientes.Columnas.Tipo & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.Tipo & Tablas.Constantes.Coma
                End If

                If Me.Giro.Código <> Me.RegistroOriginal.Giro.Código Then
                    Sentencia += Tablas.Clientes.Columnas.Giro & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.Giro & Tablas.Constantes.Coma
                End If

                If Me.ListaDePrecios <> Me.RegistroOriginal.ListaDePrecios Then
                    Sentencia += Tablas.Clientes.Columnas.ListaDePrecios & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.ListaDePrecios & Tablas.Constantes.Coma
                End If

                If Me.RetenciónISR <> Me.RegistroOriginal.RetenciónISR Then
                    Sentencia += Tablas.Clientes.Columnas.RetenciónISR & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.RetenciónISR & Tablas.Constantes.Coma
                End If

                If Me.RetenciónIVA <> Me.RegistroOriginal.RetenciónIVA Then
                    Sentencia += Tablas.Clientes.Columnas.RetenciónIVA & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.RetenciónIVA & Tablas.Constantes.Coma
                End If

                If Me.RégimenFiscal.Código <> Me.RegistroOriginal.RégimenFiscal.Código Then
                    Sentencia += Tablas.Clientes.Columnas.RégimenFiscal & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.RégimenFiscal & Tablas.Constantes.Coma
                End If

                ' Removes exactly one character, the separator left by the last branch that
                ' matched. This holds only as long as Coma ends the text appended by each branch.
                Sentencia = Sentencia.Substring(0, Sentencia.Length - 1)

                ' The row is located by the parameter named after Código with the Original suffix.
                Sentencia += Tablas.Clientes.Sentencias.Where &
                    Tablas.Clientes.Columnas.Código & Tablas.Constantes.Igual & Textos.Símbolos.ParámetroPV & Tablas.Clientes.Columnas.Código & Textos.Constantes.Original
            End If

            ' With RegistroOriginal still Nothing, the comparisons above fail before this point is
            ' reached.
            Return Sentencia
        End Function

        ''' <summary>
        ''' Runs the SELECT built from Parámetros and loads the rows into this instance. It returns
        ''' how many rows were read. With several rows, the instance ends holding the last row's
        ''' values, with earlier rows' values kept wherever a later row had NULL.
        ''' </summary>
        Public Overloads Function FillRecord(Optional ByVal Parámetros As Parámetros = Nothing) As Integer
            RaiseEvent EstatusChanged(Textos.Estatus.CargandoRegistros)

            Dim NúmeroRegistros As Integer = 0

            ' Parámetros may be Nothing, in which case the shared builder decides the unfiltered
            ' form.
            Dim Sentencia As String = GetSentenciaSelect(Parámetros:=Parámetros)

            Dim MySqlConexión As MySqlConnection = New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlComando As MySqlCommand = New MySqlCommand(Sentencia, MySqlConexión)
            ZenriTor.Core.Database.Funciones.AgregarValores(MySqlComando, Parámetros)
            Dim MySqlDataReader As MySqlDataReader = Nothing

            Try
                MySqlConexión.Open()

                ' With CloseConnection, closing the reader in Finally also closes the connection.
                ' Finally disposes the connection too, for when no reader was created.
                MySqlDataReader = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)

                ' Each row is copied in and then snapshotted, so RegistroOriginal always matches
                ' the row read last. With no rows, the snapshot stays as it was, possibly Nothing.
                While MySqlDataReader.Read()
                    FillRecordFromDataReader(MySqlDataReader)
                    InicializaRegistro()

                    NúmeroRegistros += 1
                End While

                ' Loads the special parameters for this customer by filtering on the VENCLI
                ' catalog and the current Código. The code is escaped with
                ' MySqlHelper.EscapeString because it is placed inside quotes in the WHERE text
                ' rather than bound as a parameter. This step runs even when no row was read,
                ' using whatever Código the instance already had.
                ParámetrosEspeciales.FillRecord(New Parámetros With {
                                                .Where = Tablas.ParámetrosEspeciales.Columnas.Catálogo & Tablas.Constantes.Igual & Textos.Constantes.Comillas &
                                                    AplicacionesEnum.VENCLI.ToString & Textos.Constantes.Comillas & Tablas.Constantes.AND &
                                                    Tablas.ParámetrosEspeciales.Columnas.CódigoDelObjeto & Tablas.Constantes.Igual &
                                                    Textos.Constantes.Comillas & MySqlHelper.EscapeString(Me.Código) & Textos.Constantes.Comillas &
                                                    Tablas.ParámetrosEspeciales.Sentencias._and})

            Catch mySqlEx As MySqlException
                RaiseEvent EstatusChanged(Textos.Estatus.ErrorAlAgregarRegistros)

                Throw mySqlEx
            Catch ex As Exception
                RaiseEvent EstatusChanged(Textos.Estatus.ErrorAlAgregarRegistros)

                Throw ex
            Finally
                ' Closing the reader first also closes the connection, because of the
                ' CloseConnection behavior. The connection is still disposed afterwards for the
                ' case where ExecuteReader never returned.
                If Not MySqlDataReader Is Nothing Then
                    MySqlDataReader.Close()
                End If

                If Not MySqlComando Is Nothing Then
                    MySqlComando.Dispose()
                End If
                If MySqlConexión IsNot Nothing Then MySqlConexión.Dispose()
            End Try

            ' Reached only on success, since both catch blocks rethrow.
            RaiseEvent EstatusChanged(String.Empty)

            Return NúmeroRegistros
        End Function

        ''' <summary>
        ''' Copies one reader row into this instance. A NULL column leaves the field unchanged: for
        ''' example, a NULL Teléfono2 keeps the constructor's empty string on a fresh instance, but
        ''' keeps the previous customer's phone on a reused one.
        ''' </summary>
        Public Overloads Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
            If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.Código)) Then
                Me.Código = DataReader(Tablas.Clientes.Columnas.Código)
            End If

            If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.NombreFiscal)) Then
                Me.NombreFiscal = DataReader(Tablas.Clientes.Columnas.NombreFiscal)
            End If

            If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.NombreComercial)) Then
                Me.NombreComercial = DataReader(Tablas.Clientes.Columnas.NombreComercial)
            End If

            With Me.Domicilio
                If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.Calle)) Then
                    .Calle = DataReader(Tablas.Clientes.Columnas.Calle)
                End If

                If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.NúmeroExterior)) Then
                    .NúmeroExterior = DataReader(Tablas.Clientes.Columnas.NúmeroExterior)
                End If

                If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.NúmeroInterior)) Then
                    .NúmeroInterior = DataReader(Tablas.Clientes.Columnas.NúmeroInterior)
                End If

                If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.Colonia)) Then
                    .Colonia = DataReader(Tablas.Clientes.Columnas.Colonia)
                End If

                If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.CódigoPostal)) Then
                    .CódigoPostal = DataReader(Tablas.Clientes.Columnas.CódigoPostal)
                End If

                If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.Ciudad)) Then
                    .Ciudad = DataReader(Tablas.Clientes.Columnas.Ciudad)
                End If

                If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.Municipio)) Then
                    .Municipio = DataReader(Tablas.Clientes.Columnas.Municipio)
                End If

                If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.Estado)) Then
                    .Estado = DataReader(Tablas.Clientes.Columnas.Estado)
                End If

                If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.País)) Then
                    .País = DataReader(Tablas.Clientes.Columnas.País)
                End If
            End With

            If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.Teléfono1)) Then
                Me.Teléfono1 = DataReader(Tablas.Clientes.Columnas.Teléfono1)
            End If

            If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.Teléfono2)) Then
                Me.Teléfono2 = DataReader(Tablas.Clientes.Columnas.Teléfono2)
            End If

            If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.RFC)) Then
                Me.RFC = DataReader(Tablas.Clientes.Columnas.RFC)
            End If

            If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.DíasDeCrédito)) Then
                Me.DíasDeCrédito = DataReader(Tablas.Clientes.Columnas.DíasDeCrédito)
            End If

            If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.Comentarios)) Then
                Me.Comentarios = DataReader(Tablas.Clientes.Columnas.Comentarios)
            End If

            ' The nested records read their own columns from the same row, so the SELECT must also
            ' carry whatever columns they look up.
            Me.Tipo.FillRecordFromDataReader(DataReader)

            Me.Giro.FillRecordFromDataReader(DataReader)

            If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.ListaDePrecios)) Then
                Me.ListaDePrecios = DataReader(Tablas.Clientes.Columnas.ListaDePrecios)
            End If

            If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.RetenciónISR)) Then
                Me.RetenciónISR = DataReader(Tablas.Clientes.Columnas.RetenciónISR)
            End If

            If Not IsDBNull(DataReader(Tablas.Clientes.Columnas.RetenciónIVA)) Then
                Me.RetenciónIVA = DataReader(Tablas.Clientes.Columnas.RetenciónIVA)
            End If

            Me.RégimenFiscal.FillRecordFromDataReader(DataReader)
        End Sub

        ''' <summary>
        ''' Inserts this record and, when ParámetrosEspeciales belongs to the VENCLI catalog, saves
        ''' that record too, then commits. It returns the row count from ExecuteNonQuery, or 0 when
        ''' there is no insert text.
        ''' </summary>
        Public Overloads Function AddRecord() As Integer
            RaiseEvent EstatusChanged(Textos.Estatus.AgregandoRegistro)

            Dim NúmeroRegistros As Integer = 0

            Dim Sentencia As String = String.Empty
            Dim MySqlConexión As MySqlConnection = New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            ' The command starts with empty text and no transaction. Its text and parameters are
            ' filled in once the connection is open.
            Dim MySqlComando As MySqlCommand = New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

            Try
                MySqlConexión.Open()

                MySqlTransacción = MySqlConexión.BeginTransaction

                Sentencia = GetSentenciaInsert()

                If Sentencia <> String.Empty Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    ' Every column is bound from the live record without a suffix, matching the
                    ' names the insert text uses.
                    AddParámetros(MySqlComando, Objeto:=Me, Sufijo:=String.Empty)

                    NúmeroRegistros = MySqlComando.ExecuteNonQuery

                    ' Special parameters are saved only when their Catálogo is VENCLI, so a record
                    ' holding another catalog's data is skipped.
                    If Not ParámetrosEspeciales Is Nothing Then
                        If ParámetrosEspeciales.Catálogo = AplicacionesEnum.VENCLI.ToString Then
                            ParámetrosEspeciales.AddRecord(True)
                        End If
                    End If

                    MySqlTransacción.Commit()

                    ' After the commit, the snapshot is reset to what was just written, so a
                    ' following UpdateRecord sees no change until a field is edited.
                    InicializaRegistro()
                Else
                    ' With no statement text, nothing is executed and the transaction is rolled
                    ' back, so the method returns 0.
                    MySqlTransacción.Rollback()
                End If

            Catch mySqlEx As MySqlException
                ' The transaction is Nothing when the failure happened before BeginTransaction,
                ' for example when Open failed, so the rollback is guarded.
                If Not MySqlTransacción Is Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(Textos.Estatus.ErrorAlAgregarRegistro)

                Throw mySqlEx
            Catch ex As Exception
                If Not MySqlTransacción Is Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(Textos.Estatus.ErrorAlAgregarRegistro)

                Throw ex
            Finally
                ' Disposal runs on success and failure alike. The command, transaction and
                ' connection are each checked because any of them may not have been fully set up.
                If Not MySqlComando Is Nothing Then
                    MySqlComando.Dispose()
                End If

                If Not MySqlTransacción Is Nothing Then
                    MySqlTransacción.Dispose()
                End If

                If Not MySqlConexión Is Nothing Then
                    MySqlConexión.Dispose()
                End If
            End Try

            RaiseEvent EstatusChanged(String.Empty)

            Return NúmeroRegistros
        End Function

        ''' <summary>
        ''' Writes only the changed columns, saves VENCLI special parameters and commits. It returns
        ''' the affected row count, or 0 when GetSentenciaUpdate found no differences.
        ''' </summary>
        Public Overloads Function UpdateRecord() As Integer
            RaiseEvent EstatusChanged(Textos.Estatus.ActualizandoRegistro)

            Dim NúmeroRegistros As Integer = 0

            Dim Sentencia As String = String.Empty
            Dim MySqlConexión As MySqlConnection = New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As MySqlCommand = New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)

            Try
                MySqlConexión.Open()

                MySqlTransacción = MySqlConexión.BeginTransaction

                Sentencia = GetSentenciaUpdate()

                ' An empty statement means the live record equals the snapshot. The transaction is
                ' rolled back and nothing is written.
                If Sentencia <> String.Empty Then
                    MySqlComando.CommandText = Sentencia
                    MySqlComando.Parameters.Clear()
                    ' Two parameter sets are bound. The snapshot values with the Original suffix
                    ' feed the WHERE clause, and the live values feed SET, so the row is located
                    ' by the code it had before editing.
                    AddParámetros(MySqlComando, Objeto:=Me.RegistroOriginal, Sufijo:=Textos.Constantes.Original)
                    AddParámetros(MySqlComando, Objeto:=Me, Sufijo:=String.Empty)

                    NúmeroRegistros = MySqlComando.ExecuteNonQuery

                    If Not ParámetrosEspeciales Is Nothing Then
                        If ParámetrosEspeciales.Catálogo = AplicacionesEnum.VENCLI.ToString Then
                            ' The special parameters are written with AddRecord(True) on updates
                            ' as well as inserts.
                            ParámetrosEspeciales.AddRecord(True)
                        End If
                    End If

                    MySqlTransacción.Commit()

                    ' Refreshing the snapshot after a successful commit means a second call with
                    ' no new edits yields an empty statement and returns 0.
                    InicializaRegistro()
                Else
                    MySqlTransacción.Rollback()
                End If

            Catch mySqlEx As MySqlException
                If Not MySqlTransacción Is Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(Textos.Estatus.ErrorAlActualizarRegistro)

                Throw mySqlEx
            Catch ex As Exception
                If Not MySqlTransacción Is Nothing Then
                    MySqlTransacción.Rollback()
                End If

                RaiseEvent EstatusChanged(Textos.Estatus.ErrorAlActualizarRegistro)

                Throw ex
            Finally
                If Not MySqlComando Is Nothing Then
                    MySqlComando.Dispose()
                End If

                If Not MySqlTransacción Is Nothing Then
                    MySqlTransacción.Dispose()
                End If

                If Not MySqlConexión Is Nothing Then
                    MySqlConexión.Dispose()
                End If
            End Try

            RaiseEvent EstatusChanged(String.Empty)

            Return NúmeroRegistros
        End Function

        ''' <summary>
        ''' Deletes this customer and, for the VENCLI catalog, its special parameters, then commits.
        ''' When the delete text is empty, it returns 0 without opening a connection but still
        ''' raises the start and end status events.
        ''' </summary>
        Public Overloads Function DeleteRecord() As Integer
            RaiseEvent EstatusChanged(Textos.Estatus.EliminandoRegistro)

            Dim NúmeroRegistros As Integer = 0

            Dim Sentencia As String = String.Empty
            Sentencia = GetSentenciaDelete()

            If Sentencia <> String.Empty Then
                Dim MySqlConexión As MySqlConnection = New MySqlConnection(VariablesGlobales.EstructuraGlobal.MySqlConexión.ToString)
                Dim MySqlTransacción As MySqlTransaction = Nothing
                Dim MySqlComando As MySqlCommand = New MySqlCommand(Sentencia, MySqlConexión, MySqlTransacción)
                MySqlComando.Parameters.Clear()
                ' Unlike insert and update, parameters are bound before the connection opens. All
                ' live columns are bound without a suffix, and the delete text uses whichever of
                ' them it names.
                AddParámetros(MySqlComando, Objeto:=Me, Sufijo:=String.Empty)

                Try
                    MySqlConexión.Open()

                    MySqlTransacción = MySqlConexión.BeginTransaction

                    NúmeroRegistros = MySqlComando.ExecuteNonQuery

                    If Not ParámetrosEspeciales Is Nothing Then
                        If ParámetrosEspeciales.Catálogo = AplicacionesEnum.VENCLI.ToString Then
                            ' The special parameters are removed through their own DeleteRecord,
                            ' which identifies the row from the values already loaded into that
                            ' record.
                            ParámetrosEspeciales.DeleteRecord()
                        End If
                    End If

                    MySqlTransacción.Commit()
                Catch mySqlEx As MySqlException
                    If Not MySqlTransacción Is Nothing Then
                        MySqlTransacción.Rollback()
                    End If

                    RaiseEvent EstatusChanged(Textos.Estatus.ErrorAlEliminarRegistro)

                    Throw mySqlEx
                Catch ex As Exception
                    If Not MySqlTransacción Is Nothing Then
                        MySqlTransacción.Rollback()
                    End If

                    RaiseEvent EstatusChanged(Textos.Estatus.ErrorAlEliminarRegistro)

                    Throw ex
                Finally
                    If Not MySqlComando Is Nothing Then
                        MySqlComando.Dispose()
                    End If

                    If Not MySqlTransacción Is Nothing Then
                        MySqlTransacción.Dispose()
                    End If

                    If Not MySqlConexión Is Nothing Then
                        MySqlConexión.Dispose()
                    End If
                End Try
            End If

            ' Reached on success or when there was no delete text, but not after an exception,
            ' because each catch block rethrows.
            RaiseEvent EstatusChanged(String.Empty)

            Return NúmeroRegistros
        End Function

    End Class

End Namespace
