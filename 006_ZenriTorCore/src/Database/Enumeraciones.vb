Namespace Database.Enumeraciones

    ''' <summary>Servidor al que va una sentencia; decide la sintaxis del límite de renglones.</summary>
    Public Enum ServidoresEnum
        ''' <summary>
        ''' Ninguno = 0 is also the value of an unset ServidoresEnum field.
        ''' </summary>
        Ninguno = 0
        MySql = 1
        MariaDB10 = 2
        MySql_Connector_NET = 3
        SqlServer = 4
        ''' <summary>El servidor de la empresa de trabajo (MySQL/MariaDB).</summary>
        Servidor = 5
        Local = 6
        Principal = 7
        Negocios = 8
        Ambos = 9
    End Enum

    ''' <summary>Modificadores de la sentencia SELECT y de los filtros de búsqueda.</summary>
    Public Enum ModificadoresSqlEnum
        ''' <summary>
        ''' Aliases share one value, so they compare equal and a single Case covers all of them.
        ''' ToString on a shared value may return any of its names, so stored or compared name text
        ''' should not be relied on.
        ''' </summary>
        Ninguno = 0
        _NADA = Ninguno
        Nada = Ninguno
        None = Ninguno
        SinModificador = Ninguno
        _Default = Ninguno
        Directa = Ninguno
        NoInicializar = Ninguno
        Distinct = 1
        Unico = Distinct
        DistinctTodosMenosActivos = 2
        Todos = 3
        MostrarInactivos = Todos
        NoTraerInactivos = 4
        ''' <summary>
        ''' Where, Código and NumeroExacto are all Igual (5), so a Case that tests Igual catches
        ''' each of them.
        ''' </summary>
        Igual = 5
        Iguales = Igual
        Equal = Igual
        WhereIgual = Igual
        Where = Igual
        NumeroExacto = Igual
        Código = Igual
        Contiene = 6
        [Like] = Contiene
        QuotedLike = Contiene
        Percent = Contiene
        AndidionalLike = Contiene
        ComienzaCon = 7
        StartString = ComienzaCon
        INICIAL = ComienzaCon
        EntreLasFechas = 8
        MenorQue = 9
        ''' <summary>
        ''' Limite, OR_ and UsuariosAcceso each have a single name, while REQUERIDO is NoNull (11).
        ''' </summary>
        Limite = 10
        NoNull = 11
        REQUERIDO = NoNull
        OR_ = 12
        UsuariosAcceso = 13
    End Enum

    ''' <summary>Alineación de una columna de búsqueda; los nombres repetidos son sinónimos.</summary>
    Public Enum AlineaciónColumnaEnum
        ''' <summary>
        ''' Same alias scheme as above: Automática is Izquierda (0), so it aligns left, and
        ''' MIddleCenter and MiddleLeft map to Centro (2) and IzquierdaCentro (3).
        ''' </summary>
        Izquierda = 0
        Left = Izquierda
        IzquierdaTexto = Izquierda
        Texto_Izquierda = Izquierda
        AlineaciónIzquierda = Izquierda
        Automática = Izquierda
        Derecha = 1
        Right = Derecha
        DerechaNumérico = Derecha
        Texto_Derecha = Derecha
        Centro = 2
        Central = Centro
        Centrado = Centro
        CenterCenter = Centro
        Centro_Centro = Centro
        MIddleCenter = Centro
        IzquierdaCentro = 3
        Izquierda_Centro = IzquierdaCentro
        MiddleLeft = IzquierdaCentro
        DerechaCentro = 4
        MiddleRight = DerechaCentro
    End Enum

    ''' <summary>
    ''' No aliases here; the values run from 0 to 3.
    ''' </summary>
    Public Enum FormatoColumnaEnum
        Texto = 0
        Entero = 1
        Numero = 2
        PorcentajeConFormatoMilesDosDecimales = 3
    End Enum

    Public Enum FormatoDatoEnum
        Ninguno = 0
    End Enum

    ''' <summary>
    ''' Ascendente is 0, so an unset Ordenación means ascending.
    ''' </summary>
    Public Enum Ordenación
        Ascendente = 0
        Descendente = 1
    End Enum

End Namespace
