' Stand-in for System.Device.Location (System.Device.dll: the Windows location/GPS API), which
' Mono does not ship. This machine has no location device, so the watcher never gets a fix:
' TryStart answers False and Position.Location stays GeoCoordinate.Unknown, as the real watcher
' does when no sensor is present. Only the members ZenriTor.Core's Gps calls are here.
Namespace Global.System.Device.Location

    Public Class GeoCoordinate
        Public Shared ReadOnly Unknown As New GeoCoordinate()

        Private ReadOnly mConocida As Boolean

        Public Sub New()
            Me.Latitude = Double.NaN
            Me.Longitude = Double.NaN
            Me.mConocida = False
        End Sub

        Public Sub New(latitude As Double, longitude As Double)
            If latitude < -90 OrElse latitude > 90 Then Throw New ArgumentOutOfRangeException(NameOf(latitude))
            If longitude < -180 OrElse longitude > 180 Then Throw New ArgumentOutOfRangeException(NameOf(longitude))
            Me.Latitude = latitude
            Me.Longitude = longitude
            Me.mConocida = True
        End Sub

        Public ReadOnly Property Latitude As Double
        Public ReadOnly Property Longitude As Double

        Public ReadOnly Property IsUnknown As Boolean
            Get
                Return Not Me.mConocida
            End Get
        End Property
    End Class

    Public Class GeoPosition(Of T)
        Public Sub New(timestamp As DateTimeOffset, position As T)
            Me.Timestamp = timestamp
            Me.Location = position
        End Sub
        Public ReadOnly Property Timestamp As DateTimeOffset
        Public ReadOnly Property Location As T
    End Class

    Public Enum GeoPositionStatus
        Ready
        Initializing
        NoData
        Disabled
    End Enum

    Public Class GeoCoordinateWatcher
        Implements IDisposable

        Private mPosición As New GeoPosition(Of GeoCoordinate)(DateTimeOffset.MinValue, GeoCoordinate.Unknown)

        Public ReadOnly Property Status As GeoPositionStatus = GeoPositionStatus.Disabled

        Public ReadOnly Property Position As GeoPosition(Of GeoCoordinate)
            Get
                Return Me.mPosición
            End Get
        End Property

        ''' <summary>
        ''' Starts the watcher; with no location device there is nothing to start, so it reports
        ''' NoData and returns False without waiting.
        ''' </summary>
        Public Function TryStart(suppressPermissionPrompt As Boolean, timeout As TimeSpan) As Boolean
            If timeout < TimeSpan.Zero Then Throw New ArgumentOutOfRangeException(NameOf(timeout))
            _Status = GeoPositionStatus.NoData
            Return False
        End Function

        Public Sub [Stop]()
            _Status = GeoPositionStatus.Disabled
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Me.Stop()
        End Sub
    End Class

End Namespace
