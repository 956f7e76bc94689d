Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

' Delegates of the Completed events of RegistrationSOAP, which the shipped files name but lack.
Namespace registrar

    ''' <summary>
    ''' Every delegate below has the same shape: the object raising the event as sender, and the
    ''' completed-event arguments type of the operation whose name prefixes the delegate's.
    ''' </summary>
    Public Delegate Sub editCompletedEventHandler(ByVal sender As Object, ByVal e As editCompletedEventArgs)

    Public Delegate Sub addCompletedEventHandler(ByVal sender As Object, ByVal e As addCompletedEventArgs)

    ''' <summary>
    ''' Names follow the operation exactly, so each delegate pairs with an arguments class of the
    ''' matching name.
    ''' </summary>
    Public Delegate Sub assignCompletedEventHandler(ByVal sender As Object, ByVal e As assignCompletedEventArgs)

    Public Delegate Sub switchCompletedEventHandler(ByVal sender As Object, ByVal e As switchCompletedEventArgs)

    Public Delegate Sub getCompletedEventHandler(ByVal sender As Object, ByVal e As getCompletedEventArgs)

End Namespace
