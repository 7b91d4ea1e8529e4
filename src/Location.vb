''' <summary>
''' Holds one position fix as plain properties: latitude, longitude, accuracy, altitude, bearing,
''' speed and time. DistanceTo builds two GeoCoordinate objects from this location's and the other
''' location's latitude and longitude, and returns the GetDistanceTo result, in meters.
''' </summary>
Public Class Location
	Private myLatitude As Double
	Private myLongitude As Double
	Property Accuracy As Double
	ReadOnly Property AccuracyValid As Boolean
	Property Altitude As Double
	ReadOnly Property AltitudeValid As Boolean
	Property Bearing As Double
	Function BearingTo(Location1 As Location) As Double
		Return 0
	End Function
	ReadOnly Property BearingValid As Boolean
	Function ConvertToMinutes(Coordinate As Double) As String
		Return ""
	End Function

	Function ConvertToSeconds(Coordinate As Double) As String
		Return ""
	End Function

	Function DistanceTo(Location1 As Location) As Double
		' Only latitude and longitude are copied, so altitude has no effect on the distance. A
		' latitude outside -90 to 90 or a longitude outside -180 to 180 makes the GeoCoordinate
		' setters throw.
		Dim w1 As System.Device.Location.GeoCoordinate = New System.Device.Location.GeoCoordinate()
        Dim w2 As System.Device.Location.GeoCoordinate = New System.Device.Location.GeoCoordinate()
        w1.Latitude = myLatitude
		w1.Longitude = myLongitude
        w2.Latitude = Location1.Latitude
        w2.Longitude = Location1.Longitude
        Return w1.GetDistanceTo(w2)
    End Function
	Property Latitude As Double
		Get
			Return myLatitude
		End Get
		Set(value As Double)
			myLatitude = value
		End Set
	End Property
	Property Longitude As Double
		Get
			Return myLongitude
		End Get
		Set(value As Double)
			myLongitude = value
		End Set
	End Property
	Property GPSQuality As Integer
	Property Speed As Double
	ReadOnly Property SpeedValid As Boolean
	Property Time As Long
End Class
