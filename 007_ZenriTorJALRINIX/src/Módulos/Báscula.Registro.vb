Namespace Módulos
    ' Impresión (007): la clave y los nombres de valor del registro de Windows donde GetBáscula y
    ' SaveBáscula guardan la configuración del puerto serie de la báscula (valores de sus nombres).
    Partial Public Module Báscula
        ''' <summary>Carpeta de los programas bajo Core.Aplicación.RegistroWindows.Path ("Software\").</summary>
        Private Const RegistroZenriTor As String = "ZenriTor\"
        Private Const PuertoBáscula As String = "BásculaPuerto"
        Private Const Baudios As String = "BásculaBaudios"
        Private Const BáscuParidad As String = "BásculaParidad"
        Private Const BitsDeParada As String = "BásculaBitsDeParada"
        Private Const BitsDeDatos As String = "BásculaBitsDeDatos"
        Private Const BásculaIniciales As String = "BásculaCaracteresInicialesSinUso"
        Private Const BásculaFinales As String = "BásculaCaracteresFinalesSinUso"
        Private Const BáscuCaracteres As String = "BásculaCaracteres"
    End Module
End Namespace
