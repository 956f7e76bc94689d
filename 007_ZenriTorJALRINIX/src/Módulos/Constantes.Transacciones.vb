Namespace Módulos
    ' Transacciones (007): lo que Cooperativas/Transacciones (.Formulario, .Manejadores) lee de Constantes y Atributos (valores de sus nombres y usos).
    Partial Public Module Constantes
        ''' <summary>Nombre de la impresión de recepciones de la cooperativa (.Manejadores la compara con la impresora de sus liquidaciones).</summary>
        Public Const CooperativaRecepciones As String = "Recepciones"
        ''' <summary>Separa los caracteres usados del máximo en la barra de estado ("5 de 20").</summary>
        Public Const CaracteresOf As String = " de "
        ''' <summary>Condición de registro no eliminado: vencli y compro no guardan bajas (sql/01-esquema.sql), todos cuentan.</summary>
        Public Const ConsultaEliminadoRegistro As String = "1=1"
        ''' <summary>Atributo del estilo con el color del texto de ayuda (el que da color al icono de búsqueda), como Usuarios.</summary>
        Public Const AtributoPlaceHolder As String = ctEstiloidentificadorSiguienteFolio
        ''' <summary>Valor del registro de Windows con el agente vendedor predeterminado.</summary>
        Public Const ClaveAgenteVendedor As String = "AgenteVendedor"
    End Module

    ''' <summary>Transacciones (007): acciones especiales (abono, retiro) y carpeta de la configuración de las empresas en el registro.</summary>
    Public Module Atributos
        Public Const AgregarAbono As String = "AgregarAbono"
        Public Const AgregarRetiro As String = "AgregarRetiro"
        Public Const DirectorioConfiguraciónCorporativoEmpresas As String = "\Empresas\"
    End Module
End Namespace

Namespace Database.Módulos
    ''' <summary>Transacciones (007): tipo de documento (vdoc_tip / cdoc_tip) de las ventas y compras de la cooperativa.</summary>
    Public Enum TipoDocumento
        Venta = 1
        Compra = 1
    End Enum
    ''' <summary>Transacciones (007): estatus de documento guardado (.Manejadores lo nombraba Database.Módulos.Estatus, que ocultaba Core.Database.Constantes.Estatus a Database.Módulos.*).</summary>
    Public Enum EstatusDocumento
        Guardado = 1
    End Enum
End Namespace

Namespace Database
    ' Transacciones (007): columnas con que .Manejadores arma sus WHERE (vendoc, comdoc, vencli, compro de sql/01-esquema.sql).
    Partial Public Class Tablas
        Partial Public Class Ventas
            Public Class Documentos
                Public NotInheritable Class Fields
                    Public Shared ReadOnly Sucursal As New Columna("vdoc_suc"), Tipo As New Columna("vdoc_tip"), Estatus As New Columna("vdoc_sta"), Fecha As New Columna("vdoc_fch"),
                        Cliente As New Columna("vdoc_cli"), Eliminado As New Columna("vdoc_eli"), IdSucursalDestino As New Columna("vdoc_suc_des")
                End Class
            End Class
            Partial Public Class Clientes
                Public NotInheritable Class Fields
                    Public Shared ReadOnly Código As New Columna("vcli_cod"), Balance As New Columna("vcli_sal")
                End Class
            End Class
        End Class
        Partial Public Class Compras
            Public Class Documentos
                Public NotInheritable Class Fields
                    Public Shared ReadOnly Sucursal As New Columna("cdoc_suc"), Tipo As New Columna("cdoc_tip"), Estatus As New Columna("cdoc_sta"), Fecha As New Columna("cdoc_fch"),
                        Proveedor As New Columna("cdoc_pro"), Eliminado As New Columna("cdoc_eli"), IdSucursalDestino As New Columna("cdoc_suc_des")
                End Class
            End Class
            Partial Public Class Proveedores
                Public NotInheritable Class Fields
                    Public Shared ReadOnly Código As New Columna("cpro_cod"), Nombre As New Columna("cpro_nom_fis"), Balance As New Columna("cpro_sal")
                End Class
            End Class
        End Class
        ''' <summary>Una columna: ToString da su nombre.</summary>
        Public NotInheritable Class Columna
            Private ReadOnly Nombre As String
            Public Sub New(Nombre As String)
                Me.Nombre = Nombre
            End Sub
            Public Overrides Function ToString() As String
                Return Nombre
            End Function
        End Class
    End Class
End Namespace
