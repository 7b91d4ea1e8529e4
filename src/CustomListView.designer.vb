<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class CustomListView
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.sv = New System.Windows.Forms.Panel()
        Me.pnlHolder = New System.Windows.Forms.Panel()
        Me.pnlHolder.SuspendLayout()
        Me.SuspendLayout()
        '
        'sv
        '
        Me.sv.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.sv.Location = New System.Drawing.Point(0, 0)
        Me.sv.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.sv.Name = "sv"
        Me.sv.Size = New System.Drawing.Size(569, 1)
        Me.sv.TabIndex = 0
        '
        'pnlHolder
        '
        Me.pnlHolder.AutoScroll = True
        Me.pnlHolder.BackColor = System.Drawing.SystemColors.Control
        Me.pnlHolder.Controls.Add(Me.sv)
        Me.pnlHolder.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlHolder.Location = New System.Drawing.Point(0, 0)
        Me.pnlHolder.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.pnlHolder.Name = "pnlHolder"
        Me.pnlHolder.Size = New System.Drawing.Size(569, 294)
        Me.pnlHolder.TabIndex = 1
        '
        'CustomListView
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.pnlHolder)
        Me.Margin = New System.Windows.Forms.Padding(4, 4, 4, 4)
        Me.Name = "CustomListView"
        Me.Size = New System.Drawing.Size(569, 294)
        Me.pnlHolder.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents sv As Panel
    Friend WithEvents pnlHolder As Panel
End Class
