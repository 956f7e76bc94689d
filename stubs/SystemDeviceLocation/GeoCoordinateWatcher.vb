' Stand-in for System.Device.Location (System.Device.dll: the Windows location/GPS API), which
' Mono does not ship. This machine has no location device, so the watcher never gets a fix:
' TryStart answers False and Position.Location stays GeoCoordinate.Unknown, as the real watcher
' does when no sensor is present; so every coordinate is unknown (IsUnknown is True and Latitude and
' Longitude are NaN). Only the members ZenriTor.Core's Gps calls are here.
Namespace Global.System.Device.Location

    Public Class GeoCoordinate
        Public Shared ReadOnly Unknown As New GeoCoordinate()

        Public ReadOnly Property Latitude As Double = Double.NaN
        Public ReadOnly Property Longitude As Double = Double.NaN
        Public ReadOnly Property IsUnknown As Boolean = True
    End Class

    Public Class GeoPosition(Of T)
        Public Sub New(position As T)
            Me.Location = position
        End Sub
        Public ReadOnly Property Location As T
    End Class

    Public Class GeoCoordinateWatcher
        Implements IDisposable

        Public ReadOnly Property Position As New GeoPosition(Of GeoCoordinate)(GeoCoordinate.Unknown)

        ''' <summary>
        ''' Starts the watcher; with no location device there is nothing to start, so it returns
        ''' False without waiting.
        ''' </summary>
        Public Function TryStart(suppressPermissionPrompt As Boolean, timeout As TimeSpan) As Boolean
            If timeout < TimeSpan.Zero Then Throw New ArgumentOutOfRangeException(NameOf(timeout))
            Return False
        End Function

        ''' <summary>
        ''' Releases the watcher; with no location device there is nothing to release.
        ''' </summary>
        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

End Namespace
