' Columnas con que el formulario de Clientes (Formularios/Ventas/Clientes.BotonesYSegundoPlano.vb) arma sus WHERE y ORDER BY:
' Equal abre la comparación ("columna='", la cierran Constantes.ConsultaSQLOr/ConsultaSQLAnd) y Ascending ordena.
' Nombres de las columnas de sql/01-esquema.sql.
Namespace Database.Módulos.Ventas.Clientes
    Public NotInheritable Class Definición
        Public NotInheritable Class Código
            Public Const Equal As String = "vcli_cod='"
            Public Const Ascending As String = "vcli_cod ASC"
        End Class
        Public NotInheritable Class NombreFiscal
            Public Const Equal As String = "vcli_nom_fis='"
            Public Const Ascending As String = "vcli_nom_fis ASC"
        End Class
        Public NotInheritable Class NombreComercial
            Public Const Equal As String = "vcli_nom_com='"
            Public Const Ascending As String = "vcli_nom_com ASC"
        End Class
    End Class
End Namespace

Namespace Database.Módulos.Ventas.Configuración.Tipos
    Public NotInheritable Class Definición
        Public NotInheritable Class Nombre
            Public Const Equal As String = "vct_nom='"
            Public Const Ascending As String = "vct_nom ASC"
        End Class
        ''' <summary>vencfgtip no tiene cuenta: la otra clave con que se busca un tipo es su código.</summary>
        Public NotInheritable Class Cuenta
            Public Const Equal As String = "vct_cod='"
        End Class
    End Class
End Namespace

Namespace Database.Módulos.Ventas.Configuración.Giros
    Public NotInheritable Class Definición
        Public NotInheritable Class Nombre
            Public Const Equal As String = "vcg_nom='"
            Public Const Ascending As String = "vcg_nom ASC"
        End Class
        ''' <summary>vencfggir no tiene descripción aparte del nombre: la otra clave con que se busca un giro es su código.</summary>
        Public NotInheritable Class Descripción
            Public Const Equal As String = "vcg_cod='"
        End Class
    End Class
End Namespace

Namespace Database.Módulos.Sat.RégimenFiscal
    Public NotInheritable Class Definición
        Public NotInheritable Class Descripción
            Public Const Equal As String = "srfi_nom='"
            Public Const Ascending As String = "srfi_nom ASC"
        End Class
        Public NotInheritable Class Código
            Public Const Equal As String = "srfi_cod='"
        End Class
    End Class
End Namespace

Namespace Database.Módulos.Inventarios.ListaDePrecios
    ''' <summary>Orden de las listas de precios del formulario de Clientes (invlisprenam): por nombre y por su número
    ''' (el "precio" 1, 2, 3… que el cliente guarda en vcli_lis_pre).</summary>
    Public NotInheritable Class Definición
        Public NotInheritable Class Nombre
            Public Const Ascending As String = "ilpn_nom ASC"
        End Class
        Public NotInheritable Class Precio
            Public Const Ascending As String = "ilpn_cod ASC"
        End Class
    End Class
End Namespace
