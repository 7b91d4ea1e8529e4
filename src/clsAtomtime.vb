''' <summary>
''' Periodically queries an SNTP server through clsSNTP and raises Results with the returned time
''' difference and a running query count held in quality. Start picks the server, resets the count
''' and runs the first query at once, and scheduledTimer then repeats it. A tick counts only while
''' the main form is visible and an internet connection is reported. An info box opens on the first
''' counted query and closes on the fourth, when the timer stops itself, so one Start sends at most
''' four queries.
''' </summary>
Public Class clsAtomtime
    Public Event Results(ByVal NtPTime As Long, ByVal quality As Integer)
    Private WithEvents TimeOutTimer As Timer
    Private WithEvents scheduledTimer As Timer
    Private timeDifferenz As Long
    Private NTPServer As String
    Private intTimeOut As Integer
    Private TimerInterval As Double
    Private quality As Integer

    Dim sntp As New clsSNTP

    Public Sub New()
        TimerInterval = 0.1

        scheduledTimer = New Timer
        ' 0.1 minutes times 60000 gives 6000 ms between queries.
        scheduledTimer.Interval = TimerInterval * 60000

        intTimeOut = 10 * 1000
        TimeOutTimer = New Timer
        TimeOutTimer.Interval = intTimeOut

    End Sub

    Public Sub Start()
        Dim NTPServers() As String = Split(manager.GetString("lstTimeServer"), "—")
        ' The setting must contain "—". The server is the trimmed text between the first "—" and
        ' any second one.
        NTPServer = NTPServers(1).Trim()
        quality = 0
        TimerInterval = 0.1
        scheduledTimer.Interval = TimerInterval * 60000
        scheduledTimer.Enabled = True
        scheduledTimer_Tick(Me, Nothing)

    End Sub

    Public Sub Stop_Atomtime()
        scheduledTimer.Enabled = False
    End Sub

    Public Function IsRunning() As Boolean
        Return scheduledTimer.Enabled
    End Function

    Private Sub scheduledTimer_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles scheduledTimer.Tick
        If IsMainFormVisible Then
            If quality = 0 And Not IsMsgboxVisible Then
                CallByName(frmMain, "InfoMsgboxClose", CallType.Method)
            End If
            If mAllg.IsInternetConnected() Then
                If quality = 0 Then
                    CallByName(frmMain, "InfoMsgboxShow", CallType.Method)
                End If
                quality += 1
                If quality >= 4 Then
                    CallByName(frmMain, "InfoMsgboxClose", CallType.Method)
                    scheduledTimer.Enabled = False
                End If
                If quality < 5 Then SendTimeDiff(sntp.GetTime(NTPServer))
            End If
        End If
    End Sub


    Private Sub TimeOutTimer_Tick(ByVal sender As Object, ByVal e As EventArgs) Handles TimeOutTimer.Tick
        TimeOutTimer.Enabled = False
        SendTimeDiff(0)
    End Sub

    Private Sub SendTimeDiff(ByVal TimeDiff As Long)
        RaiseEvent Results(TimeDiff, quality)
    End Sub

    Public WriteOnly Property NtpServerName As String
        Set(ByVal value As String)
            NTPServer = value
        End Set
    End Property

End Class
