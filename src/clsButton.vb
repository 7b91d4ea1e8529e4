''' <summary>
''' Draws an image-based button by wrapping an inner Button whose background image follows a private
''' status. Mouse down sets Pressed, and mouse up raises this control's own Click and then returns
''' to Normal, or stays Pressed while disabled. EnabledChanged applies the same rule. Images come
''' from AddImage2 or the Normal and Pressed properties, and each of these calls Invalidate so that
''' the Paint handler reapplies the image for the current status.
''' </summary>
Public Class clsButton

    'this is for a Custom Button. Buttons are Button without Image. Images are assigned with AddImage2
    'Call.AddImage2(imgNormal, imgPressed)
    'call with .Normal, .Pressed



    Private imgNormal As Image
    Private imgDisabled As Image
    Private imgPressed As Image


    Public Event Click(sender As Object, e As EventArgs)
    Private Enum ButtonStatus
        Normal
        Disabled
        Pressed
    End Enum

    Private Status As ButtonStatus

    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.Button1.FlatStyle = FlatStyle.Standard
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatAppearance.MouseDownBackColor = Color.Transparent
        Me.Button1.FlatAppearance.MouseOverBackColor = Color.Transparent
        Me.Button1.BackColor = Color.Transparent
        Me.Button1.BackgroundImageLayout = ImageLayout.Stretch
        Me.Status = ButtonStatus.Normal

    End Sub
    Public Sub AddImage2(ImageEnabled As Bitmap, ImagePressed As Bitmap)
        Me.imgNormal = ImageEnabled
        ' The pressed image also serves as the disabled image, matching Paint, which shows
        ' imgPressed for both states.
        Me.imgDisabled = ImagePressed
        Me.imgPressed = ImagePressed
        Me.Invalidate()
    End Sub

    Public Property Normal As Image
        Get
            Return imgNormal
        End Get
        Set(value As Image)
            ' FlatAppearance settings such as BorderSize and the transparent colours from the
            ' constructor only take effect in Flat style, so assigning an image switches to it.
            Button1.FlatStyle = FlatStyle.Flat
            imgNormal = value
            Me.Invalidate()
        End Set
    End Property
    Public Property Pressed As Image
        Get
            Return imgPressed
        End Get
        Set(value As Image)
            Button1.FlatStyle = FlatStyle.Flat
            imgPressed = value
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Paint only chooses the inner button's BackgroundImage, and the inner button draws it
    ''' stretched to fill.
    ''' </summary>
    Private Sub clsButton_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
        Select Case Me.Status
            Case ButtonStatus.Normal
                Me.Button1.BackgroundImage = Me.imgNormal
            Case ButtonStatus.Disabled
                Me.Button1.BackgroundImage = Me.imgPressed
            Case ButtonStatus.Pressed
                Me.Button1.BackgroundImage = Me.imgPressed

        End Select
    End Sub

    Private Sub Button1_MouseDown(sender As Object, e As MouseEventArgs) Handles Button1.MouseDown
        Me.Status = ButtonStatus.Pressed
        Me.Invalidate()
    End Sub


    Private Sub Button1_MouseUp(sender As Object, e As MouseEventArgs) Handles Button1.MouseUp
        ' Click is raised on every mouse up, before the status is reset, whether or not the
        ' pointer is still over the button.
        RaiseEvent Click(Me, New EventArgs)
        If Me.Enabled Then
            Me.Status = ButtonStatus.Normal
        Else
            ' A disabled control keeps the pressed image rather than the normal one.
            Me.Status = ButtonStatus.Pressed
        End If
        Me.Invalidate()
    End Sub

    Private Sub clsButton_EnabledChanged(sender As Object, e As EventArgs) Handles Me.EnabledChanged
        If Me.Enabled Then
            Me.Status = ButtonStatus.Normal
        Else
            Me.Status = ButtonStatus.Pressed
        End If
        Me.Invalidate()
    End Sub

    Public Property ButtonText() As String
        Get
            Return Button1.Text
        End Get
        Set(Value As String)
            Button1.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Text and ButtonText both read and write the inner button's text, so setting either one
    ''' changes what the other returns.
    ''' </summary>
    Public Overrides Property Text() As String
        Get
            Return Button1.Text
        End Get
        Set(Value As String)
            Button1.Text = Value
        End Set
    End Property

End Class
