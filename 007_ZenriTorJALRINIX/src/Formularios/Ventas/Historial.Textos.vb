Namespace Formularios.Ventas
Partial Public Class Historial

    ' Historial (007): nombres que .AccionesYSegundoPlano usa para armar las condiciones de la lectura de documentos (nunca
    ' escritos), con las columnas reales de vendoc y venapl.

    ''' <summary>Columna de una condición: campo = valor, campo BETWEEN (las dos fechas siguen), orden.</summary>
    Private NotInheritable Class Campo
        Private ReadOnly Nombre As String
        Public Sub New(Nombre As String)
            Me.Nombre = Nombre
        End Sub
        Public Function ToSqlWhere(Valor As String) As String
            Return Nombre & " = " & Core.Database.ToSqlValue(Valor)
        End Function
        ''' <summary>Las fechas (3 y 4, tipos de fecha más allá de los tres de TipoDato): las dos fechas siguen.</summary>
        Public Function ToSqlWhere(TipoFecha As Integer) As String
            Return Nombre & " BETWEEN "
        End Function
        Public Function ToSqlWhere(Tipo As Core.Enumeradores.TipoDato, Valor As Object) As String
            Select Case Tipo
                Case Core.Enumeradores.TipoDato.Entero : Return Nombre & " = " & CLng(Valor)
                Case Core.Enumeradores.TipoDato.Booleano : If TypeOf Valor Is Boolean Then Return Nombre & " = " & If(CBool(Valor), 1, 0)
            End Select
            Return Nombre & " = " & Core.Database.ToSqlValue(CStr(Valor))
        End Function
        Public Function ToSqlOrderBy() As String
            Return Nombre
        End Function
    End Class

    ''' <summary>El documento: sucursal y estatus ("A" activo, "C" cancelado).</summary>
    Private NotInheritable Class Registro
        Public NotInheritable Class Campos
            Public Shared ReadOnly Sucursal As New Campo("vdoc_suc")
            Public Shared ReadOnly Estatus As New Campo("vdoc_sta")
        End Class
        ''' <summary>Vigencia del documento: el esquema la guarda en su estatus (comparado con EstatusActivo).</summary>
        Public Shared ReadOnly Synchronized As New Campo("vdoc_sta")
    End Class

    Private NotInheritable Class Registros
        Public NotInheritable Class Campos
            Public Shared ReadOnly Fecha As New Campo("vdoc_fch")
            Public Shared ReadOnly FechaCancelación As New Campo("vdoc_fch_can")
            Public Shared ReadOnly Cliente As New Campo("vdoc_cli")
            Public Shared ReadOnly Folio As New Campo("vdoc_fol")
        End Class
    End Class

    ''' <summary>Aplicaciones de un pago: el documento que aplica (sucursal, tipo, folio).</summary>
    Private NotInheritable Class Aplicaciones
        Public NotInheritable Class Campos
            Public Shared ReadOnly SucursalAplica As New Campo("vapl_suc")
            Public Shared ReadOnly TipoAplica As New Campo("vapl_tip")
            Public Shared ReadOnly FolioAplica As New Campo("vapl_fol")
        End Class
    End Class

    Private NotInheritable Class Sqls
        Public Const [And] As String = " AND "
        Public Const Coma As String = ", "
    End Class

End Class
End Namespace

Namespace Database
    ''' <summary>Textos del historial del cliente (Historial, 007).</summary>
    Public NotInheritable Class Global_Textos
        Public Const txtTodos As String = "Todos"
        Public Const txtPendientesInitCaps As String = "Pendientes"
        ''' <summary>Condición del cliente de la lectura de su saldo: el código va entre las dos partes.</summary>
        Public Const txtWherePertenencia1 As String = "vcli_cod = '"
        Public Const txtWherePertenencia2 As String = "'"
        Public Const txtMensajeActualizarCambiosCliente As String = "¿Desea cerrar el historial del cliente?"
        Public Const txtEncabezadoGuardarInformación As String = "Historial del cliente"
    End Class

    Partial Public Class Tablas
        ''' <summary>La columna del saldo en la lectura de clientes (Clientes.Registro.GetSentenciaSelectForFindRecord).</summary>
        Public NotInheritable Class trnVTAS
            Public Const Cargo As String = "Saldo"
        End Class
    End Class
End Namespace

Namespace Módulos
    Partial Public Module Constantes
        ' Historial (007): encabezados de los renglones y aplicaciones del árbol, guión de la clave de un documento.
        Public Const Cantidad As String = "Cantidad"
        Public Const Descripcion As String = "Descripción"
        Public Const Total As String = "Total"
        Public Const Referencia As String = "Referencia"
        Public Const Cargo As String = "Cargo"
        Public Const Saldo As String = "Saldo"
        Partial Public Class Caracteres
            Public Const Guión As String = "-"
        End Class
        Partial Public Class Cadena
            Public Const Empty As String = ""
        End Class
    End Module

    Partial Public Module Mensajes
        ' Historial (007).
        Public Const ReadyMessage As String = Constantes.MensajeListo
    End Module
End Namespace
