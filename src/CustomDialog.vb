''' <summary>
''' Shows a caller-supplied control above a bottom row of one to three buttons. Each button sets a
''' DialogResult and closes the form. The constructor chooses the layout from which optional
''' captions are non-empty. DialogSize can replace the size afterwards.
''' </summary>
Public Class CustomDialog

    Public Sub New(ByVal Title As String, ByVal View As Control, ByVal Positive As String, Optional ByVal Cancel As String = "", Optional ByVal Negative As String = "")
        InitializeComponent()
        Me.Text = Title
        ' The form is only widened to fit the view and is never narrowed.
        If View.Width > Me.Width Then
            Me.Width = View.Width
        End If
        Me.btnYes.Text = Positive
        ' The Cancel caption goes on btnNo, which returns No. The Negative caption goes on
        ' btnCancel, which returns Cancel.
        Me.btnNo.Text = Cancel
        Me.btnCancel.Text = Negative
        Dim tbLp As New TableLayoutPanel
        tbLp.Controls.Clear()
        tbLp.CellBorderStyle = TableLayoutPanelCellBorderStyle.Single
        ' The row is one and a half button heights; a 23-pixel button gives 34.5, which becomes 34
        ' through Integer rounding to even.
        tbLp.Height = (Me.btnYes.Height + Me.btnYes.Height / 2)
        tbLp.Dock = DockStyle.Bottom
        Me.Controls.Add(tbLp)
        ' Three columns appear only when both captions are given; a Negative caption without a
        ' Cancel caption falls through to the single-button layout.
        If Cancel <> "" And Negative <> "" Then
            tbLp.ColumnCount = 3
            tbLp.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, (33.33333F)))
            tbLp.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, (33.33333F)))
            tbLp.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, (33.33333F)))
            ' Left to right the order is Positive, Cancel caption, Negative caption.
            tbLp.Controls.Add(Me.btnCancel, 2, 0)
            tbLp.Controls.Add(Me.btnYes, 0, 0)
            tbLp.Controls.Add(Me.btnNo, 1, 0)
        ElseIf Cancel <> "" Then
            tbLp.ColumnCount = 2
            tbLp.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
            tbLp.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 50))
            tbLp.Controls.Add(Me.btnYes, 0, 0)
            tbLp.Controls.Add(Me.btnNo, 1, 0)
            Me.btnCancel.Visible = False
        Else
            tbLp.ColumnCount = 1
            tbLp.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
            tbLp.Controls.Add(Me.btnYes, 0, 0)
            Me.btnCancel.Visible = False
            Me.btnNo.Visible = False
        End If
        ' The holder fills the area left above the docked button row.
        Me.pnlViewHolder.Controls.Add(View)
        Me.pnlViewHolder.Dock = DockStyle.Fill
        View.Dock = DockStyle.Fill
    End Sub
    Public WriteOnly Property DialogSize() As Size
        Set(value As Size)
            Me.Size = value
        End Set
    End Property
    Private Sub btnYes_Click(sender As Object, e As EventArgs) Handles btnYes.Click
        Me.DialogResult = DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub btnNo_Click(sender As Object, e As EventArgs) Handles btnNo.Click
        Me.DialogResult = DialogResult.No
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub
End Class
