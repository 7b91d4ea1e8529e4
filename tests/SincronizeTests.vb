Imports System.Threading

Public Class SincronizeTests
    ''' <summary>
    ''' True once the main window's clock shows the PC clock plus AheadMs.
    ''' </summary>
    Private Shared Function ClockShows(Main As frmMain, AheadMs As Long) As Boolean
        Return WaitFor(Function() Main.lblClock.Text = getConvertTickTo_HHmmss(DateTime.Now.Ticks \ TimeSpan.TicksPerMillisecond + AheadMs), 2)
    End Function

    ''' <summary>
    ''' Menu Synchronize of the main window: "+1 sec." twice and OK put its clock two seconds ahead of
    ''' the PC clock; the dialog opens again on that offset, and Reset with OK brings the clock back.
    ''' </summary>
    <Fact>
    Public Sub ManualSyncMovesTheClockAndResetReturnsIt()
        TestApp.Init()
        Dim Main As frmMain = Global.C4Timekeeper.My.MyProject.Forms.frmMain
        If Not Main.Visible Then Main.Show()
        Starter.lngTimer = 0
        WhenShown.Answer(Of frmSincronize)(Sub(f)
                                               f.btnPlus1000.PerformClick()
                                               f.btnPlus1000.PerformClick()
                                               f.btnOK.PerformClick()
                                           End Sub)
        CallByName(Main, "mnuSincronize_Click", CallType.Method)
        Assert.True(ClockShows(Main, 2000))

        Dim shown As String = ""
        WhenShown.Answer(Of frmSincronize)(Sub(f)
                                               WaitFor(Function() f.lblTime.Text.EndsWith(" 2 sec."), 2)
                                               shown = f.lblTime.Text
                                               f.btnReset.PerformClick()
                                               f.btnOK.PerformClick()
                                           End Sub)
        CallByName(Main, "mnuSincronize_Click", CallType.Method)
        Assert.EndsWith(" 2 sec.", shown)
        Assert.True(ClockShows(Main, 0))
        Assert.Equal(0L, Starter.lngTimer)
    End Sub
End Class
