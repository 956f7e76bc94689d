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
    End Enum

    Public Enum TítuloFormatEnum
        Full
        Compact
        Custom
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
    End Enum

    Public Enum EstilosImporteEnum
        Genérico
        Contable
    End Enum

    ''' <summary>
    ''' Numbers differ from EstatusWhatsAppEnum: NoEnviados is 0 here but 1 there, so convert by
    ''' name.
    ''' </summary>
    Public Enum TipoReenvíoWhatsAppEnum
        NoEnviados
        Expirados
    End Enum

    Public Enum EstatusWhatsAppEnum
        Enviados
        NoEnviados
        EnCola
        Inválidos
        Expirados
    End Enum

    Public Enum TiposLicenciaEnum
        RunTime
        DesignAndRunTime
    End Enum

    Public Enum TipoTrasmisiónPuertoSerialEnum
        Texto
        Hexadecimal
    End Enum

End Namespace
