Namespace Clases
''' <summary>
''' Argumentos y operaciones de las tareas en segundo plano de los formularios.
''' </summary>
Public Class BackgroundWorker
    Public Class Argumentos
        Public Operación As BackgroundWorker.OperacionesEnum = BackgroundWorker.OperacionesEnum.CargandoInformación
        Public HasExcepción As Boolean = False
        Public OperaciónCorrecta As Boolean = False
        Public Excepción As System.Exception = Nothing
        Public Resultado As Object = Nothing
    End Class

    Public Enum OperacionesEnum As Integer
        CargandoInformación
        GrabandoInformación
        Eliminar
        ActivarSerial
    End Enum
End Class
End Namespace
