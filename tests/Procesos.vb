''' <summary>
''' Ata al runner los procesos que arrancan las pruebas: el programa corre por sh, que se vuelve él (el mismo Id, salida
''' y código de salida) y deja un sh de fondo que espera a que se cierre la entrada que le escribe el runner (al
''' desechar el Process, o al terminar el runner de cualquier modo, aun caído) y entonces termina el programa.
''' </summary>
Friend Module Procesos
    Friend Function ConElRunner(Inicio As ProcessStartInfo) As ProcessStartInfo
        Inicio.Arguments = "-c 'exec 3<&0; (read x <&3; kill $$) >&- 2>&- & exec ""$0"" ""$@""' """ & Inicio.FileName & """ " & Inicio.Arguments
        Inicio.FileName = "sh"
        Inicio.RedirectStandardInput = True
        Return Inicio
    End Function
End Module
