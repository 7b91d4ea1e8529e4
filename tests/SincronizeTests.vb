Public Class SincronizeTests
    <Fact>
    Public Sub ManualSyncMovesTheClockAndResetReturnsIt()
        TestApp.Init()
        Starter.lngTimer = 0
        WhenShown.Answer(Of frmSincronize)(Sub(f)
                                               f.btnPlus1000.PerformClick()
                                               f.btnPlus1000.PerformClick()
                                               f.btnOK.PerformClick()
                                           End Sub)
        Assert.Equal(DialogResult.OK, New frmSincronize().ShowDialog())
        ' As frmMain.mnuSincronize_Click does after OK; its clock shows local time minus lngTimer.
        Starter.lngTimer = Starter.lngTimer * -1
        Assert.Equal(-2000L, Starter.lngTimer)

        Dim shown As String = ""
        WhenShown.Answer(Of frmSincronize)(Sub(f)
                                               shown = f.lblTime.Text
                                               f.btnReset.PerformClick()
                                               f.btnOK.PerformClick()
                                           End Sub)
        Assert.Equal(DialogResult.OK, New frmSincronize().ShowDialog())
        Starter.lngTimer = Starter.lngTimer * -1
        Assert.EndsWith("2 sec.", shown)
        Assert.Equal(0L, Starter.lngTimer)
    End Sub
End Class
