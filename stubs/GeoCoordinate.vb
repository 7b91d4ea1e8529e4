' Stand-in for System.Device.Location.GeoCoordinate (System.Device.dll, which Mono lacks): only the
' members Location.DistanceTo calls, written from that caller.
Namespace Global.System.Device.Location

    ''' <summary>
    ''' A point on the earth in degrees; unknown (NaN) until both coordinates are set.
    ''' </summary>
    Public Class GeoCoordinate
        Private myLatitude As Double = Double.NaN
        Private myLongitude As Double = Double.NaN

        Public Property Latitude As Double
            Get
                Return myLatitude
            End Get
            Set(value As Double)
                If value < -90 Or value > 90 Then Throw New ArgumentOutOfRangeException("Latitude", "Latitude must be between -90 and 90 degrees.")
                myLatitude = value
            End Set
        End Property

        Public Property Longitude As Double
            Get
                Return myLongitude
            End Get
            Set(value As Double)
                If value < -180 Or value > 180 Then Throw New ArgumentOutOfRangeException("Longitude", "Longitude must be between -180 and 180 degrees.")
                myLongitude = value
            End Set
        End Property

        ''' <summary>
        ''' Great-circle distance in metres (haversine formula on a sphere of the earth's mean
        ''' radius, 6371 km). Throws if either point has a NaN coordinate.
        ''' </summary>
        Public Function GetDistanceTo(other As GeoCoordinate) As Double
            If Double.IsNaN(myLatitude + myLongitude + other.Latitude + other.Longitude) Then
                Throw New ArgumentException("Latitude or longitude is not a number.")
            End If
            Dim lat1 As Double = myLatitude * Math.PI / 180
            Dim lat2 As Double = other.Latitude * Math.PI / 180
            Dim a As Double = Math.Sin((lat2 - lat1) / 2) ^ 2 +
                Math.Cos(lat1) * Math.Cos(lat2) * Math.Sin((other.Longitude - myLongitude) * Math.PI / 360) ^ 2
            Return 2 * 6371000 * Math.Asin(Math.Min(1, Math.Sqrt(a)))
        End Function
    End Class

End Namespace
