''' <summary>
''' Toolbar control with an up indicator on the left, a title and subtitle, and a right-aligned
''' panel of icon-font buttons. AddBarButton widens the panel by one square slot per button and
''' narrows the title. Clear empties the panel and reruns the resize layout. Pressing a button or
''' the indicator paints it PressedColor; releasing it restores NormalColor and raises ToolBarClick
''' or NavigationItemClick. SetIndicator stores the indicator type, and Resize reads it to choose
''' the title's left margin.
''' </summary>
Public Class clsToolBar
    Public Event ToolBarClick(sender As Object, e As EventArgs)
    Public Event NavigationItemClick(sender As Object, e As EventArgs)

    Enum IndicatorType
        Indicator_None
        Indicator_Menu
        Indicator_Back
    End Enum

    ''' <summary>
    ''' The panel width is always this count times the toolbar height, so it must stay in step with
    ''' the panel's controls.
    ''' </summary>
    Private BarButtonCount As Integer
    Private Indicatortyp As IndicatorType
    Private _PressedColor As Color
    Private _NormalColor As Color



    Public Sub New()
        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()
        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        Me.pnlButton.Width = 0
        ' The panel starts with zero width at the right edge, so the title can use the full width
        ' until buttons are added.
        Me.pnlButton.Location = New Point(Me.Width, 0)
        Me.BackColor = Color.SteelBlue
        Me.lblUpIndicator.ForeColor = Color.White
        Me.lbltitel.ForeColor = Color.White
        Me.lblSubtitel.ForeColor = Color.FromArgb(211, 211, 211)
        Me.lbltitel.Text = "ToolBar"
        ' With a 50 px toolbar these heights are 25 and 20, which leaves 5 px for UpdateTitel to
        ' split above and below.
        Me.lbltitel.Height = Me.Height * 0.5
        Me.lblSubtitel.Height = Me.Height * 0.4

        ' The NormalColor setter also paints the indicator, so the indicator starts white.
        Me.NormalColor = Color.White
        Me.PressedColor = Color.LightGray
        AddHandler Me.lblUpIndicator.MouseDown, AddressOf Me.lblUpIndicator_MouseDown
        AddHandler Me.lblUpIndicator.MouseUp, AddressOf Me.lblUpIndicator_MouseUp
        SetIndicator(IndicatorType.Indicator_Menu)
    End Sub
    Private Sub clsToolBar_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        For i As Integer = 0 To Me.pnlButton.Controls.Count - 1
            Dim c As Control = Me.pnlButton.Controls(i)
            ' This centers each button vertically; a 46 px button in a 50 px toolbar gets Top 2.
            c.Top = (Me.Height - c.Height) / 2
        Next
    End Sub
    Private Sub ToolBar_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Dim DefaultValue As Integer
        ' Without an indicator the margin is 10 units times mAllg.Scale. Otherwise it is one
        ' toolbar height, matching the square indicator width set in SetIndicator.
        If Me.Indicatortyp = IndicatorType.Indicator_None Then
            DefaultValue = 10 * mAllg.Scale
        Else
            DefaultValue = Me.Height ' Ist nur Abstand zum linken Rand
        End If
        Me.lbltitel.Left = DefaultValue
        Me.lblSubtitel.Left = DefaultValue
        Me.lbltitel.Width = Me.Width - (Me.lbltitel.Left + Me.pnlButton.Width)
        Me.lblSubtitel.Width = Me.lbltitel.Width
        UpdateTitel()

    End Sub
    Private Sub UpdateTitel()
        Me.lbltitel.Text = Me.Titel
        If Me.lblSubtitel.Text <> "" Then
            ' The title and subtitle are centered as a pair. With heights 50, 25 and 20, (50-45)/2
            ' = 2.5 rounds to 2, and the subtitle top becomes 27.
            Me.lbltitel.Top = (Me.Height - (Me.lbltitel.Height + lblSubtitel.Height)) / 2
            Me.lblSubtitel.Top = Me.lbltitel.Height + Me.lbltitel.Top
            Me.lblSubtitel.Text = Me.SubTitel
        Else
            Me.lbltitel.Top = (Me.Height - Me.lbltitel.Height) / 2
            Me.lbltitel.BringToFront()
        End If
    End Sub
    ''' <summary>
    ''' Neue Eintrag in die Lise laden
    ''' Rechte Seite
    ''' </summary>
    ''' <param name="text"></param>
    ''' <param name="tag"></param>
    ''' <param name="IsFontAwesome"></param>
    Public Sub AddBarButton(ByVal text As String, ByVal tag As Object, ByVal IsFontAwesome As Boolean)
        Dim l As New Label
        If IsFontAwesome Then
            l.Font = CreateFontAwesome(26)
        Else
            l.Font = CreateMaterialIcons(26)
        End If
        l.ForeColor = Me.lblUpIndicator.ForeColor
        l.AutoSize = False
        l.TextAlign = ContentAlignment.MiddleCenter
        ' text must convert with CInt to a character code; the label shows that single character
        ' in the icon font.
        l.Text = ChrW(CInt(text))
        l.Tag = tag
        l.UseCompatibleTextRendering = True
        BarButtonCount += 1
        ' Each button takes a square slot of toolbar height. With a 50 px height, the third button
        ' makes the panel 150 wide and sits at x 100 as a 46×46 label.
        Me.pnlButton.Width = BarButtonCount * Me.Height
        Me.pnlButton.Left = Me.Width - Me.pnlButton.Width
        Me.pnlButton.Controls.Add(l)
        l.Location = New Point(Me.pnlButton.Width - Me.Height, 2)
        l.Width = Me.Height - 4
        l.Height = Me.Height - 4
        l.Top = (Me.pnlButton.Height - l.Height) / 2

        Me.lbltitel.Width = Me.Width - (Me.lbltitel.Left + Me.pnlButton.Width)
        Me.lblSubtitel.Width = Me.lbltitel.Width

        AddHandler l.MouseDown, AddressOf ToolBar_MouseDown
        AddHandler l.MouseUp, AddressOf ToolBar_MouseUp
    End Sub
    Private Sub ToolBar_MouseDown(sender As Object, e As EventArgs)
        DirectCast(sender, Label).ForeColor = Me.PressedColor
    End Sub

    Private Sub ToolBar_MouseUp(sender As Object, e As EventArgs)
        DirectCast(sender, Label).ForeColor = Me.NormalColor
        ' The sender is the pressed label, so handlers can tell buttons apart by its Tag.
        RaiseEvent ToolBarClick(sender, e)
    End Sub
    Private Sub lblUpIndicator_MouseDown(sender As Object, e As EventArgs)
        Me.lblUpIndicator.ForeColor = Me.PressedColor
    End Sub

    Private Sub lblUpIndicator_MouseUp(sender As Object, e As EventArgs)
        Me.lblUpIndicator.ForeColor = Me.NormalColor
        RaiseEvent NavigationItemClick(sender, e)
    End Sub
    ''' <summary>
    ''' The next AddBarButton starts again at one slot; the title gets the freed width back.
    ''' </summary>
    Public Sub Clear()
        ' Disposing a child removes it from Controls, so the loop runs backwards to keep the
        ' remaining indices valid.
        For i As Integer = Me.pnlButton.Controls.Count - 1 To 0 Step -1
            Me.pnlButton.Controls(i).Dispose()
        Next
        Me.pnlButton.Controls.Clear()
        Me.BarButtonCount = 0
        Me.pnlButton.Width = 0
        ToolBar_Resize(Me, Nothing)
    End Sub
    Private Sub SetIndicator(ByVal Value As IndicatorType)
        ' Indicator_None leaves the text empty and keeps the current font.
        Dim s As String = ""
        If Value = IndicatorType.Indicator_Menu Then
            Me.lblUpIndicator.Font = CreateFontAwesome(32)
            s = ChrW(&HF0C9)
        ElseIf Value = IndicatorType.Indicator_Back Then
            Me.lblUpIndicator.Font = CreateMaterialIcons(32)
            s = ChrW(&HE5C4)
        End If
        Me.Indicatortyp = Value
        Me.lblUpIndicator.Text = s
        Me.lblUpIndicator.UseCompatibleTextRendering = True
        ' A square indicator matches the one-height left margin that ToolBar_Resize gives the
        ' title.
        Me.lblUpIndicator.Width = Me.Height
        ToolBar_Resize(Me, Nothing)
    End Sub

    ''' <summary>
    ''' Setting Titel does not re-center the labels; that happens when SubTitel is set or the
    ''' toolbar resizes.
    ''' </summary>
    Public Property Titel As String
        Set(value As String)
            Me.lbltitel.Text = value
        End Set
        Get
            Return Me.lbltitel.Text
        End Get
    End Property
    Public Property SubTitel As String
        Set(value As String)
            Me.lblSubtitel.Text = value
            UpdateTitel()
        End Set
        Get
            Return Me.lblSubtitel.Text
        End Get
    End Property
    Public Property TitelColor As Color
        Set(value As Color)
            Me.lbltitel.ForeColor = value
        End Set
        Get
            Return Me.lbltitel.ForeColor
        End Get

    End Property
    Public Property SubTitelColor As Color
        Set(value As Color)
            Me.lblSubtitel.ForeColor = value
        End Set
        Get
            Return Me.lblSubtitel.ForeColor
        End Get
    End Property
    Public Property UpIndicator As IndicatorType
        Set(value As IndicatorType)
            SetIndicator(value)
        End Set
        Get
            Return Me.Indicatortyp
        End Get
    End Property
    Public Property PressedColor As Color
        Set(value As Color)
            Me._PressedColor = value
        End Set
        Get

            Return Me._PressedColor
        End Get
    End Property
    Public Property NormalColor As Color
        Set(value As Color)
            Me._NormalColor = value
            Me.lblUpIndicator.ForeColor = value
        End Set
        Get
            Return Me._NormalColor
        End Get
    End Property

End Class
