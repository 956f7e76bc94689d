' Maps one bank account row to an object and back: it reads a row through a MySqlDataReader, keeps
' a deep copy of the loaded or saved state in RegistroOriginal, and builds parameterised MySQL
' commands from constant statement texts. FillRecord fills the fields and snapshots them.
' GetSentenciaUpdate then compares each field with the snapshot, so UpdateRecord sends only the
' columns that changed, binding the snapshot under suffixed parameter names beside the current
' values. AddRecord, UpdateRecord and DeleteRecord each open their own connection, run one
' statement inside a transaction and report progress through the EstatusChanged event. The
' snapshot must exist before GetSentenciaUpdate or UpdateRecord is called.
Imports MySql.Data.MySqlClient
Imports ZenriTor.Core.Database.Bases
Imports ZenriTor.Core.Database.Enumeraciones
Imports ZenriTor.Core.Funciones
Imports ZenriTor.JALRINIX.Módulos.VariablesGlobales

Namespace Database.Módulos.Bancos.Cuentas
''' <summary>
''' On success, AddRecord and UpdateRecord take a new snapshot through InicializaRegistro, so the
''' object then looks unchanged to the next GetSentenciaUpdate. DeleteRecord does not take a new
''' snapshot.
''' </summary>
Public Class Registro
    Inherits Estructura

    ''' <summary>
    ''' Loads a single account in ORDER_BY_CÓDIGO order and derives the next code from its Código.
    ''' If the lookup or the derivation throws, the error is passed on to the caller.
    ''' </summary>
    Public Shared Function GetSiguienteCódigo() As String
        Dim CódigoSiguiente As String = ""
        Dim NklRegistroBuscar As New Registro
        Try
            ' Asking for one row sorted by code makes the fetched Código the one the ordering puts
            ' first. If no row comes back, Código keeps the value the constructor gave it, and
            ' that value is what GetSiguienteFolio receives.
            NklRegistroBuscar.FillRecord(New ZenriTor.Core.Database.Parámetros With {.OrderBy = NúcleoMySQL.GeneralID.Database.ORDER_BY_CÓDIGO, .NúmeroRegistros = 1})
            CódigoSiguiente = NklRegistroBuscar.Código
            CódigoSiguiente = Folios.GetSiguienteFolio(CódigoSiguiente, True)
        Catch mEx As MySqlException
            Throw mEx
        Catch ex As Exception
            Throw ex
        End Try
        ' The code is returned upper-cased whatever the case of the fetched code or of what
        ' GetSiguienteFolio produced.
        Return CódigoSiguiente.ToUpper
    End Function

    ''' <summary>
    ''' Raised with a progress text when an operation starts, with an error text just before an
    ''' exception is rethrown, and with Cadenas.Vacía when the operation finishes without an
    ''' exception.
    ''' </summary>
    Public Event EstatusChanged(ByVal Estatus As String)

    ''' <summary>
    ''' Set only by InicializaRegistro and Nothing on a new instance. GetSentenciaUpdate and
    ''' UpdateRecord dereference it without a check, so FillRecord must have read a row, or
    ''' AddRecord or UpdateRecord must have succeeded, before those are used.
    ''' </summary>
    Public Property RegistroOriginal As Registro

    ''' <summary>
    ''' Text fields start at Cadenas.Vacía, numbers at zero, and the nested Sucursal, Banco and
    ''' Domicilio objects are created here. That way FillRecordFromDataReader has objects to fill,
    ''' and columns that come back NULL keep these starting values.
    ''' </summary>
    Public Sub New()
        Me.Código = ZenriTor.Core.Funciones.Cadenas.Vacía
        Me.Sucursal = New Generales.Sucursales.Registro
        Me.Banco = New Sat.Banco.Registro
        Me.Nombre = ZenriTor.Core.Funciones.Cadenas.Vacía
        Me.Domicilio = New JALRINIX.Bases.Templates.Domicilio
        Me.Teléfono1 = ZenriTor.Core.Funciones.Cadenas.Vacía
        Me.Teléfono2 = ZenriTor.Core.Funciones.Cadenas.Vacía
        Me.Folio = ZenriTor.Core.Funciones.Cadenas.Vacía
        Me.Saldo = 0.00
        '-----------------------------------------------------------------------------------------'
        Me.Reporte = 0
    End Sub

    ''' <summary>
    ''' Destino is ByRef, so the caller's variable is replaced by a brand-new Registro rather than
    ''' the old object being edited. Plain fields are assigned directly. Sucursal, Banco and
    ''' Domicilio go through their own Clonar with the target property passed ByRef, and Visual
    ''' Basic copies back whatever object that call leaves in it.
    ''' </summary>
    Public Sub Clonar(ByRef Destino As Registro)
        Destino = New Registro
        With Destino
            .Código = Me.Código
            Me.Sucursal.Clonar(.Sucursal)
            Me.Banco.Clonar(.Banco)
            .Nombre = Me.Nombre
            Me.Domicilio.Clonar(.Domicilio)
            .Teléfono1 = Me.Teléfono1
            .Teléfono2 = Me.Teléfono2
            .Folio = Me.Folio
            .Saldo = Me.Saldo
            '-------------------------------------------------------------------------------------------------------------------------------------'
            .Reporte = Me.Reporte
        End With
    End Sub

    ''' <summary>
    ''' Replaces the snapshot with a copy of the current values. Afterwards GetSentenciaUpdate finds
    ''' nothing to send until a compared field changes, as long as the nested Clonar calls carry
    ''' over the codes and address fields it compares.
    ''' </summary>
    Public Sub InicializaRegistro()
        Me.Clonar(RegistroOriginal)
    End Sub

#Region "Database"
    ''' <summary>
    ''' Describes the grid columns for a record search. Each entry pairs a caption with a result
    ''' column name. All are left-aligned text except Saldo, which is right-aligned with the numeric
    ''' format. Folio, Reporte and the branch are not among the columns shown.
    ''' </summary>
    Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Columna)
        ' The 15 entries follow the default alias list of GetSentenciaSelectForFindRecord one for
        ' one. The Banco entry uses the bank table's NOMBRE, matching the joined bank name that
        ' query returns as Banco.
        Return New List(Of Columna) From {
          New Columna With {.Texto = NúcleoMySQL.GeneralID.Database.TÍTULO_CÓDIGO, .Campo = NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.CÓDIGO, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ZenriTor.Core.Funciones.Cadenas.Vacía},
          New Columna With {.Texto = NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.TÍTULO_BANCO, .Campo = NúcleoMySQL.GeneralID.JALRINIX.Bancos.NOMBRE, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ZenriTor.Core.Funciones.Cadenas.Vacía},
          New Columna With {.Texto = NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.TÍTULO_NOMBRE, .Campo = NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.NOMBRE, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ZenriTor.Core.Funciones.Cadenas.Vacía},
          New Columna With {.Texto = NúcleoMySQL.GeneralID.Database.TÍTULO_CALLE, .Campo = NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.CALLE, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ZenriTor.Core.Funciones.Cadenas.Vacía},
          New Columna With {.Texto = NúcleoMySQL.GeneralID.Database.TÍTULO_NÚMERO_EXTERIOR, .Campo = NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.NÚMERO_EXTERIOR, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ZenriTor.Core.Funciones.Cadenas.Vacía},
          New Columna With {.Texto = NúcleoMySQL.GeneralID.Database.TÍTULO_NÚMERO_INTERIOR, .Campo = NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.NÚMERO_INTERIOR, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ZenriTor.Core.Funciones.Cadenas.Vacía},
          New Columna With {.Texto = NúcleoMySQL.GeneralID.Database.TÍTULO_COLONIA, .Campo = NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.COLONIA, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ZenriTor.Core.Funciones.Cadenas.Vacía},
          New Columna With {.Texto = NúcleoMySQL.GeneralID.Database.TÍTULO_CÓDIGO_POSTAL, .Campo = NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.CÓDIGO_POSTAL, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ZenriTor.Core.Funciones.Cadenas.Vacía},
          New Columna With {.Texto = NúcleoMySQL.GeneralID.Database.TÍTULO_CIUDAD, .Campo = NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.CIUDAD, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ZenriTor.Core.Funciones.Cadenas.Vacía},
          New Columna With {.Texto = NúcleoMySQL.GeneralID.Database.TÍTULO_MUNICIPIO, .Campo = NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.MUNICIPIO, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ZenriTor.Core.Funciones.Cadenas.Vacía},
          New Columna With {.Texto = NúcleoMySQL.GeneralID.Database.TÍTULO_ESTADO, .Campo = NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.ESTADO, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ZenriTor.Core.Funciones.Cadenas.Vacía},
          New Columna With {.Texto = NúcleoMySQL.GeneralID.Database.TÍTULO_PAÍS, .Campo = NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.PAÍS, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ZenriTor.Core.Funciones.Cadenas.Vacía},
          New Columna With {.Texto = NúcleoMySQL.GeneralID.Database.TÍTULO_TELÉFONO_1, .Campo = NúcleoMySQL.GeneralID.Database.TELÉFONO_1, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ZenriTor.Core.Funciones.Cadenas.Vacía},
          New Columna With {.Texto = NúcleoMySQL.GeneralID.Database.TÍTULO_TELÉFONO_2, .Campo = NúcleoMySQL.GeneralID.Database.TELÉFONO_2, .Alineación = AlineaciónColumnaEnum.Izquierda, .Formato = ZenriTor.Core.Funciones.Cadenas.Vacía},
          New Columna With {.Texto = NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.TÍTULO_SALDO, .Campo = NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.SALDO, .Alineación = AlineaciónColumnaEnum.Derecha, .Formato = ZenriTor.Core.Funciones.Cadenas.FormatoNumérico}
        }
    End Function

    ''' <summary>
    ''' Binds every field as a named parameter, with Sucursal and Banco sent by their Código only.
    ''' Sufijo is appended to every name, which lets UpdateRecord bind two copies of the record in
    ''' one command without clashes. For example, the old account code goes under CÓDIGO plus
    ''' PREFIJO_PARÁMETRO_ANTERIOR and the new one under plain CÓDIGO.
    ''' </summary>
    Public Shared Sub AddParámetros(ByVal MySqlComando As MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
        '--------------------------------------- Registro Global ---------------------------------------'
        With Objeto
            MySqlComando.Parameters.AddWithValue(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.CÓDIGO & Sufijo, .Código)
            ' The branch code is bound under the branch table's own code name, not an account
            ' column name.
            MySqlComando.Parameters.AddWithValue(NúcleoMySQL.GeneralID.JALRINIX.Generales.Sucursales.CÓDIGO & Sufijo, .Sucursal.Código)
            MySqlComando.Parameters.AddWithValue(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.BANCO & Sufijo, .Banco.Código)
            MySqlComando.Parameters.AddWithValue(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.NOMBRE & Sufijo, .Nombre)
            '--------------------------------------- Domicilio ---------------------------------------'
            With .Domicilio
                MySqlComando.Parameters.AddWithValue(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.CALLE & Sufijo, .Calle)
                MySqlComando.Parameters.AddWithValue(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.NÚMERO_EXTERIOR & Sufijo, .NúmeroExterior)
                MySqlComando.Parameters.AddWithValue(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.NÚMERO_INTERIOR & Sufijo, .NúmeroInterior)
                MySqlComando.Parameters.AddWithValue(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.COLONIA & Sufijo, .Colonia)
                MySqlComando.Parameters.AddWithValue(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.CÓDIGO_POSTAL & Sufijo, .CódigoPostal)
                MySqlComando.Parameters.AddWithValue(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.CIUDAD & Sufijo, .Ciudad)
                MySqlComando.Parameters.AddWithValue(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.MUNICIPIO & Sufijo, .Municipio)
                MySqlComando.Parameters.AddWithValue(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.ESTADO & Sufijo, .Estado)
                MySqlComando.Parameters.AddWithValue(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.PAÍS & Sufijo, .País)
            End With
            '--------------------------------------- Domicilio ---------------------------------------'
            MySqlComando.Parameters.AddWithValue(NúcleoMySQL.GeneralID.Database.TELÉFONO_1 & Sufijo, .Teléfono1)
            MySqlComando.Parameters.AddWithValue(NúcleoMySQL.GeneralID.Database.TELÉFONO_2 & Sufijo, .Teléfono2)
            ' Phones and Folio use the shared Database names, the same keys
            ' FillRecordFromDataReader reads them back by.
            MySqlComando.Parameters.AddWithValue(NúcleoMySQL.GeneralID.Database.FOLIO & Sufijo, .Folio)
            MySqlComando.Parameters.AddWithValue(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.SALDO & Sufijo, .Saldo)
            MySqlComando.Parameters.AddWithValue(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.REPORTE & Sufijo, .Reporte)
        End With
        '--------------------------------------- Registro Global ---------------------------------------'
    End Sub

    ''' <summary>
    ''' Places the column list between the DESDE and DESDE_REGISTRO texts and hands it to the shared
    ''' builder together with Parámetros, such as the OrderBy and NúmeroRegistros that
    ''' GetSiguienteCódigo sets. A caller passing a shorter list must keep every column that
    ''' FillRecordFromDataReader and the nested readers look up by name, because MySqlDataReader
    ''' throws on a name missing from the result.
    ''' </summary>
    Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = "bcta_cod,bcta_suc,bcta_ban,bcta_nom,bcta_cal,bcta_num_ext,bcta_num_int,bcta_col,bcta_cp,bcta_ciu,bcta_mun,bcta_est,bcta_pai,bcta_tel1,bcta_tel2,bcta_fol,bcta_sal,bcta_rep", Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
        Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.DESDE & ListaCampos & NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.DESDE_REGISTRO, Parámetros)
    End Function

    ''' <summary>
    ''' Built the same way, but ending in DESDE_BUSCAR_REGISTRO and with columns renamed to readable
    ''' aliases, including the joined bank name as Banco. It returns no Folio, Reporte or branch, so
    ''' its rows are meant for the search grid, not for FillRecordFromDataReader.
    ''' </summary>
    Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = "bcta_cod AS Código,sban_nom as Banco,bcta_nom AS Nombre,bcta_cal AS Calle,bcta_num_ext AS NúmeroExterior,bcta_num_int AS NúmeroInterior,bcta_col AS Colonia,bcta_cp AS CódigoPostal,bcta_ciu AS Ciudad,bcta_mun AS Municipio,bcta_est AS Estado,bcta_pai AS País,bcta_tel1 AS Teléfono1,bcta_tel2 AS Teléfono2,bcta_sal AS Saldo", Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
        Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.DESDE & ListaCamposForFindRecord & NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.DESDE_BUSCAR_REGISTRO, Parámetros)
    End Function

    ''' <summary>
    ''' DESDE_REPORTE is the whole statement body here, so no column list is added.
    ''' </summary>
    Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As String
        Return ZenriTor.Core.Database.Funciones.GetSentenciaSelect(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.DESDE_REPORTE, Parámetros)
    End Function

    ''' <summary>
    ''' Returned unchanged. AddRecord treats a text equal to Cadenas.Vacía as nothing to insert and
    ''' rolls back.
    ''' </summary>
    Public Shared Function GetSentenciaInsert() As String
        Return NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.INSERT
    End Function

    ''' <summary>
    ''' Returned unchanged. DeleteRecord skips opening a connection when this equals Cadenas.Vacía.
    ''' </summary>
    Public Shared Function GetSentenciaDelete() As String
        Return NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.DELETE
    End Function

    ''' <summary>
    ''' Returns Cadenas.Vacía when no compared field differs from the snapshot, which UpdateRecord
    ''' takes as nothing to do. Otherwise it starts from UPDATE, appends one fragment per changed
    ''' field in a fixed order, trims the last character and adds the WHERE text. Example: if only
    ''' Nombre and Saldo changed, the result is UPDATE + UPDATE_NOMBRE + UPDATE_SALDO minus its
    ''' final character, then UPDATE_WHERE.
    ''' </summary>
    Public Function GetSentenciaUpdate() As String
        Dim SentenciaUpdate As String = ""
        ' Sucursal and Banco are compared only by Código, so other changes inside those objects
        ' never cause an update on their own.
        If Me.Código <> Me.RegistroOriginal.Código OrElse
            Me.Sucursal.Código <> Me.RegistroOriginal.Sucursal.Código OrElse
            Me.Banco.Código <> Me.RegistroOriginal.Banco.Código OrElse
            Me.Nombre <> Me.RegistroOriginal.Nombre OrElse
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
            Me.Folio <> Me.RegistroOriginal.Folio OrElse
            Me.Saldo <> Me.RegistroOriginal.Saldo OrElse
            Me.Reporte <> Me.RegistroOriginal.Reporte Then
            SentenciaUpdate = NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE
            ' Each test below repeats one condition of the check above, so at least one fragment
            ' is appended before the trim.
            If Me.Código <> Me.RegistroOriginal.Código Then
                SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_CÓDIGO
            End If
            If Me.Sucursal.Código <> Me.RegistroOriginal.Sucursal.Código Then
                SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_SUCURSAL
            End If
            If Me.Banco.Código <> Me.RegistroOriginal.Banco.Código Then
                SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_BANCO
            End If
            If Me.Nombre <> Me.RegistroOriginal.Nombre Then
                SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_NOMBRE
            End If
            If Me.Domicilio.Calle <> Me.RegistroOriginal.Domicilio.Calle Then
                SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_CALLE
            End If
            If Me.Domicilio.NúmeroExterior <> Me.RegistroOriginal.Domicilio.NúmeroExterior Then
                SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_NÚMERO_EXTERIOR
            End If
            If Me.Domicilio.NúmeroInterior <> Me.RegistroOriginal.Domicilio.NúmeroInterior Then
                SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_NÚMERO_INTERIOR
            End If
            If Me.Domicilio.Colonia <> Me.RegistroOriginal.Domicilio.Colonia Then
                SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_COLONIA
            End If
            If Me.Domicilio.CódigoPostal <> Me.RegistroOriginal.Domicilio.CódigoPostal Then
                SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_CÓDIGO_POSTAL
            End If
            If Me.Domicilio.Ciudad <> Me.RegistroOriginal.Domicilio.Ciudad Then
                SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_CIUDAD
            End If
            If Me.Domicilio.Municipio <> Me.RegistroOriginal.Domicilio.Municipio Then
                SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_MUNICIPIO
            End If
            If Me.Domicilio.Estado <> Me.RegistroOriginal.Domicilio.Estado Then
                SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_ESTADO
            End If
            If Me.Domicilio.País <> Me.RegistroOriginal.Domicilio.País Then
                SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_PAÍS
            End If
            If Me.Teléfono1 <> Me.RegistroOriginal.Teléfono1 Then
                SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_TELÉFONO_1
            End If
            If Me.Teléfono2 <> Me.RegistroOriginal.Teléfono2 Then
                SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_TELÉFONO_2
            End If
            If Me.Folio <> Me.RegistroOriginal.Folio Then
                SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_FOLIO
            End If
            If Me.Saldo <> Me.RegistroOriginal.Saldo Then
                SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_SALDO
            End If
            If Me.Reporte <> Me.RegistroOriginal.Reporte Then
                SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_REPORTE
            End If
            ' Cuts the final character left by the last appended fragment before the WHERE text is
            ' added. This runs only after at least one fragment was appended.
            SentenciaUpdate = SentenciaUpdate.Substring(0, SentenciaUpdate.Length - 1)
            SentenciaUpdate += NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_WHERE
        End If
        Return SentenciaUpdate
    End Function

    ''' <summary>
    ''' This and GetSentenciaUpdateFolio return fixed statement texts without binding anything; the
    ''' caller supplies the command and its parameters.
    ''' </summary>
    Public Shared Function GetSentenciaUpdateSaldo() As String
        Return NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_SALDO_CONTABLE
    End Function

    Public Shared Function GetSentenciaUpdateFolio() As String
        Return NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.UPDATE_FOLIO_REGISTRO
    End Function

    ''' <summary>
    ''' Runs the default select with the given Parámetros and copies each returned row into this
    ''' instance, taking a new snapshot after every row. With several rows the last one wins and the
    ''' snapshot matches it. The return value is the row count; with zero rows the fields and the
    ''' snapshot stay as they were.
    ''' </summary>
    Public Function FillRecord(Optional ByVal Parámetros As ZenriTor.Core.Database.Parámetros = Nothing) As Integer
        ' The starting status is raised first, so listeners see it even if opening the connection
        ' fails.
        RaiseEvent EstatusChanged(NúcleoMySQL.GeneralID.Database.LIMPIANDO_CAMPOS)
        Dim NúmeroRegistros As Integer = 0
        Dim SentenciaMySQLSelect As String = GetSentenciaSelect(, Parámetros)
        ' A new connection is made for each call from the global connection settings.
        ' CommandBehavior.CloseConnection closes it when the reader closes, and the Finally block
        ' disposes it as well.
        Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlComando As New MySqlCommand(SentenciaMySQLSelect, MySqlConexión)
        Dim MySqlRegistros As MySqlDataReader = Nothing
        Try
            MySqlConexión.Open()
            MySqlRegistros = MySqlComando.ExecuteReader(CommandBehavior.CloseConnection)
            ' Snapshotting inside the loop keeps RegistroOriginal in step with whichever row was
            ' copied last.
            While MySqlRegistros.Read()
                Me.FillRecordFromDataReader(MySqlRegistros)
                Me.InicializaRegistro()
                NúmeroRegistros += 1
            End While
        Catch mEx As MySqlException
            ' Each failure path raises the error status and rethrows, so the closing status at the
            ' end of the method is not raised.
            RaiseEvent EstatusChanged(NúcleoMySQL.GeneralID.Database.ERROR_AL_LIMPIAR_CAMPOS)
            Throw mEx
        Catch ex As Exception
            RaiseEvent EstatusChanged(NúcleoMySQL.GeneralID.Database.ERROR_AL_LIMPIAR_CAMPOS)
            Throw ex
        Finally
            ' Reader, command and connection are released in that order on success and failure
            ' alike.
            If Not MySqlRegistros Is Nothing Then MySqlRegistros.Close()
            If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
            If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
        End Try
        RaiseEvent EstatusChanged(ZenriTor.Core.Funciones.Cadenas.Vacía)
        Return NúmeroRegistros
    End Function

    ''' <summary>
    ''' Copies one reader row into this instance. A NULL column leaves its field as it was: the
    ''' constructor value on a fresh instance, or the previous row's value on a reused one. Sucursal
    ''' and Banco read their own columns from the same row, so whatever names they look up must be
    ''' in the select.
    ''' </summary>
    Public Sub FillRecordFromDataReader(ByVal DataReader As MySqlDataReader)
        '--------------------------------------- Registro Global ---------------------------------------'
        If Not IsDBNull(DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.CÓDIGO)) Then Me.Código = DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.CÓDIGO)
        ' Nested records are filled before the account's own columns, but both read the same
        ' current row, so the order only matters if a nested reader throws.
        Me.Sucursal.FillRecordFromDataReader(DataReader)
        Me.Banco.FillRecordFromDataReader(DataReader)
        If Not IsDBNull(DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.NOMBRE)) Then Me.Nombre = DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.NOMBRE)
        '--------------------------------------- Domicilio ---------------------------------------'
        With Me.Domicilio
            If Not IsDBNull(DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.CALLE)) Then .Calle = DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.CALLE)
            If Not IsDBNull(DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.NÚMERO_EXTERIOR)) Then .NúmeroExterior = DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.NÚMERO_EXTERIOR)
            If Not IsDBNull(DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.NÚMERO_INTERIOR)) Then .NúmeroInterior = DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.NÚMERO_INTERIOR)
            If Not IsDBNull(DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.COLONIA)) Then .Colonia = DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.COLONIA)
            If Not IsDBNull(DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.CÓDIGO_POSTAL)) Then .CódigoPostal = DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.CÓDIGO_POSTAL)
            If Not IsDBNull(DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.CIUDAD)) Then .Ciudad = DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.CIUDAD)
            If Not IsDBNull(DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.MUNICIPIO)) Then .Municipio = DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.MUNICIPIO)
            If Not IsDBNull(DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.ESTADO)) Then .Estado = DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.ESTADO)
            If Not IsDBNull(DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.PAÍS)) Then .País = DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.PAÍS)
        End With
        '--------------------------------------- Domicilio ---------------------------------------'
        If Not IsDBNull(DataReader(NúcleoMySQL.GeneralID.Database.TELÉFONO_1)) Then Me.Teléfono1 = DataReader(NúcleoMySQL.GeneralID.Database.TELÉFONO_1)
        If Not IsDBNull(DataReader(NúcleoMySQL.GeneralID.Database.TELÉFONO_2)) Then Me.Teléfono2 = DataReader(NúcleoMySQL.GeneralID.Database.TELÉFONO_2)
        If Not IsDBNull(DataReader(NúcleoMySQL.GeneralID.Database.FOLIO)) Then Me.Folio = DataReader(NúcleoMySQL.GeneralID.Database.FOLIO)
        If Not IsDBNull(DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.SALDO)) Then Me.Saldo = DataReader(NúcleoMySQL.GeneralID.JALRINIX.Cuentas.Bancos.SALDO)
        '-----------------------------------------------------------------------------------------------------------------------------------------------------------------------------'
        If Not IsDBNull(DataReader(NúcleoMySQL.GeneralID.Database.REPORTE)) Then Me.Reporte = DataReader(NúcleoMySQL.GeneralID.Database.REPORTE)
    End Sub

    ''' <summary>
    ''' Inserts the current values in a transaction of its own and returns the affected row count.
    ''' On success the inserted values become the snapshot, so a following GetSentenciaUpdate
    ''' compares against them.
    ''' </summary>
    Public Function AddRecord() As Integer
        RaiseEvent EstatusChanged(NúcleoMySQL.GeneralID.Database.INSERTANDO_REGISTRO)
        Dim NúmeroRegistros As Integer = 0
        Dim SentenciaMySQL As String = ZenriTor.Core.Funciones.Cadenas.Vacía
        Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As New MySqlCommand(SentenciaMySQL, MySqlConexión, MySqlTransacción)
        Try
            MySqlConexión.Open()
            MySqlTransacción = MySqlConexión.BeginTransaction()
            ' The statement text is fetched after the connection and transaction are open. A text
            ' equal to Cadenas.Vacía leads to a rollback and a return of 0.
            SentenciaMySQL = GetSentenciaInsert()
            If SentenciaMySQL <> ZenriTor.Core.Funciones.Cadenas.Vacía Then
                MySqlComando.CommandText = SentenciaMySQL
                MySqlComando.Parameters.Clear()
                AddParámetros(MySqlComando, Me)
                NúmeroRegistros = MySqlComando.ExecuteNonQuery()
                MySqlTransacción.Commit()
                ' The snapshot is taken only after the commit, so a failed insert leaves
                ' RegistroOriginal as it was.
                Me.InicializaRegistro()
            Else
                MySqlTransacción.Rollback()
            End If
        Catch mEx As MySqlException
            ' The transaction variable is still Nothing if Open or BeginTransaction failed, hence
            ' the check before rolling back.
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(NúcleoMySQL.GeneralID.Database.ERROR_AL_LIMPIAR_CAMPOS)
            Throw mEx
        Catch ex As Exception
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(NúcleoMySQL.GeneralID.Database.ERROR_AL_LIMPIAR_CAMPOS)
            Throw ex
        Finally
            If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
            If Not MySqlTransacción Is Nothing Then MySqlTransacción.Dispose()
            If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
        End Try
        RaiseEvent EstatusChanged(ZenriTor.Core.Funciones.Cadenas.Vacía)
        Return NúmeroRegistros
    End Function

    ''' <summary>
    ''' Sends only the changed columns that GetSentenciaUpdate picked. When nothing changed it rolls
    ''' back and returns 0 without running any statement.
    ''' </summary>
    Public Function UpdateRecord() As Integer
        RaiseEvent EstatusChanged(NúcleoMySQL.GeneralID.Database.ACTUALIZANDO_REGISTRO)
        Dim NúmeroRegistros As Integer = 0
        Dim SentenciaMySQL As String = ZenriTor.Core.Funciones.Cadenas.Vacía
        Dim MySqlConexión As New MySql.Data.MySqlClient.MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
        Dim MySqlTransacción As MySqlTransaction = Nothing
        Dim MySqlComando As New MySqlCommand(SentenciaMySQL, MySqlConexión, MySqlTransacción)
        Try
            MySqlConexión.Open()
            MySqlTransacción = MySqlConexión.BeginTransaction()
            SentenciaMySQL = GetSentenciaUpdate()
            If SentenciaMySQL <> ZenriTor.Core.Funciones.Cadenas.Vacía Then
                MySqlComando.CommandText = SentenciaMySQL
                MySqlComando.Parameters.Clear()
                ' The snapshot is bound first under the suffixed names and the current values
                ' under the plain names. The statement texts decide which set each clause reads.
                AddParámetros(MySqlComando, Me.RegistroOriginal, NúcleoMySQL.GeneralID.Database.PREFIJO_PARÁMETRO_ANTERIOR)
                AddParámetros(MySqlComando, Me)
                NúmeroRegistros = MySqlComando.ExecuteNonQuery
                MySqlTransacción.Commit()
                ' Taking the snapshot again after the commit makes the saved values the new
                ' baseline, so an immediate second call with no edits sends nothing.
                Me.InicializaRegistro()
            Else
                MySqlTransacción.Rollback()
            End If
        Catch mEx As MySqlException
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(NúcleoMySQL.GeneralID.Database.ERROR_AL_LIMPIAR_CAMPOS)
            Throw mEx
        Catch ex As Exception
            If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
            RaiseEvent EstatusChanged(NúcleoMySQL.GeneralID.Database.ERROR_AL_LIMPIAR_CAMPOS)
            Throw ex
        Finally
            If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
            If Not MySqlTransacción Is Nothing Then MySqlTransacción.Dispose()
            If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
        End Try
        RaiseEvent EstatusChanged(ZenriTor.Core.Funciones.Cadenas.Vacía)
        Return NúmeroRegistros
    End Function

    ''' <summary>
    ''' Deletes using the current field values, not the snapshot, and leaves RegistroOriginal
    ''' untouched. Parameters are bound before the connection opens. If the DELETE text equals
    ''' Cadenas.Vacía, no connection is made and the method returns 0 after the usual start and end
    ''' status events.
    ''' </summary>
    Public Function DeleteRecord() As Integer
        RaiseEvent EstatusChanged(NúcleoMySQL.GeneralID.Database.ELIMINANDO_REGISTRO)
        Dim NúmeroRegistros As Integer = 0
        Dim SentenciaMySQL As String = GetSentenciaDelete()
        If SentenciaMySQL <> ZenriTor.Core.Funciones.Cadenas.Vacía Then
            Dim MySqlConexión As New MySqlConnection(EstructuraGlobal.MySqlConexión.ToString)
            Dim MySqlTransacción As MySqlTransaction = Nothing
            Dim MySqlComando As New MySqlCommand(SentenciaMySQL, MySqlConexión, MySqlTransacción)
            MySqlComando.Parameters.Clear()
            AddParámetros(MySqlComando, Me)
            Try
                MySqlConexión.Open()
                MySqlTransacción = MySqlConexión.BeginTransaction()
                NúmeroRegistros = MySqlComando.ExecuteNonQuery()
                MySqlTransacción.Commit()
            Catch mEx As MySqlException
                ' As in the other writers, the transaction is Nothing when Open or
                ' BeginTransaction threw, so rollback is attempted only once it exists.
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(NúcleoMySQL.GeneralID.Database.ERROR_AL_LIMPIAR_CAMPOS)
                Throw mEx
            Catch ex As Exception
                If MySqlTransacción IsNot Nothing Then MySqlTransacción.Rollback()
                RaiseEvent EstatusChanged(NúcleoMySQL.GeneralID.Database.ERROR_AL_LIMPIAR_CAMPOS)
                Throw ex
            Finally
                If Not MySqlComando Is Nothing Then MySqlComando.Dispose()
                If Not MySqlTransacción Is Nothing Then MySqlTransacción.Dispose()
                If Not MySqlConexión Is Nothing Then MySqlConexión.Dispose()
            End Try
        End If
        ' Reached only when no exception escaped, and it raises Cadenas.Vacía as the final status.
        RaiseEvent EstatusChanged(ZenriTor.Core.Funciones.Cadenas.Vacía)
        Return NúmeroRegistros
    End Function
#End Region

End Class
End Namespace
