' Tests frmKeyboard by opening it modally and pressing its buttons from a one-shot Forms timer
' that ticks inside ShowDialog's message loop. Each test then checks the display text, the
' DialogResult and Value, which is read back in milliseconds since midnight. A refused OK leaves
' the dialog open, so the helper cancels it for the test to finish.
Imports System.IO

Public Class KeyboardTests
    Public Sub New()
        TestApp.Init()
    End Sub

    ''' <summary>
    ''' Opens the dialog with ShowDialog; once it is shown, Work runs on the UI thread and the
    ''' dialog is cancelled if Work did not close it.
    ''' </summary>
    Private Shared Function ShowWith(Keyboard As frmKeyboard, Work As Action) As DialogResult
        Dim Tmr As New Timer With {.Interval = 100}
        AddHandler Tmr.Tick, Sub()
                                 ' Stopping first makes Work run only once, even if it takes
                                 ' longer than the interval.
                                 Tmr.Stop()
                                 Work()
                                 ' A refused OK leaves DialogResult at None, so without this
                                 ' Cancel, ShowDialog would never return; this is why the refused
                                 ' case returns Cancel.
                                 If Keyboard.DialogResult = DialogResult.None Then Keyboard.btnCancel.PerformClick()
                             End Sub
        Tmr.Start()
        Return Keyboard.ShowDialog()
    End Function

    <Fact>
    Public Sub DigitKeysPushInFromTheRightAndOkGivesMillisecondsSinceMidnight()
        Dim Keyboard As New frmKeyboard With {.Inputtyp = 0, .Value = "09:00:00"}
        Dim Result = ShowWith(Keyboard, Sub()
                                            ' From 09:00:00, each digit shifts left: 1 gives
                                            ' 00:00:01, then 0, 1, 5, 3 and 3 give 10:15:33. Back
                                            ' drops the last digit and pads a zero on the left
                                            ' (01:01:53), and the final 0 gives 10:15:30.
                                            For Each Key As Button In {Keyboard.btn1, Keyboard.btn0, Keyboard.btn1, Keyboard.btn5, Keyboard.btn3, Keyboard.btn3, Keyboard.btnBack, Keyboard.btn0}
                                                Key.PerformClick()
                                            Next
                                            Assert.Equal("10:15:30", Keyboard.lblDisplay.Text)
                                            Keyboard.btnOK.PerformClick()
                                        End Sub)
        Assert.Equal(DialogResult.OK, Result)
        Assert.Equal(36930000L, Keyboard.Value)
        Assert.Equal(getConvertTimeStringToLong("10:15:30"), Keyboard.Value)
    End Sub

    <Fact>
    Public Sub DurationShowsTimeFromStartAndTakesTheSameScale()
        Dim Keyboard As New frmKeyboard With {.Inputtyp = 6, .TimerfromStart = "Time from start", .Value = "00:05:00"}
        Dim Shown As Boolean
        Dim Result = ShowWith(Keyboard, Sub()
                                            Shown = Keyboard.cbxTimerfromStart.Visible
                                            Keyboard.btnOK.PerformClick()
                                        End Sub)
        Assert.True(Shown)
        Assert.Equal(DialogResult.OK, Result)
        ' 00:05:00 is 300 s, which gives 300000 ms, the same scale as a clock time.
        Assert.Equal(300000L, Keyboard.Value)
        Keyboard.Inputtyp = 0
        Assert.False(Keyboard.cbxTimerfromStart.Visible)
    End Sub

    <Theory>
    <InlineData("24:00:00")>
    Public Sub TextThatIsNoTimeIsRefusedAndTheDialogStaysOpen(Text As String)
        Dim Keyboard As New frmKeyboard With {.Inputtyp = 0, .Value = Text}
        Dim StillOpen As Boolean
        Dim Result = ShowWith(Keyboard, Sub()
                                            Keyboard.btnOK.PerformClick()
                                            StillOpen = Keyboard.Visible AndAlso Keyboard.DialogResult = DialogResult.None
                                        End Sub)
        Assert.True(StillOpen)
        Assert.Equal(DialogResult.Cancel, Result)
        ' Value changes only on an accepted OK, so a refused entry leaves it at its initial 0.
        Assert.Equal(0L, Keyboard.Value)
    End Sub
End Class
