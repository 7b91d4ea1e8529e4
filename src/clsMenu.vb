Imports System.Drawing.Drawing2D

Public Class clsMenu
#Region "Object Code"
    'menu object properties / variables[]
    Private CurrentHeight As Integer
    Private itemHeight As Integer = 50 * mAllg.Scale
    Private menuWidth As Integer = 440 * mAllg.Scale
    Public Event ItemClick(sender As Object, e As EventArgs)
    Private IsMenuShow As Boolean
    Dim colGradient1 As Color
    Dim colGradient2 As Color
#End Region

#Region "Constructor / Destructor"
    Public Sub New()
        InitializeComponent()
        'Gradient
        colGradient1 = Color.FromArgb(255, 152, 188, 208)
        colGradient2 = Color.FromArgb(255, 96, 125, 139)
        pnlMenu.BackColor = colGradient2
        ' With Opaque set, the control does not paint its own background.
        SetStyle(ControlStyles.Opaque, True)

        pnlSeparator.BackColor = Color.FromArgb(255, 211, 211, 211)
        ' Leaves a 4 pixel gap under the title. With the designer values this gives 10 + 90 + 4 =
        ' 104.
        pnlSeparator.Top = pnlTitel.Top + pnlTitel.Height + 4
        pnlSeparator.Height = 1
        Me.Visible = False
    End Sub
    Private Sub pnlTitel_Paint(sender As Object, e As PaintEventArgs) Handles pnlTitel.Paint
        Dim aRect As Rectangle = New Rectangle(0, 0, pnlTitel.Width, pnlTitel.Height)
        Using aBrush As LinearGradientBrush = New LinearGradientBrush(aRect, colGradient1, colGradient2, LinearGradientMode.Horizontal)
            e.Graphics.FillRectangle(aBrush, aRect)
        End Using
    End Sub

#End Region

#Region "Menu Item Class"
    Public Sub ShowMenu()
        'animate the menu and show it
        IsMenuShow = True
        Timer1.Interval = 10
        Timer1.Start()
        Me.Visible = True
        Me.BringToFront()
    End Sub
    Private Sub clsMenu_Click(sender As Object, e As EventArgs) Handles Me.Click
        'we close the menu if click on the control but outside the menu panel
        Close()
    End Sub
    Public ReadOnly Property IsVisible() As Boolean
        Get
            Return Me.Visible
        End Get
    End Property
    Public Sub Close()
        'animate the menu and close it
        IsMenuShow = False
        Timer1.Interval = 5
        Timer1.Start()
    End Sub
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        'Slide Animation
        If IsMenuShow Then
            ' Moves right by at most 20 pixels per tick, capped by mPMAllg.MaxWidth minus the
            ' current X. A 360 pixel panel starting at -360 reaches 0 after 18 ticks.
            pnlMenu.Location = New Point(pnlMenu.Location.X + Math.Min(20, mPMAllg.MaxWidth - pnlMenu.Location.X), pnlMenu.Location.Y)
            'check whether the animation should stop or not
            If pnlMenu.Location.X >= 0 Then
                Timer1.Stop()
            End If
        Else
            ' Closing uses a 5 ms interval against 10 ms for opening, so the menu slides out
            ' faster than it slides in.
            pnlMenu.Location = New Point(pnlMenu.Location.X - 20, pnlMenu.Location.Y)
            'check whether the animation should stop or not
            If pnlMenu.Location.X <= -pnlMenu.Width Then
                Timer1.Stop()
                ' Hidden once the panel is fully off the left edge.
                Me.Visible = False
            End If
        End If
    End Sub
#End Region

#Region " Menu Add Method "
    Public Sub Clear()
        clvMenu.Controls.Clear()
        CurrentHeight = 0
    End Sub
    Public Sub AddMenuText(ByVal Title As String, ByVal EventName As String, ByVal Awesometext As String, ByVal TextColor As Color, ByVal IconColor As Color, ByVal IsMaterialIcons As Boolean)
        'we add the menu item to the clvMenu Panel
        clvMenu.Controls.Add(CreateMenuText(Awesometext, Title, TextColor, IconColor, EventName, IsMaterialIcons))
    End Sub

    Private Function CreateMenuText(ByVal Awesometext As String, ByVal Text As String, ByVal TextColor As Color, ByVal IconColor As Color, ByVal EventName As String, ByVal IsMaterialIcons As Boolean) As Panel
        'Set the control properties and return the panel containing the Menu Item
        Dim itm As New Panel
        itm.BackColor = Color.Transparent
        ' The width is taken when the entry is created, so a later change to Width does not resize
        ' existing entries.
        itm.Width = pnlMenu.Width
        itm.Height = itemHeight
        ' Entries stack in the order they are added. CurrentHeight must only be reset through
        ' Clear, or new entries overlap old ones.
        itm.Location = New Point(0, CurrentHeight)
        ' ItemClick passes this panel as sender, so handlers tell the entries apart by this Tag.
        itm.Tag = EventName

        Dim lblIcon As New Label
        If IsMaterialIcons Then
            lblIcon.Font = CustomFont.CreateMaterialIcons(26)
        Else
            lblIcon.Font = CustomFont.CreateFontAwesome(26)
        End If
        lblIcon.ForeColor = IconColor
        lblIcon.AutoSize = False
        lblIcon.TextAlign = ContentAlignment.MiddleCenter
        ' A numeric string is taken as a character code, so "65" shows "A". Non-numeric text, or a
        ' number ChrW rejects, lands in the Catch and is shown unchanged.
        Try
            lblIcon.Text = ChrW(CInt(Awesometext))
        Catch ex As Exception
            lblIcon.Text = Awesometext
        End Try
        lblIcon.UseCompatibleTextRendering = True

        Dim lblText As New Label
        lblText.TextAlign = ContentAlignment.MiddleLeft
        lblText.Font = New Font(lblMenuTitel.Font.FontFamily, 12)
        lblText.Text = Text
        lblText.ForeColor = TextColor

        itm.Controls.Add(lblIcon)
        lblIcon.Location = New Point(2, 2)
        lblIcon.Width = itemHeight - 4 * mAllg.Scale
        lblIcon.Height = itemHeight - 4 * mAllg.Scale
        ' The icon is centred vertically. With itemHeight 50 and Scale 1 the icon is 46 high, so
        ' Top = (50 - 46) / 2 = 2.
        lblIcon.Top = (itm.Height - lblIcon.Height) / 2

        itm.Controls.Add(lblText)
        lblText.Location = New Point(itemHeight + 2, 2)
        lblText.Width = menuWidth - itemHeight
        lblText.Height = itemHeight - 4 * mAllg.Scale

        'we make sure when the user click on the control, the code will fire the ItemClick Event
        AddHandler itm.Click, AddressOf p_Click
        AddHandler lblIcon.Click, AddressOf Icon_Click
        AddHandler lblText.Click, AddressOf lblText_Click

        CurrentHeight += itemHeight
        Return itm
    End Function

    Public Sub AddMenuItem(ByVal Title As String, ByVal EventName As String, ByVal bmp As Bitmap, ByVal TextColor As Color)
        'we add the menu item to the clvMenu Panel
        clvMenu.Controls.Add(CreateMenuItem(bmp, Title, TextColor, EventName))
    End Sub
    Private Function CreateMenuItem(ByVal bmp As Bitmap, ByVal Text As String, ByVal TextColor As Color, ByVal EventName As String) As Panel
        'Set the control properties and return the panel containing the Menu Item
        Dim itm As New Panel With {
            .BackColor = Color.Transparent,
            .Width = pnlMenu.Width,
            .Height = itemHeight,
            .Location = New Point(0, CurrentHeight),
            .Tag = EventName
        }

        Dim lblText As New Label With {
            .TextAlign = ContentAlignment.MiddleLeft,
            .Font = New Font(lblMenuTitel.Font.FontFamily, 12),
            .Text = Text,
            .ForeColor = TextColor
        }

        Dim pIcon As New PictureBox
        pIcon.Image = bmp
        pIcon.SizeMode = PictureBoxSizeMode.StretchImage
        itm.Controls.Add(pIcon)
        pIcon.Location = New Point(10, 10)
        ' The picture keeps a 10 pixel margin on each side. With itemHeight 50 it is 30 by 30.
        pIcon.Width = itemHeight - 20
        pIcon.Height = itemHeight - 20

        itm.Controls.Add(lblText)
        lblText.Location = New Point(itemHeight + 2, 2)
        lblText.Width = menuWidth - itemHeight
        lblText.Height = itemHeight - 4

        'we make sure when the user click on the control, the code will fire the ItemClick Event
        AddHandler itm.Click, AddressOf p_Click
        AddHandler pIcon.Click, AddressOf Icon_Click
        AddHandler lblText.Click, AddressOf lblText_Click

        CurrentHeight += itemHeight

        Return itm
    End Function


    Public Sub AddSeparator()
        Dim pnl As New Panel With {
            .Width = pnlMenu.Width,
            .Height = 1,
            .BackColor = Color.FromArgb(255, 211, 211, 211), 'grau in der Menüfarbe
            .Location = New Point(0, CurrentHeight)
        }
        clvMenu.Controls.Add(pnl)
        CurrentHeight += pnl.Height
    End Sub

    Private Sub p_Click(ByVal sender As Object, ByVal e As EventArgs)
        'the panel do not fire a click event when we click on the icon or the label
        'thats why we have created a separate handler for every controls in a panel
        'and then redirect it either to the panel handlers or call it directly

        Dim p As Panel = DirectCast(sender, Panel)
        CallEvent(p, e)
    End Sub
    Private Sub Icon_Click(ByVal sender As Object, ByVal e As EventArgs)
        ' This only works while the icon is added directly to an entry panel.
        Dim p As Panel = DirectCast(CType(sender, Control).Parent, Panel)
        CallEvent(p, e)
    End Sub
    Private Sub lblText_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim p As Panel = DirectCast(CType(sender, Label).Parent, Panel)
        CallEvent(p, e)
    End Sub
    Private Sub CallEvent(ByVal sender As Panel, ByVal e As EventArgs)
        ' Close runs before the event, so the menu is already sliding out while the handlers run.
        Close()
        RaiseEvent ItemClick(sender, e)
    End Sub
#End Region

#Region " Menu Properties "
    Public WriteOnly Property Titel() As String
        Set(value As String)
            lblMenuTitel.Text = value
        End Set
    End Property
    Public Property Width() As Integer
        Get
            Return menuWidth
        End Get
        Set(value As Integer)
            menuWidth = value
            pnlMenu.Width = menuWidth
            ' Puts the panel fully off to the left so that the next ShowMenu slides it in from
            ' hidden.
            pnlMenu.Left = -pnlMenu.Width
        End Set
    End Property
    Public Sub TitleGradient(col1 As System.Drawing.Color, col2 As System.Drawing.Color)
        colGradient1 = col1
        colGradient2 = col2
        pnlMenu.BackColor = colGradient2
    End Sub
#End Region

End Class
