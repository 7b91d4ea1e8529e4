''' <summary>
''' Wraps an inner check box drawn with a 28-point FontAwesome font, showing one glyph when checked
''' and another when unchecked. The inner CheckedChanged swaps the glyph and re-raises the event
''' with this control as sender. Setting Checked goes through the same path, so the glyph always
''' follows the state.
''' </summary>
Public Class clsCheckBox

    Public Event CheckedChanged(sender As Object, e As EventArgs)

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Me.cbx.FlatStyle = FlatStyle.Flat
        Me.cbx.FlatAppearance.BorderSize = 0
        Me.cbx.FlatAppearance.MouseDownBackColor = Color.Transparent
        Me.cbx.FlatAppearance.MouseOverBackColor = Color.Transparent
        Me.cbx.BackColor = Color.Transparent
        Me.cbx.Font = CustomFont.CreateFontAwesome(28)
        Me.cbx.Text = ChrW(&HF096)
        Me.cbx.UseCompatibleTextRendering = True
        Me.cbx.Checked = False
    End Sub



    Private Sub cbx_CheckedChanged(sender As Object, e As EventArgs) Handles cbx.CheckedChanged
        If cbx.Checked Then
            cbx.Text = ChrW(&HF046)
        Else
            cbx.Text = ChrW(&HF096)

        End If
        RaiseEvent CheckedChanged(Me, e)
    End Sub

    Public Property Checked As Boolean
        Get
            Return Me.cbx.Checked
        End Get
        Set(value As Boolean)
            Me.cbx.Checked = value

        End Set
    End Property
End Class
