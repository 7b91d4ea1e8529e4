''' <summary>
''' Checks that clicking a toggle button flips Checked and swaps its glyph, and that a state image,
''' when set, is drawn instead of the glyph and Paint is raised after each render.
''' </summary>
Public Class ToggleButtonTests
    <Fact>
    Public Sub ClickFlipsCheckedAndShowsGlyphOrStateImage()
        Dim t As New clsToggleButton With {.Size = New Size(20, 20)}
        ' The first glyph shows when checked and the second when unchecked, as the asserts that
        ' follow confirm.
        t.AddText2(ChrW(&HE050), ChrW(&HE04F), True)
        Assert.False(t.Checked)
        Assert.Equal(ChrW(&HE04F), t.Text)
        ' Click calls the protected OnClick by reflection, so the button reacts without being
        ' shown or clicked by a user.
        WhenShown.Click(t)
        Assert.True(t.Checked)
        Assert.Equal(ChrW(&HE050), t.Text)
        WhenShown.Click(t)
        Assert.False(t.Checked)
        Assert.Equal(ChrW(&HE04F), t.Text)

        ' A set image replaces the glyph for its state; Paint is raised after, for the caller's drawing.
        Dim colours() As Color = {Color.Red, Color.Lime, Color.Blue, Color.Yellow}
        ' Each image is filled with one solid colour, so the centre pixel tells which state's
        ' image was drawn.
        Dim imgs(3) As Bitmap
        For i = 0 To 3
            imgs(i) = New Bitmap(20, 20)
            Using g As Graphics = Graphics.FromImage(imgs(i))
                g.Clear(colours(i))
            End Using
        Next
        ' Checked and enabled is red, checked and disabled is lime, unchecked and enabled is blue,
        ' and unchecked and disabled is yellow.
        t.CheckedEnabled = imgs(0) : t.CheckedDisabled = imgs(1) : t.UnCheckedEnabled = imgs(2) : t.UnCheckedDisabled = imgs(3)
        Dim painted As Integer = 0
        AddHandler t.Paint, Sub(s, e) painted += 1
        Dim centre = Function() As Color
                         Using bmp As New Bitmap(20, 20)
                             ' DrawToBitmap renders the control off screen, which raises Paint
                             ' once for each call.
                             t.DrawToBitmap(bmp, New Rectangle(0, 0, 20, 20))
                             Return bmp.GetPixel(10, 10)
                         End Using
                     End Function
        ' The button is unchecked and enabled here, so the blue image is drawn.
        Assert.Equal(Color.Blue.ToArgb, centre().ToArgb)
        t.Checked = True
        Assert.Equal(Color.Red.ToArgb, centre().ToArgb)
        t.Enabled = False
        Assert.Equal(Color.Lime.ToArgb, centre().ToArgb)
        t.Checked = False
        Assert.Equal(Color.Yellow.ToArgb, centre().ToArgb)
        ' Four renders ran, and Paint was raised once for each.
        Assert.Equal(4, painted)
    End Sub
End Class
