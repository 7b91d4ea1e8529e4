''' <summary>
''' Draws a gray rounded-rectangle button that holds a text label, with a separate glyph label at
''' its right edge that toggles between a locked and an unlocked state. Clicks on the text label are
''' re-raised as Click, while clicks on the glyph flip the state through LockClose and then raise
''' Lock. The glyph's width is reserved in the text label only while the glyph is visible, a rule
''' kept both by the Resize handler and by LockVisible. Mouse down and up on the text label swap the
''' fill color and invalidate the control, so Paint redraws the pressed look.
''' </summary>
Public Class LockButton

    Event Click(sender As Object, e As EventArgs)

    Event Lock(sender As Object, e As EventArgs)

    ''' <summary>
    ''' Used in Paint as the width and height of each corner arc's bounding box, so the drawn
    ''' curve's radius is half this value.
    ''' </summary>
    Dim intCornerRadius As Integer

    Dim IsLocked As Boolean
    Dim Colorlocked As Color
    Dim Colorunlocked As Color
    Dim btnColor As Color = Color.FromArgb(Color.Gray.ToArgb())

    Public Sub New()
        InitializeComponent()

        CornerRadius = 5
        TextValue = "00:00"
        ' Both colors are set before LockClose below, because that setter reads them to color the
        ' glyph.
        Colorlocked = Color.FromArgb(Color.Red.ToArgb())
        Colorunlocked = Color.FromArgb(Color.Lime.ToArgb())

        lblLockButton.ForeColor = Color.White

        lblLock.Font = CustomFont.CreateMaterialIcons(12)
        lblLock.Text = ChrW(&HE898)
        lblLock.TextAlign = ContentAlignment.MiddleCenter
        lblLock.UseCompatibleTextRendering = True

        LockClose = False
        LockVisible = True

        Me.Enabled = True
    End Sub

    Private Sub LockButton_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        ' / yields a Double that is rounded to Integer on assignment: height 30 and label height
        ' 13 give 8.5, which is stored as 8.
        lblLockButton.Top = (Me.Height - lblLockButton.Height) / 2
        lblLock.Top = (Me.Height - lblLock.Height) / 2
        lblLock.Left = Me.Width - lblLock.Width
        ' Mirrors the width rule in LockVisible, so the text label does not run under a visible
        ' glyph.
        If lblLock.Visible Then
            lblLockButton.Width = Me.Width - lblLock.Width
        Else
            lblLockButton.Width = Me.Width
        End If
    End Sub

    Public Property TextValue() As String
        Get
            Return lblLockButton.Text
        End Get
        Set(value As String)
            lblLockButton.Text = value
        End Set
    End Property
    Public Overrides Property Text() As String
        Get
            Return lblLockButton.Text
        End Get
        Set(value As String)
            lblLockButton.Text = value
        End Set
    End Property

    Public Property TextSize As Integer
        Get
            ' Font.Size is a Single in points and is rounded to Integer here, so 10.5 reads back
            ' as 10.
            Return lblLockButton.Font.Size
        End Get
        Set(value As Integer)
            lblLockButton.Font = New Font(lblLockButton.Font.Name, value, lblLockButton.Font.Style)
            ' The glyph font is kept two points larger than the text, so a value of 10 gives 12.
            lblLock.Font = CustomFont.CreateMaterialIcons(value + 2)
        End Set
    End Property

    Public Property TextColor As Color
        Get
            Return lblLockButton.ForeColor
        End Get
        Set(value As Color)
            lblLockButton.ForeColor = value
        End Set
    End Property

    Public Property CornerRadius() As Integer
        Get
            Return intCornerRadius
        End Get
        Set(value As Integer)
            intCornerRadius = value
        End Set
    End Property

    Public Property LockClose() As Boolean
        Get
            Return IsLocked
        End Get
        Set(value As Boolean)
            IsLocked = value
            ' The glyph and its color come from the current LockedColor or unlockedColor, so a
            ' color changed later shows only after the next assignment here.
            If IsLocked Then
                lblLock.Text = ChrW(&HE899)
                lblLock.ForeColor = LockedColor
            Else
                lblLock.Text = ChrW(&HE898)
                lblLock.ForeColor = unlockedColor
            End If
        End Set
    End Property
    Public Function IsLockClosed() As Boolean
        Return IsLocked
    End Function

    Public Property LockedColor As Color
        Get
            Return Colorlocked
        End Get
        Set(ByVal value As Color)
            Colorlocked = value
        End Set
    End Property
    Public Property unlockedColor As Color
        Get
            Return Colorunlocked
        End Get
        Set(ByVal value As Color)
            Colorunlocked = value
        End Set
    End Property

    Public Property LockVisible() As Boolean
        Get
            Return lblLock.Visible
        End Get
        Set(value As Boolean)
            lblLock.Visible = value
            If value Then
                lblLockButton.Width = Me.Width - lblLock.Width
            Else
                lblLockButton.Width = Me.Width
            End If
        End Set
    End Property

    Private Sub LockButton_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles Me.Paint

        'Setting the Smoothing Mode
        e.Graphics.SmoothingMode = System.Drawing.Drawing2D.SmoothingMode.AntiAlias

        'Get X and Y for parameters
        Dim x As Integer = 0
        Dim y As Integer = 0
        ' Width and height are reduced by 3 so the 1-pixel outline on the right and bottom edges
        ' stays inside the control.
        Dim w As Integer = Me.Width - 3
        Dim h As Integer = Me.Height - 3

        'Creating rounded corner
        Dim RoundedCornerGraphicsPath As System.Drawing.Drawing2D.GraphicsPath = New System.Drawing.Drawing2D.GraphicsPath()
        ' The path runs clockwise from the top edge, and each arc starts where the previous line
        ' ends; for example, the top-right arc sweeps 90 degrees from 270.
        RoundedCornerGraphicsPath.AddLine(x + intCornerRadius, y, x + w - intCornerRadius, y)
        RoundedCornerGraphicsPath.AddArc(x + w - intCornerRadius, y, intCornerRadius, intCornerRadius, 270, 90)
        RoundedCornerGraphicsPath.AddLine(x + w, y + intCornerRadius, x + w, (y + h) - intCornerRadius)
        RoundedCornerGraphicsPath.AddArc(x + w - intCornerRadius, y + h - intCornerRadius, intCornerRadius, intCornerRadius, 0, 90)
        RoundedCornerGraphicsPath.AddLine(x + w - intCornerRadius, y + h, x + intCornerRadius, y + h)
        RoundedCornerGraphicsPath.AddArc(x, y + h - intCornerRadius, intCornerRadius, intCornerRadius, 90, 90)
        RoundedCornerGraphicsPath.AddLine(x, y + h - intCornerRadius, x, y + intCornerRadius)
        RoundedCornerGraphicsPath.AddArc(x, y, intCornerRadius, intCornerRadius, 180, 90)
        RoundedCornerGraphicsPath.CloseFigure()

        ' btnColor is gray, or silver while the mouse is pressed on the label; disabled is silver.
        Dim fillColor As Color = btnColor
        If Not Me.Enabled Then
            fillColor = Color.FromArgb(Color.Silver.ToArgb())
        End If

        ' Drawing rounded corners
        Using pn As New Pen(Color.Gray, 1), br As New SolidBrush(fillColor)
            e.Graphics.DrawPath(pn, RoundedCornerGraphicsPath)
            e.Graphics.FillPath(br, RoundedCornerGraphicsPath)
        End Using
        ' The path is outside the Using block, so it is disposed explicitly after drawing.
        RoundedCornerGraphicsPath.Dispose()

    End Sub

    Private Sub lblLock_Click(sender As Object, e As EventArgs) Handles lblLock.Click
        ' Through LockClose, so the icon shows the new state.
        LockClose = Not IsLocked

        ' Raised after the toggle, so handlers reading LockClose or IsLockClosed see the new
        ' state, and Me replaces the label as sender.
        RaiseEvent Lock(Me, e)
    End Sub

    Private Sub lblLockButton_Click(sender As Object, e As EventArgs) Handles lblLockButton.Click
        ' Re-raised with Me as sender, so subscribers receive the LockButton rather than the inner
        ' label.
        RaiseEvent Click(Me, e)
    End Sub
    Private Sub lblLockButton_MouseDown(sender As Object, e As MouseEventArgs) Handles lblLockButton.MouseDown
        btnColor = Color.FromArgb(Color.Silver.ToArgb())
        ' Invalidate queues a Paint so the new fill shows; MouseUp resets the color to gray the
        ' same way.
        Me.Invalidate()
    End Sub
    Private Sub lblLockButton_MouseUp(sender As Object, e As MouseEventArgs) Handles lblLockButton.MouseUp
        btnColor = Color.FromArgb(Color.Gray.ToArgb())
        Me.Invalidate()
    End Sub

End Class
