' Stand-in for System.Device.Location (System.Device.dll): the location watcher and the types
' GPSComm uses. This machine has no location device: a started watcher reports NoData and never
' a position.

Namespace System.Device.Location

    Public Enum GeoPositionAccuracy
        [Default] = 0
        High = 1
    End Enum

    Public Enum GeoPositionStatus
        Ready = 0
        Initializing = 1
        NoData = 2
        Disabled = 3
    End Enum

    Public Class GeoCoordinate
        ''' <summary>
        ''' Any latitude is kept here. The real GeoCoordinate throws ArgumentOutOfRangeException for
        ''' a value outside -90 to 90.
        ''' </summary>
        Public Property Latitude As Double = Double.NaN
        Public Property Longitude As Double = Double.NaN
        Public Property Altitude As Double = Double.NaN
        Public Property HorizontalAccuracy As Double = Double.NaN
        Public Property VerticalAccuracy As Double = Double.NaN
        Public Property Speed As Double = Double.NaN
        Public Property Course As Double = Double.NaN
    End Class

    Public Class GeoPosition(Of T)
        Public Property Location As T
        Public Property Timestamp As DateTimeOffset
    End Class

    Public Class GeoPositionChangedEventArgs(Of T)
        Inherits EventArgs
        Public Sub New(position As GeoPosition(Of T))
            Me.Position = position
        End Sub
        Public ReadOnly Property Position As GeoPosition(Of T)
    End Class

    Public Class GeoPositionStatusChangedEventArgs
        Inherits EventArgs
        Public Sub New(status As GeoPositionStatus)
            Me.Status = status
        End Sub
        Public ReadOnly Property Status As GeoPositionStatus
    End Class

    Public Class GeoCoordinateWatcher
        Implements IDisposable

        Public Event PositionChanged As EventHandler(Of GeoPositionChangedEventArgs(Of GeoCoordinate))
        Public Event StatusChanged As EventHandler(Of GeoPositionStatusChangedEventArgs)

        Public Sub New(desiredAccuracy As GeoPositionAccuracy)
            Me.DesiredAccuracy = desiredAccuracy
        End Sub

        Public ReadOnly Property DesiredAccuracy As GeoPositionAccuracy
        ''' <summary>
        ''' Any value is stored here, including a negative one. The real property throws
        ''' ArgumentOutOfRangeException for a negative value.
        ''' </summary>
        Public Property MovementThreshold As Double
        Public Property Status As GeoPositionStatus = GeoPositionStatus.Disabled

        ''' <summary>Starts the device: there is none here, so the status becomes NoData.</summary>
        Public Sub Start(suppressPermissionPrompt As Boolean)
            ' Whatever the argument, Start here always sets NoData and never raises
            ' PositionChanged. The real watcher starts acquiring positions from the location
            ' service.
            Status = GeoPositionStatus.NoData
            RaiseEvent StatusChanged(Me, New GeoPositionStatusChangedEventArgs(Status))
        End Sub

        Public Sub [Stop]()
            Status = GeoPositionStatus.Disabled
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            [Stop]()
        End Sub
    End Class

End Namespace
