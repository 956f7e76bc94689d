' Models one balance row with three values (branch, customer and amount) and builds the SQL text
' and grid columns used to read, find, insert and update it. A loaded record must call
' InicializaRegistro, which clones its current values into RegistroOriginal. GetSentenciaUpdate
' later compares the live values with that snapshot and emits SET fragments only for the columns
' that changed. AddParámetros binds the same three values to a command, with an optional name
' suffix so two sets can coexist. The Select builders join shared constants and pass them through
' Core.Database.Funciones.GetSentenciaSelect.
Namespace Database.Módulos.Ventas.Saldos

    Public Class Registro
        Inherits Estructura

        Public Event EstatusChanged(Estatus As String)

        ''' <summary>
        ''' Snapshot of the values as loaded. It stays Nothing until InicializaRegistro runs, and
        ''' GetSentenciaUpdate dereferences it, so calling that first throws a
        ''' NullReferenceException.
        ''' </summary>
        Public Property RegistroOriginal As Registro

        Public Sub New()
            MyBase.New
            MyClass.Sucursal = String.Empty
            MyClass.Cliente = String.Empty
            MyClass.Saldo = 0
        End Sub

        ''' <summary>
        ''' Because Destino is ByRef, the caller's variable is replaced by a brand-new instance
        ''' holding copies of the three values, so later edits to this record never show in the
        ''' copy; whatever Destino pointed to before is left unmodified.
        ''' </summary>
        Public Sub Clonar(ByRef Destino As Registro)
            Destino = New Registro
            With Destino
                .Sucursal = MyClass.Sucursal
                .Cliente = MyClass.Cliente
                .Saldo = MyClass.Saldo
            End With
        End Sub

        Public Sub InicializaRegistro()
            ' Passing the property ByRef makes VB write the new clone back through the
            ' RegistroOriginal setter, resetting the comparison baseline to the current values.
            Clonar(RegistroOriginal)
        End Sub

        Public Shared Function GetColumnasForFindRecord(CarpetaRegEdit As String) As List(Of Core.Database.Bases.Columna)
            Return New List(Of Core.Database.Bases.Columna) From {
                New Core.Database.Bases.Columna With
                        {
                            .Texto = Constantes.SucursalCaption,
                            .Campo = Constantes.SucursalCampo,
                            .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda,
                            .Formato = String.Empty
                        },
                New Core.Database.Bases.Columna With
                        {
                            .Texto = Constantes.ClienteCaption,
                            .Campo = Constantes.ClienteCampo,
                            .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Izquierda,
                            .Formato = String.Empty
                        },
                New Core.Database.Bases.Columna With
                        {
                            .Texto = Constantes.SaldoCaption,
                            .Campo = Constantes.SaldoCampo,
                            .Alineación = Core.Database.Enumeraciones.AlineaciónColumnaEnum.Derecha,
                            .Formato = Constantes.SaldoFormato
                        }
                    }
        End Function

        ''' <summary>
        ''' Sufijo is appended to every parameter name, so one command can carry two records' values
        ''' without a name clash.
        ''' </summary>
        Public Shared Sub AddParámetros(MySqlComando As MySql.Data.MySqlClient.MySqlCommand, Objeto As Registro, Optional Sufijo As String = "")
            With Objeto
                MySqlComando.Parameters.AddWithValue(Constantes.SucursalParameter & Sufijo, .Sucursal)
                MySqlComando.Parameters.AddWithValue(Constantes.ClienteParameter & Sufijo, .Cliente)
                MySqlComando.Parameters.AddWithValue(Constantes.SaldoParameter & Sufijo, .Saldo)
            End With
        End Sub

        Public Shared Function GetSentenciaSelect(Optional ListaCampos As String = "vsal_suc,vsal_cli,vsal_sal", Optional Parámetros As Core.Database.Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(Constantes.SelectExpression & ListaCampos & Constantes.FromExpression, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.Servidor, True)
        End Function

        Public Shared Function GetSentenciaSelectForFindRecord(Optional ListaCamposForFindRecord As String = "vsal_suc AS Sucursal,vsal_cli AS Cliente,vsal_sal AS Saldo", Optional Parámetros As Core.Database.Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(Constantes.SelectExpression & ListaCamposForFindRecord & Constantes.FromExpressionForFindRecord, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.Servidor, True)
        End Function

        Public Shared Function GetSentenciaSelectForReports(Optional Parámetros As Core.Database.Parámetros = Nothing) As String
            Return Core.Database.Funciones.GetSentenciaSelect(Constantes.SentenciaSelectForReports, Parámetros, Core.Database.Enumeraciones.ServidoresEnum.Servidor, True)
        End Function

        Public Shared Function GetSentenciaInsert() As String
            Return Constantes.SentenciaInsert
        End Function

        Public Shared Function GetSentenciaDelete() As String
            Return Constantes.SentenciaDelete
        End Function

        Public Function GetSentenciaUpdate() As String
            ' Despite its name, this variable accumulates the whole UPDATE text. It stays empty
            ' when nothing changed, so callers then get an empty string.
            Dim SentenciaUpdateSuffix As String = String.Empty
            If MyClass.Sucursal <> RegistroOriginal.Sucursal OrElse
                        MyClass.Cliente <> RegistroOriginal.Cliente OrElse
                        MyClass.Saldo <> RegistroOriginal.Saldo Then
                SentenciaUpdateSuffix = Constantes.SentenciaUpdatePrefix
                If MyClass.Sucursal <> RegistroOriginal.Sucursal Then
                    SentenciaUpdateSuffix &= Constantes.SucursalUpdateSet
                End If
                If MyClass.Cliente <> RegistroOriginal.Cliente Then
                    SentenciaUpdateSuffix &= Constantes.ClienteUpdateSet
                End If
                If MyClass.Saldo <> RegistroOriginal.Saldo Then
                    SentenciaUpdateSuffix &= Constantes.SaldoUpdateSet
                End If
                ' Drops the final character of the last SET fragment appended, so each fragment
                ' must end with a one-character separator. For example, with only Saldo changed
                ' the result is the prefix, then SaldoUpdateSet minus its last character, then the
                ' suffix.
                SentenciaUpdateSuffix = SentenciaUpdateSuffix.Substring(0, SentenciaUpdateSuffix.Length - 1)
                SentenciaUpdateSuffix &= Constantes.SentenciaUpdateSuffix
            End If
            Return SentenciaUpdateSuffix
        End Function

        Public Shared Function GetSentenciaUpdateSaldo() As String
            Return Constantes.SentenciaUpdateSaldo
        End Function

    End Class

End Namespace
