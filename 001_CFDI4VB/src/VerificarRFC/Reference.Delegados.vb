Option Strict Off
Option Explicit On

Namespace VerificarRFC

    '''<remarks>Manejadores de los eventos de fin de las llamadas asíncronas de RegistrationSOAP.</remarks>
    Public Delegate Sub editCompletedEventHandler(ByVal sender As Object, ByVal e As editCompletedEventArgs)

    '''<remarks/>
    Public Delegate Sub addCompletedEventHandler(ByVal sender As Object, ByVal e As addCompletedEventArgs)

    '''<remarks/>
    Public Delegate Sub assignCompletedEventHandler(ByVal sender As Object, ByVal e As assignCompletedEventArgs)

    '''<remarks/>
    Public Delegate Sub getCompletedEventHandler(ByVal sender As Object, ByVal e As getCompletedEventArgs)

End Namespace
