' Maps one row of the comsal table, with Sucursal, Proveedor and Saldo values, to an object and
' produces the SQL text and command parameters used to read and write it. Estructura holds the
' field-list constants and the three values. Registro adds RegistroOriginal, a separate copy of
' the values taken by InicializaRegistro. GetSentenciaUpdate compares the current values against
' that copy to choose which pieces go into the update, so InicializaRegistro must run before it.
' The select builders hand their text to Core.Database.Funciones.GetSentenciaSelect with the MySql
' server type.
Namespace Database.Módulos.Compras.Saldos
    Public Class Estructura

        Public Const TableName As String = "comsal"

        '*
        '* Sentencia SQL que contiene los campos del registro/objeto
        '*
        Public Const ListaCampos As String = "csal_suc,csal_pro,csal_sal"

        '*
        '* Sentencia SQL que contiene la lista de campos para la funcionalidad de consultar registros
        '*
        Public Const ListaCamposForFindRecord As String = "csal_suc AS Sucursal,csal_pro AS Proveedor,csal_sal AS Saldo"

        '*
        '* Sentencia SQL que contiene los campos usado en la selección masiva para los reportes
        '*
        Public Const ListaCamposForReports As String = "csal_suc AS Saldos_Sucursal,csal_pro AS Saldos_Proveedor,csal_sal AS Saldos_Saldo"

        '
        '* Lista de campos con alias (ver comentario en la parte de abajo)
        '*
        Public Const ListaCamposWithAlias As String = "[Alias].csal_suc,[Alias].csal_pro,[Alias].csal_sal"

        '
        '* Campos de la tabla con alias, usado cuando se requiere hacer un self join a la misma tabla
        '
        Public Const ListaCamposForFindRecordWithAlias As String = "[Alias].csal_suc AS [Alias]_Sucursal,[Alias].csal_pro AS [Alias]_Proveedor,[Alias].csal_sal AS [Alias]_Saldo"

        '*
        '* Sentencia SQL que contiene la lista de campos con alias para la selección para reportes
        '*
        Public Const ListaCamposForReportsWithAlias As String = "[Alias].csal_suc AS [Alias]_Saldos_Sucursal,[Alias].csal_pro AS [Alias]_Saldos_Proveedor,[Alias].csal_sal AS [Alias]_Saldos_Saldo"

        ''' <summary>
        ''' Saldo is Decimal, so fractional balances keep their exact value through parameter
        ''' binding and through the comparison in GetSentenciaUpdate.
        ''' </summary>
        Private _Sucursal As String
        Private _Proveedor As String
        Private _Saldo As Decimal

        Public Property Sucursal() As String
            Get
                Return _Sucursal
            End Get
            Set(value As String)
                _Sucursal = value
            End Set
        End Property

        Public Property Proveedor() As String
            Get
                Return _Proveedor
            End Get
            Set(value As String)
                _Proveedor = value
            End Set
        End Property

        Public Property Saldo() As Decimal
            Get
                Return _Saldo
            End Get
            Set(value As Decimal)
                _Saldo = value
            End Set
        End Property
    End Class

    ''' <summary>
    ''' Adds change tracking on top of Estructura. RegistroOriginal holds a separate instance with
    ''' the values as of the last InicializaRegistro call, and the shared members build the SQL and
    ''' parameters for this table.
    ''' </summary>
    Public Class Registro
        Inherits Estructura
        Public Event EstatusChanged(Estatus As String)

        Private _RegistroOriginal As Registro
        Public Property RegistroOriginal() As Registro
            Get
                Return _RegistroOriginal
            End Get
            Set(value As Registro)
                _RegistroOriginal = value
            End Set
        End Property

        ''' <summary>
        ''' Every field starts at a defined value, so a snapshot taken right after construction
        ''' matches the record and GetSentenciaUpdate sees no change.
        ''' </summary>
        Public Sub New()
            With Me
                .Sucursal = String.Empty
                .Proveedor = String.Empty
                .Saldo = 0
            End With
        End Sub

        ''' <summary>
        ''' Replaces the caller's variable with a new instance holding the three values, so later
        ''' edits to this record do not reach the copy. The copy's own RegistroOriginal stays unset.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro
            With Destino
                .Sucursal = Me.Sucursal
                .Proveedor = Me.Proveedor
                .Saldo = Me.Saldo
            End With
        End Sub

        Public Sub InicializaRegistro()
            ' RegistroOriginal is a property passed ByRef, so Visual Basic writes the new instance
            ' back through its setter when Clonar returns. This is how the snapshot gets stored.
            Me.Clonar(RegistroOriginal)
        End Sub

        ''' <summary>
        ''' Saldo is right-aligned and uses format hds. The two text columns are left-aligned and
        ''' have no format.
        ''' </summary>
        Public Shared Function GetColumnasForFindRecord(ByVal CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
            Dim ResultadosColumnas As New List(Of Core.Database.Bases.Columna)

            '* Sucursal
            ResultadosColumnas.Add(New Core.Database.Bases.Columna With {.Texto = "Sucursal", .Campo = pev, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty})

            '* Proveedor
            ResultadosColumnas.Add(New Core.Database.Bases.Columna With {.Texto = "Proveedor", .Campo = pew, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda, .Formato = String.Empty})

            '* Saldo
            ResultadosColumnas.Add(New Core.Database.Bases.Columna With {.Texto = "Saldo", .Campo = pej, .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha, .Formato = hds})

            Return ResultadosColumnas
        End Function

        ''' <summary>
        ''' Each parameter name gets Sufijo appended, so one command can hold two sets of values
        ''' under distinct names, for example the snapshot and the current record.
        ''' </summary>
        Public Shared Sub AddParámetros(ByVal MySqlComando As MySql.Data.MySqlClient.MySqlCommand, ByVal Objeto As Registro, Optional ByVal Sufijo As String = "")
            With Objeto
                MySqlComando.Parameters.AddWithValue(klp & Sufijo, .Sucursal)
                MySqlComando.Parameters.AddWithValue(pao & Sufijo, .Proveedor)
                MySqlComando.Parameters.AddWithValue(ovf & Sufijo, .Saldo)
            End With
        End Sub

        ''' <summary>
        ''' The parameter ListaCampos hides the constant of the same name, which is why the default
        ''' has to be written as Estructura.ListaCampos. Any field list passed in is placed between
        ''' ota and pex.
        ''' </summary>
        Public Shared Function GetSentenciaSelect(Optional ByVal ListaCampos As String = Estructura.ListaCampos, Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(ota & ListaCampos & pex, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        Public Shared Function GetSentenciaSelectForFindRecord(Optional ByVal ListaCamposForFindRecord As String = Estructura.ListaCamposForFindRecord, Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(ota & ListaCamposForFindRecord & pey, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        ''' <summary>
        ''' Uses the fixed text pez and takes no field list from the caller.
        ''' </summary>
        Public Shared Function GetSentenciaSelectForReports(Optional ByVal Parámetros As Core.Database.Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(pez, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.MySql, True)
        End Function

        Public Shared Function GetSentenciaInsert() As String
            Return pfa
        End Function

        Public Shared Function GetSentenciaDelete() As String
            Return pfb
        End Function

        ''' <summary>
        ''' Returns hen()'s value when nothing differs from RegistroOriginal. Otherwise it starts
        ''' with pfc, appends one piece for each changed field, drops the last character and ends
        ''' with pfg. Example: if only Saldo changed, from 10 to 12, the result is pfc &amp; pff
        ''' without its final character, then &amp; pfg. RegistroOriginal must be set first, or
        ''' reading its fields throws NullReferenceException.
        ''' </summary>
        Public Function GetSentenciaUpdate() As String
            GetSentenciaUpdate = hen()

            If Me.Sucursal <> RegistroOriginal.Sucursal OrElse Me.Proveedor <> RegistroOriginal.Proveedor OrElse Me.Saldo <> RegistroOriginal.Saldo Then
                GetSentenciaUpdate = pfc
                If Me.Sucursal <> RegistroOriginal.Sucursal Then
                    GetSentenciaUpdate &= pfd
                End If
                If Me.Proveedor <> RegistroOriginal.Proveedor Then
                    GetSentenciaUpdate &= pfe
                End If
                If Me.Saldo <> RegistroOriginal.Saldo Then
                    GetSentenciaUpdate &= pff
                End If
                ' The guard above makes sure at least one piece was appended, so the one-character
                ' trim always falls on the last appended piece and never on pfc.
                GetSentenciaUpdate = GetSentenciaUpdate.Substring(0, GetSentenciaUpdate.Length - 1)
                GetSentenciaUpdate &= pfg
            End If
        End Function

        ''' <summary>
        ''' Returns pfh unchanged and does not look at RegistroOriginal, unlike GetSentenciaUpdate.
        ''' </summary>
        Public Shared Function GetSentenciaUpdateSaldo() As String
            GetSentenciaUpdateSaldo = pfh
        End Function
    End Class
End Namespace
