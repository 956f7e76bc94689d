Namespace Enumeraciones

    Public Enum CompiladoresEnum
        VisualBasic
        CSharp
    End Enum

    Public Enum SexosEnum
        Masculino
        Femenino
    End Enum

    Public Enum VersiónFormatEnum
        Full
        Compact
        Custom
        Normal = Full
        Personalizado = Custom
        SoloDosDígitos = 3
        NumeroPunto = 4
    End Enum

    Public Enum TítuloFormatEnum
        Full
        Compact
        Custom
        TítuloPersonalizado = Custom
        MarcaVersiónNombre = 3
    End Enum

    Public Enum EmuladorIEVersiónEnum
        APredeterminado = 0
        IE7 = 7000
        IE8 = 8888
        IE9 = 9999
        IE10 = 10001
        IE11Edge = 11001
    End Enum

    ''' <summary>
    ''' Each value is the pixel size, so casting to Integer gives the dimension, e.g. Size48 is 48.
    ''' </summary>
    Public Enum TamañosImagenEnum
        Size16 = 16
        Size24 = 24
        Size32 = 32
        Size48 = 48
        Size64 = 64
        Size72 = 72
        Size96 = 96
        Size128 = 128
        Size256 = 256
        ''' <summary>Tamaño de las imágenes grandes de los avisos.</summary>
        Grande = 32
    End Enum

    Public Enum EstilosImporteEnum
        Genérico
        Contable
        Cheque
        MonedaAbreviatura_100_Deseleccionado = Cheque ' Herramientas (007): el nombre con que Templates pide el importe "… PESOS CON …/100"
    End Enum

    ''' <summary>
    ''' Numbers differ from EstatusWhatsAppEnum: NoEnviados is 0 here but 1 there, so convert by
    ''' name.
    ''' </summary>
    Public Enum TipoReenvíoWhatsAppEnum
        NoEnviados
        Expirados
        SupervisorWhatsApp = NoEnviados
        TiempoExcedido = Expirados
    End Enum

    ''' <summary>Enviado, NOEnviado, Inválido y Caducado son los mismos valores: los llamadores usan los dos nombres.</summary>
    Public Enum EstatusWhatsAppEnum
        Enviados
        NoEnviados
        EnCola
        Inválidos
        Expirados
        Enviado = Enviados
        NOEnviado = NoEnviados
        Inválido = Inválidos
        Caducado = Expirados
    End Enum

    Public Enum TiposLicenciaEnum
        RunTime
        DesignAndRunTime
    End Enum

    Public Enum TipoTrasmisiónPuertoSerialEnum
        Texto
        Hexadecimal
    End Enum

    ''' <summary>
    ''' Las 32 entidades federativas con su clave INEGI (1 a 32); el valor 0 no es ningún estado,
    ''' así una búsqueda sin resultado deja Estado en 0 (Nothing).
    ''' </summary>
    Public Enum EstadosMexicanosEnum
        Aguascalientes = 1
        Baja_California = 2
        Baja_California_Sur = 3
        Campeche = 4
        Coahuila_de_Zaragoza = 5
        Colima = 6
        Chiapas = 7
        Chihuahua = 8
        Ciudad_de_México = 9
        Durango = 10
        Guanajuato = 11
        Guerrero = 12
        Hidalgo = 13
        Jalisco = 14
        Estado_de_México = 15
        Michoacán_de_Ocampo = 16
        Morelos = 17
        Nayarit = 18
        Nuevo_León = 19
        Oaxaca = 20
        Puebla = 21
        Querétaro = 22
        Quintana_Roo = 23
        San_Luis_Potosí = 24
        Sinaloa = 25
        Sonora = 26
        Tabasco = 27
        Tamaulipas = 28
        Tlaxcala = 29
        Veracruz_de_Ignacio_de_la_Llave = 30
        Yucatán = 31
        Zacatecas = 32
    End Enum

End Namespace
