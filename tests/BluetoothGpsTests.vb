Imports System.IO
Imports System.Threading

<Collection("Forms")>
Public Class BluetoothGpsTests
    ''' <summary>
    ''' Answers the next device dialog (the open form with an OK button) with the given result.
    ''' </summary>
    Private Shared Sub AnswerDeviceDialog(Result As DialogResult)
        Dim Closer As New Windows.Forms.Timer With {.Interval = 200}
        AddHandler Closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms
                                        If f.AcceptButton IsNot Nothing Then
                                            Closer.Stop()
                                            f.DialogResult = Result
                                            Exit For
                                        End If
                                    Next
                                End Sub
        Closer.Start()
    End Sub

    <Fact>
    Public Sub SelectedReceiverConnectsAndSendsSatellitesAndLocation()
        Starter.myUserAppDataPath = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
        Starter.InitStarter()
        Environment.SetEnvironmentVariable("C4T_GPS_OFFSET_MS", "3000")
        Dim Gps As New clsBlueGps
        Dim Sats As List(Of GPSSatellite) = Nothing
        Dim Loc As Location = Nothing
        AddHandler Gps.GpsStatus, Sub(l) Sats = l
        AddHandler Gps.Locationchanged, Sub(l) Loc = l
        Assert.True(Gps.IsEnabled)

        ' Cancel in the device dialog connects nothing.
        AnswerDeviceDialog(DialogResult.Cancel)
        Gps.SelectBluetooth()
        Assert.False(Gps.IsConnected)

        AnswerDeviceDialog(DialogResult.OK)
        Gps.SelectBluetooth()
        Assert.True(Gps.IsConnected)
        Dim Until As Date = Date.Now.AddSeconds(5)
        While (Sats Is Nothing Or Loc Is Nothing) AndAlso Date.Now < Until
            Application.DoEvents()
            Thread.Sleep(20)
        End While
        Assert.Equal(8, Sats.Count)
        Assert.True(Sats.Where(Function(s) s.UsedInFix).Count() >= 7)
        ' The receiver's clock runs 3 s ahead of the PC clock.
        Assert.InRange((Loc.Time - Date.Now.Ticks) \ TimeSpan.TicksPerMillisecond, 2500, 3100)
        Environment.SetEnvironmentVariable("C4T_GPS_OFFSET_MS", Nothing)
    End Sub
End Class
