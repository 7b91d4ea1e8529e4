''' <summary>
''' Holds plain data for one satellite: Azimuth, Elevation, Prn, Snr and UsedInFix.
''' </summary>
Public Class GPSSatellite

	Property Azimuth As Double
	Property Elevation As Double
	Property Prn As Integer
	Property Snr As Double
	Property UsedInFix As Boolean

End Class
