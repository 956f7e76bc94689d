Namespace Database.Módulos.Ventas.Clientes
    Partial Public Class Registro
        ''' <summary>
        ''' Nombres de las columnas con que el formulario de Clientes (Clientes.Resultados.vb) lee los resultados de sus
        ''' búsquedas y llena sus listas: los alias de Estructura.ListaCamposForFindRecord.
        ''' </summary>
        Public Shared ReadOnly Campos As New NombresCampos

        Public NotInheritable Class NombresCampos
            Public ReadOnly Property Id As String = Database.Textos.Código
            Public ReadOnly Property Nombre As String = Database.Textos.NombreFiscal
            ''' <summary>La segunda columna de la lista al consultar: dónde está el cliente (su ciudad).</summary>
            Public ReadOnly Property Ubicación As String = Database.Textos.Ciudad
        End Class

        ''' <summary>Columnas con que Ventas/ClientesResumido.vb arma sus WHERE y ORDER BY (Código.ToString() es la columna).</summary>
        Public NotInheritable Class _Fields
            Public Const Código As String = "vcli_cod"
            Public Const NombreFiscal As String = "vcli_nom_fis"
            Public Const NombreComercial As String = "vcli_nom_com"
        End Class

        ''' <summary>La razón social con que Mensajes.ShowEliminarRegistro nombra al cliente al pedir confirmación: su nombre fiscal.</summary>
        Public ReadOnly Property NombreLegal As String
            Get
                Return NombreFiscal
            End Get
        End Property
    End Class
End Namespace
