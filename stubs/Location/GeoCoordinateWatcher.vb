' STAND-IN for the Windows location service (System.Device.Location), which Mono lacks.
' Not the real API: only the members DrameNex calls (Form1.14.vb, Form1.15.vb). The position comes from
' the stand-in's setting, the environment variable DRAMENEX_LOCATION = "latitude,longitude[,accuracy m]"
' (invariant culture). Without the setting the service reports Disabled and no position.
Imports System.Globalization

Namespace Global.System.Device.Location

    Public Enum GeoPositionStatus
        Ready
        Initializing
        NoData
        Disabled
    End Enum

    Public Enum GeoPositionAccuracy
        [Default]
        High
    End Enum

    Public Class GeoCoordinate
        Public Shared ReadOnly Unknown As New GeoCoordinate()
        Public Property Latitude As Double = Double.NaN
        Public Property Longitude As Double = Double.NaN
        Public Property HorizontalAccuracy As Double = Double.NaN

        Public ReadOnly Property IsUnknown As Boolean
            Get
                Return Double.IsNaN(Latitude) OrElse Double.IsNaN(Longitude)
            End Get
        End Property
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

        ''' <summary>
        ''' This is stored but never used here, while the real watcher drops position updates that
        ''' move less than this distance.
        ''' </summary>
        Public Property MovementThreshold As Double
        ''' <summary>
        ''' This is publicly settable here, while the real watcher's Status is read-only.
        ''' </summary>
        Public Property Status As GeoPositionStatus = GeoPositionStatus.NoData
        Public Event PositionChanged As EventHandler(Of GeoPositionChangedEventArgs(Of GeoCoordinate))
        Public Event StatusChanged As EventHandler(Of GeoPositionStatusChangedEventArgs)

        Public Sub New()
        End Sub

        ''' <summary>
        ''' The accuracy argument is ignored here, unlike the real constructor, which keeps it as
        ''' DesiredAccuracy.
        ''' </summary>
        Public Sub New(accuracy As GeoPositionAccuracy)
        End Sub

        ''' <summary>Reads the setting and reports the status, then the position when there is one.</summary>
        Public Sub Start()
            ' Both events are raised synchronously before Start returns, whereas the real watcher
            ' starts asynchronously and reports later.
            Dim loc = ReadSetting()
            Status = If(loc Is Nothing, GeoPositionStatus.Disabled, GeoPositionStatus.Ready)
            RaiseEvent StatusChanged(Me, New GeoPositionStatusChangedEventArgs(Status))
            If loc IsNot Nothing Then
                Dim pos As New GeoPosition(Of GeoCoordinate) With {.Location = loc, .Timestamp = DateTimeOffset.Now}
                RaiseEvent PositionChanged(Me, New GeoPositionChangedEventArgs(Of GeoCoordinate)(pos))
            End If
        End Sub

        Public Sub [Stop]()
            Status = GeoPositionStatus.Disabled
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            [Stop]()
        End Sub

        Private Shared Function ReadSetting() As GeoCoordinate
            Dim setting = Environment.GetEnvironmentVariable("DRAMENEX_LOCATION")
            If String.IsNullOrEmpty(setting) Then Return Nothing
            Dim parts = setting.Split(","c)
            Dim lat, lon As Double
            Dim acc As Double = 10
            If parts.Length < 2 OrElse
               Not Double.TryParse(parts(0), NumberStyles.Float, CultureInfo.InvariantCulture, lat) OrElse
               Not Double.TryParse(parts(1), NumberStyles.Float, CultureInfo.InvariantCulture, lon) Then Return Nothing
            If parts.Length > 2 Then Double.TryParse(parts(2), NumberStyles.Float, CultureInfo.InvariantCulture, acc)
            Return New GeoCoordinate With {.Latitude = lat, .Longitude = lon, .HorizontalAccuracy = acc}
        End Function
    End Class

End Namespace
