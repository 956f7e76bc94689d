Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

' Delegates of the Completed events of StampSOAP, which the shipped files name but lack.
Namespace timbrado

    ''' <summary>
    ''' Each delegate takes the raising object as sender and the arguments type named after the same
    ''' operation, so every delegate and its arguments class share a prefix.
    ''' </summary>
    Public Delegate Sub stampCompletedEventHandler(ByVal sender As Object, ByVal e As stampCompletedEventArgs)

    Public Delegate Sub sign_stampCompletedEventHandler(ByVal sender As Object, ByVal e As sign_stampCompletedEventArgs)

    Public Delegate Sub stampedCompletedEventHandler(ByVal sender As Object, ByVal e As stampedCompletedEventArgs)

    ''' <summary>
    ''' Underscored names such as quick_stamp and query_pending are kept exactly as they appear in
    ''' the arguments types.
    ''' </summary>
    Public Delegate Sub quick_stampCompletedEventHandler(ByVal sender As Object, ByVal e As quick_stampCompletedEventArgs)

    Public Delegate Sub query_pendingCompletedEventHandler(ByVal sender As Object, ByVal e As query_pendingCompletedEventArgs)

End Namespace
