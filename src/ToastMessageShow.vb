''' <summary>
''' A short notice over the lower part of the active window. Show closes it after tmrClose's three
''' seconds; ToastStart keeps it until ToastStop. It may be created on any thread: it shows and
''' closes itself on the thread of the first open form, the UI thread.
''' </summary>
Public Class ToastMessageShow

    ''' <param name="Text">the notice</param>
    ''' <param name="Title">the window caption; the toast has no border, so it does not show</param>
    Public Sub New(ByVal Text As String, ByVal Title As String)
        InitializeComponent()
        lblMessage.Text = Text
        Me.Text = Title
    End Sub

    ''' <summary>
    ''' The window behind keeps the focus, so a running stopwatch keeps its keys.
    ''' </summary>
    Protected Overrides ReadOnly Property ShowWithoutActivation As Boolean
        Get
            Return True
        End Get
    End Property

    ''' <summary>
    ''' Shows the notice; it closes itself after three seconds.
    ''' </summary>
    Public Shadows Sub Show()
        OnUiThread(Sub()
                       ShowToast()
                       tmrClose.Start()
                   End Sub)
    End Sub

    ''' <summary>
    ''' Shows the notice until ToastStop.
    ''' </summary>
    Public Sub ToastStart()
        OnUiThread(AddressOf ShowToast)
    End Sub

    Public Sub ToastStop()
        OnUiThread(AddressOf Close)
    End Sub

    Private Sub tmrClose_Tick(sender As Object, e As EventArgs) Handles tmrClose.Tick
        tmrClose.Stop()
        Close()
    End Sub

    Private Sub OnUiThread(ByVal Action As Action)
        Dim UiForm As Form = If(Application.OpenForms.Count > 0, Application.OpenForms(0), Nothing)
        If UiForm IsNot Nothing AndAlso UiForm.InvokeRequired Then
            UiForm.BeginInvoke(Action)
        Else
            Action()
        End If
    End Sub

    ''' <summary>
    ''' The toast is as wide as its text, at most 400 px, centred one eighth above the bottom of the
    ''' active window, or of the screen when no window of the program is active. Refresh paints it
    ''' at once, because ToastStart's callers go on working on the UI thread.
    ''' </summary>
    Private Sub ShowToast()
        Dim Area As Rectangle = If(Form.ActiveForm IsNot Nothing, Form.ActiveForm.Bounds, Screen.PrimaryScreen.WorkingArea)
        Dim TextSize As Size = TextRenderer.MeasureText(lblMessage.Text, lblMessage.Font, New Size(400, Integer.MaxValue), TextFormatFlags.WordBreak)
        ClientSize = New Size(TextSize.Width + lblMessage.Padding.Horizontal, TextSize.Height + lblMessage.Padding.Vertical)
        Location = New Point(Area.Left + (Area.Width - Width) \ 2, Area.Bottom - Height - Area.Height \ 8)
        MyBase.Show()
        Refresh()
    End Sub
End Class
