' Usuarios (007): textos, piezas de SQL y valores que leen las piezas de Formularios/Generales/Usuarios.

Namespace Módulos

    Partial Public Module Constantes
        ''' <summary>Abre cada acción del texto de parámetros del usuario: ";SUCURSALINICIO=01;" (lo que lee GetAcciónParams).</summary>
        Public Const AcciónAplicación As String = Caracteres.SeparadorAcciones
        ''' <summary>Separa la acción de su valor en el texto de parámetros.</summary>
        Public Const SimboloDeIgualdad As String = Caracteres.SeparadorNombreParams
        ''' <summary>Cierra cada acción del texto de parámetros.</summary>
        Public Const PuntoComa As String = Caracteres.SeparadorAcciones
        ''' <summary>WHERE de Usuarios.Botones: "Y" seguido de un grupo entre paréntesis.</summary>
        Public Const YGrupos As String = " AND ("
        Public Const CerrarGrupos As String = ")"
        ''' <summary>Atributo del estilo del código con el color de sus iconos (el mismo que usa GruposUsuarios).</summary>
        Public Const ParámetroPrincipal As String = ctEstiloidentificadorSiguienteFolio
    End Module

    Partial Public Module Estructuras
        Partial Public Structure GlobalStruct
            ''' <summary>
            ''' Contraseña con que nace un usuario y a la que se restablece (vacía: el usuario pone la suya
            ''' con el cambio de contraseña al entrar).
            ''' </summary>
            Public Const ContraseñaPorDefault As String = ""
        End Structure
    End Module

End Namespace

Namespace My.Resources
    ''' <summary>Textos que Usuarios.Manejadores lee de My.Resources.Mensajes.</summary>
    Partial Friend Class Mensajes
        ''' <summary>Título genérico del panel de información de las acciones especiales.</summary>
        Public Const AccionEspecial As String = "Acción especial"
        ''' <summary>Va entre el largo máximo y el escrito en la barra de estado: "100 / 12".</summary>
        Public Const DePuedenTeclearse As String = Global.ZenriTor.JALRINIX.Módulos.Constantes.SeparadorDeCaracteres
        Public Const No_Se_Selecciono_Ningun_Registro As String = "No se seleccionó ningún registro."
        ''' <summary>Primer renglón (índice 0) de las listas de sucursales y grupos: ninguno elegido.</summary>
        Public Const Seleccionar As String = "(Seleccionar...)"
        ''' <summary>Título de la ventana de búsqueda de usuarios.</summary>
        Public Const BuscarRegistros As String = "Buscar usuarios"
    End Class

    Partial Friend Module Resources
        ''' <summary>Pregunta al cerrar Usuarios con cambios sin grabar.</summary>
        Friend ReadOnly Property MensajeGuardar As String
            Get
                Return Global.ZenriTor.JALRINIX.Módulos.Constantes.PreguntarGuardarCambios
            End Get
        End Property
    End Module
End Namespace

Namespace Database.Módulos.Generales.Usuarios
    ''' <summary>Columnas de genusu con que Usuarios.Botones arma su WHERE y su ORDER BY.</summary>
    Public NotInheritable Class Fields
        Public Shared ReadOnly Código As New Columna(Estructura.TableName, "gusu_cod")
        Public Shared ReadOnly Nombre As New Columna(Estructura.TableName, "gusu_nom")

        ''' <summary>Una columna de una tabla, escrita como la piden el WHERE y el ORDER BY.</summary>
        Public NotInheritable Class Columna
            Private ReadOnly Tabla As String, Nombre As String
            Public Sub New(Tabla As String, Nombre As String)
                Me.Tabla = Tabla : Me.Nombre = Nombre
            End Sub
            ''' <summary>El nombre de la columna.</summary>
            Public Function ToText() As String
                Return Nombre
            End Function
            ''' <summary>tabla.columna</summary>
            Public Function ToFullName() As String
                Return Tabla & "." & Nombre
            End Function
            ''' <summary>La columna por la que se ordena: el alias nombra la tabla sólo en consultas de varias tablas, no en la de una.</summary>
            Public Function ToAliasForSort(AliasTabla As String) As String
                Return Nombre
            End Function
        End Class
    End Class
End Namespace

Namespace Database.Módulos.Generales.Sucursales
    Public NotInheritable Class Fields
        Public Shared ReadOnly Nombre As New Usuarios.Fields.Columna("gensuc", "gsuc_nom")
    End Class
End Namespace

Namespace Database.Módulos.Generales.GruposUsuarios
    Public NotInheritable Class Fields
        Public Shared ReadOnly Nombre As New Usuarios.Fields.Columna("gengpousu", "ggus_nom")
    End Class
End Namespace

Namespace Database.Módulos.Generales.Sucursales
    Partial Public Class Registro
        ''' <summary>Usuarios.Acciones reconoce la sucursal de un renglón (lista o árbol) por su Valor: su código.</summary>
        Public ReadOnly Property Valor As String
            Get
                Return Me.Código
            End Get
        End Property
    End Class
End Namespace

Namespace Database.Módulos.Generales.GruposUsuarios
    Partial Public Class Registro
        ''' <summary>Usuarios.Acciones reconoce el grupo de un renglón de la lista por su Valor: su código.</summary>
        Public ReadOnly Property Valor As String
            Get
                Return Me.Código
            End Get
        End Property
    End Class
End Namespace
