' Lets the user shift the displayed clock by a millisecond offset and watch the shifted time
' update live on every timer tick, with an optional beep each time the second changes. On load,
' the working offset starts as the negation of Starter.lngTimer. The plus and minus buttons change
' it by each button's Tag, and Reset sets it to zero. Only OK copies the working value into
' Starter.lngTimer; Cancel or closing leaves it untouched.
Imports System.Media
Imports System.Drawing
Imports System.Drawing.Drawing2D
Public Class frmSincronize
  ''' <summary>
  ''' Working offset in milliseconds; the buttons edit it and every tick reads it.
  ''' </summary>
  Dim lngTimer As Long
  Dim offspan As TimeSpan
  Dim intSecond As Integer
  ''' <summary>
  ''' Second-of-minute that last beeped, so each second beeps only once.
  ''' </summary>
  Dim lastBeepSecond As Integer
  Dim strSyncOffset As String

  Private Sub frmSincronize_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
    ' Stops ticks from updating labels after the form has closed.
    Timer1.Enabled = False
  End Sub

  Private Sub frmSincronize_Load(sender As Object, e As EventArgs) Handles MyBase.Load
    Me.Text = My.Application.Info.ProductName
    ToolBar1.Titel = language.Value("Synchronize")
    ToolBar1.SubTitel = ""
    ToolBar1.BackColor = frmMain.BackColorDark
    pnlButton.BackColor = frmMain.BackColorDark
    lngTimer = Starter.lngTimer * -1
    offspan = TimeZone.CurrentTimeZone.GetUtcOffset(Date.Now)
    strSyncOffset = language.Value("strSyncOffset")
    tbtnSound.AddText2(ChrW(&HE050), ChrW(&HE04F), True)
    Timer1.Enabled = True
  End Sub

  Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
    DialogResult = Windows.Forms.DialogResult.Cancel
    Me.Close()
  End Sub

  Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
    Starter.lngTimer = lngTimer
    DialogResult = Windows.Forms.DialogResult.OK
    Me.Close()
  End Sub

  Private Sub btnReset_Click(sender As Object, e As EventArgs) Handles btnReset.Click
    lngTimer = 0
  End Sub

  Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
    ' Ticks divided by TicksPerMillisecond give milliseconds, to which the millisecond offset is
    ' added; an offset of 1500 shows the clock 1.5 s ahead.
    Dim myTime As Long = CLng(DateTime.Now.Ticks / TimeSpan.TicksPerMillisecond + lngTimer)

    If tbtnSound.Checked Then
      ' Example: myTime 125400 ms gives Fix(125.4) = 125, and 125 Mod 60 = 5.
      intSecond = Fix(myTime / 1000) Mod 60
      If Not lastBeepSecond = intSecond Then
        lastBeepSecond = intSecond
        Start_beep200()
      End If
    End If
    lblTime.Text = strSyncOffset & CStr(lngTimer / 1000) & " sec."
    lblClock.Text = getConvertTickTo_HHmmsszs(myTime)
  End Sub

  Private Sub btnPlus_Click(sender As Object, e As EventArgs) Handles btnPlus100.Click, btnPlus10.Click, btnPlus1000.Click
    Dim cmd As Button = sender
    ' Tag holds the step size, so one handler serves all three buttons.
    lngTimer += cmd.Tag
  End Sub

  Private Sub btnMinus_Click(sender As Object, e As EventArgs) Handles btnMinus100.Click, btnMinus10.Click, btnMinus1000.Click
    Dim cmd As Button = sender
    lngTimer -= cmd.Tag
  End Sub

  Private Sub tbtnSound_Paint(sender As Object, e As PaintEventArgs) Handles tbtnSound.Paint
    Dim btn As clsToggleButton = sender
    Dim pen As New Pen(Color.Silver, 2)
    e.Graphics.SmoothingMode = SmoothingMode.AntiAlias
    e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
    ' Subtracting the pen width keeps the 2-pixel stroke inside the button bounds.
    e.Graphics.DrawEllipse(pen, 0, 0, btn.Width - pen.Width, btn.Height - pen.Width)
    pen.Dispose()
  End Sub
End Class
