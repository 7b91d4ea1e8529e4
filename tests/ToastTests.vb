' Checks that a toast closes itself a few seconds after Show, and that one started from a pool
' thread still runs on the test's UI thread until ToastStop is called.
Imports System.Threading

Public Class ToastTests
    <Fact>
    Public Sub ShowClosesItselfAfterSomeSeconds()
        Dim Toast As New ToastMessageShow("Saved", "")
        Toast.Show()
        Assert.True(Toast.Visible)
        Assert.True(WaitFor(Function() Toast.IsDisposed, 6))
    End Sub

    <Fact>
    Public Sub ToastStartFromPoolThreadShowsOnUiThreadUntilToastStop()
        ' An open form on this thread, whose messages WaitFor keeps pumping, gives the toast a UI
        ' thread to appear on.
        Using Host As New Form
            Host.Show()
            Dim Toast As ToastMessageShow = Nothing
            ThreadPool.QueueUserWorkItem(Sub()
                                             Toast = New ToastMessageShow("Please wait...", "")
                                             Toast.ToastStart()
                                         End Sub)
            Assert.True(WaitFor(Function() Toast IsNot Nothing AndAlso Toast.Visible, 5))
            ' False here means the toast's handle belongs to the test thread, not the pool thread
            ' that created it.
            Assert.False(Toast.InvokeRequired)
            ' ToastStop also comes from a pool thread, so closing must reach the UI thread too.
            ThreadPool.QueueUserWorkItem(Sub() Toast.ToastStop())
            Assert.True(WaitFor(Function() Toast.IsDisposed, 5))
        End Using
    End Sub
End Class
