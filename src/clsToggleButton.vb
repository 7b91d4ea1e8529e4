''' <summary>
''' Button that flips Checked on every click. It shows the image set for its state
''' (CheckedEnabled, CheckedDisabled, UnCheckedEnabled, UnCheckedDisabled) or, where that image is
''' not set, the glyph given with AddText2, drawn in the icon font at Fontsize. The glyph is drawn
''' before Paint is raised, so a Paint handler draws on top of it.
''' </summary>
Public Class clsToggleButton

    Private blChecked As Boolean
    Private strChecked As String = ""
    Private strUnChecked As String = ""
    Private blMaterialIcons As Boolean

    Public Property CheckedEnabled As Image
    Public Property CheckedDisabled As Image
    Public Property UnCheckedEnabled As Image
    Public Property UnCheckedDisabled As Image
    Public Property Fontsize As Single = 18

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SetStyle(ControlStyles.SupportsTransparentBackColor Or ControlStyles.OptimizedDoubleBuffer, True)
        ' Every click of a quick double tap flips the state, as on a button.
        SetStyle(ControlStyles.StandardDoubleClick, False)
    End Sub

    ''' <summary>
    ''' Glyphs for both states, from Material Icons when IsMaterialIcons is set, else FontAwesome.
    ''' </summary>
    Public Sub AddText2(checkedText As String, uncheckedText As String, IsMaterialIcons As Boolean)
        strChecked = checkedText
        strUnChecked = uncheckedText
        blMaterialIcons = IsMaterialIcons
        ShowState()
    End Sub

    Public Property Checked As Boolean
        Get
            Return blChecked
        End Get
        Set(value As Boolean)
            blChecked = value
            ShowState()
        End Set
    End Property

    ''' <summary>
    ''' Text holds the glyph of the current state.
    ''' </summary>
    Private Sub ShowState()
        Me.Text = If(blChecked, strChecked, strUnChecked)
        Me.Invalidate()
    End Sub

    Protected Overrides Sub OnClick(e As EventArgs)
        Checked = Not Checked
        MyBase.OnClick(e)
    End Sub

    Protected Overrides Sub OnEnabledChanged(e As EventArgs)
        Me.Invalidate()
        MyBase.OnEnabledChanged(e)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim img As Image
        If blChecked Then
            img = If(Enabled, CheckedEnabled, CheckedDisabled)
        Else
            img = If(Enabled, UnCheckedEnabled, UnCheckedDisabled)
        End If
        If img IsNot Nothing Then
            e.Graphics.DrawImage(img, ClientRectangle)
        ElseIf Text <> "" Then
            Using fnt As Font = If(blMaterialIcons, CustomFont.CreateMaterialIcons(Fontsize), CustomFont.CreateFontAwesome(Fontsize))
                Using sf As New StringFormat With {.Alignment = StringAlignment.Center, .LineAlignment = StringAlignment.Center}
                    Using br As New SolidBrush(If(Enabled, ForeColor, SystemColors.GrayText))
                        e.Graphics.DrawString(Text, fnt, br, ClientRectangle, sf)
                    End Using
                End Using
            End Using
        End If
        ' Raises Paint for the form's own drawing.
        MyBase.OnPaint(e)
    End Sub
End Class
