Namespace Database

    ''' <summary>Textos de estado que las clases de datos anuncian con su evento EstatusChanged.</summary>
    Public NotInheritable Class Constantes
        ''' <summary>
        ''' Same empty value as Estatus.Vacío and Valores.Inicialización.IdVacío.
        ''' </summary>
        Public Const SinTextoCadenaVacía As String = ""
        ''' <summary>Se agrega al nombre de los parámetros del WHERE para distinguirlos de los del SET.</summary>
        Public Const SufijoParámetrosWhere As String = "Where"

        ''' <summary>
        ''' This nested class is reached as Constantes.Estatus and is distinct from the top-level
        ''' Database.Estatus below, so the class an unqualified Estatus refers to depends on where
        ''' the code sits.
        ''' </summary>
        Public NotInheritable Class Estatus
            Public Const Vacío As String = ""
            ''' <summary>
            ''' Brackets escape Error, a Visual Basic keyword, as they do for [SELECT] and [SET]
            ''' below.
            ''' </summary>
            Public Const [Error] As String = "Error"
            Public Const BuscandoRegistro As String = "Buscando registro..."
            Public Const BuscandoRegistros As String = "Buscando registros..."
            Public Const ActualizandoRegistro As String = "Actualizando registro..."
        End Class

        ''' <summary>
        ''' Reached as Constantes.Mensajes; LeyendoRegistro and EliminandoRegistro have the same
        ''' texts as their namesakes in the top-level Database.Mensajes.
        ''' </summary>
        Public NotInheritable Class Mensajes
            Public Const LeyendoRegistro As String = "Leyendo registro..."
            Public Const LeyendoRegistros As String = "Leyendo registros..."
            Public Const ErrorLeyendoRegistro As String = "Error al leer el registro"
            Public Const ErrorLeyendoRegistros As String = "Error al leer los registros"
            Public Const AlmacenandoRegistro As String = "Almacenando registro..."
            Public Const AlmacenandoRegistros As String = "Almacenando registros..."
            Public Const ErrorAlmacenandoRegistro As String = "Error al almacenar el registro"
            Public Const ErrorAlmacenandoRegistros As String = "Error al almacenar los registros"
            Public Const EliminandoRegistro As String = "Eliminando registro..."
            Public Const ErrorEliminandoRegistro As String = "Error al eliminar el registro"
        End Class
    End Class

    ''' <summary>
    ''' Several of these texts match Constantes.Estatus only in meaning, not in wording (Falló
    ''' against Error), so a status set from one class will not compare equal to the other's.
    ''' </summary>
    Public NotInheritable Class Estatus
        Public Const LeyendoRegistro As String = "Leyendo registro..."
        Public Const GuardandoRegistro As String = "Guardando registro..."
        Public Const CancelandoRegistro As String = "Cancelando registro..."
        Public Const ErrorAlLeerRegistro As String = "Error al leer el registro"
        Public Const Vacío As String = ""
        Public Const Conectando As String = "Conectando..."
        Public Const Leyendo As String = "Leyendo..."
        Public Const Agregando As String = "Agregando..."
        Public Const Actualizando As String = "Actualizando..."
        Public Const Eliminando As String = "Eliminando..."
        Public Const Falló As String = "Falló"
    End Class

    Public NotInheritable Class Mensajes
        ''' <summary>
        ''' msgActualizandoEnDB and ActualizandoBaseDatos hold the same text, so comparing against
        ''' either one matches both.
        ''' </summary>
        Public Const msgLeyendoDeDB As String = "Leyendo de la base de datos..."
        Public Const msgActualizandoEnDB As String = "Actualizando la base de datos..."
        Public Const msgErrorAlLeerDeDB As String = "Error al leer de la base de datos"
        Public Const LeyendoRegistro As String = "Leyendo registro..."
        Public Const GuardandoRegistroNuevo As String = "Guardando registro nuevo..."
        Public Const GuardandoRegistroExistente As String = "Guardando registro existente..."
        Public Const EliminandoRegistro As String = "Eliminando registro..."
        Public Const ActualizandoBaseDatos As String = "Actualizando la base de datos..."
        Public Const ErrorBaseDatos As String = "Error en la base de datos"
        Public Const ErrorGeneral As String = "Error"
        ' Nombres que no dicen su texto: cada uno devuelve su propio nombre.
        Public Const GRLMSG1001 As String = "GRLMSG1001"
        Public Const GRLMSG1002 As String = "GRLMSG1002"
        Public Const GRLMSG1003 As String = "GRLMSG1003"
        Public Const GRLMSG1005 As String = "GRLMSG1005"
        Public Const GRLMSG1006 As String = "GRLMSG1006"
        Public Const GRLMSG2002 As String = "GRLMSG2002"
    End Class

    ''' <summary>Palabras clave de SQL con los espacios que las separan de lo que se les une.</summary>
    Public NotInheritable Class Sentencias
        Public Const [SELECT] As String = "SELECT "
        Public Const FROM As String = " FROM "
        Public Const WHERE As String = " WHERE "
        ''' <summary>
        ''' INSERT INTO and UPDATE also open a statement, which is why they have no leading space,
        ''' while VALUES and SET join in the middle.
        ''' </summary>
        Public Const INSERT_INTO As String = "INSERT INTO "
        Public Const VALUES As String = " VALUES "
        Public Const UPDATE As String = "UPDATE "
        Public Const [SET] As String = " SET "
    End Class

    Public NotInheritable Class Registros
        Public Const Todos As String = "*"
    End Class

    Public NotInheritable Class Campos
        ''' <summary>
        ''' Both field lists select every column.
        ''' </summary>
        Public Const ListaCampos As String = "*"
        Public Const ListaCamposForFindRecord As String = "*"
        Public Const UUID As String = "uuid"
        Public Const Invalidado As String = "invalidado"
    End Class

    Public NotInheritable Class Valores
        Public NotInheritable Class Inicialización
            ''' <summary>
            ''' The initial Id value is an empty string rather than Nothing.
            ''' </summary>
            Public Const IdVacío As String = ""
        End Class
    End Class

    Public NotInheritable Class ValoresDefault
        ''' <summary>Tipos de comprobante CFDI: I (ingreso) y E (egreso).</summary>
        Public Const TipoComprobanteCFDI_I As String = "I"
        Public Const TipoComprobanteCFDI_E As String = "E"
    End Class

    Public NotInheritable Class Mapper
        Public NotInheritable Class Symbols
            Public Const AtSymbol As String = "@"
        End Class
    End Class

    Public NotInheritable Class Definiciones
        ''' <summary>
        ''' Implicit values: ForeColor = 0 and BackColor = 1.
        ''' </summary>
        Public Enum Estilos
            ForeColor
            BackColor
        End Enum
    End Class

    ''' <summary>Piezas para armar un WHERE de igualdades de texto: campo & Iguales & valor & Concatenar & ... & FinClausulas.</summary>
    Public Module Cláusulas
        ''' <summary>
        ''' Iguales opens the quote, Concatenar closes it before AND, and FinClausulas closes the
        ''' last one. Example: "clave" &amp; Iguales &amp; "A1" &amp; Concatenar &amp; "estatus"
        ''' &amp; Iguales &amp; "A" &amp; FinClausulas gives "clave = 'A1' AND estatus = 'A'".
        ''' </summary>
        Public Const Iguales As String = " = '"
        Public Const Concatenar As String = "' AND "
        Public Const FinClausulas As String = "'"
    End Module

End Namespace
