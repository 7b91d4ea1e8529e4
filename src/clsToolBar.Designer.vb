<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class clsToolBar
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
        Me.lblUpIndicator = New System.Windows.Forms.Label()
        Me.lbltitel = New System.Windows.Forms.Label()
        Me.lblSubtitel = New System.Windows.Forms.Label()
        Me.pnlButton = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'lblUpIndicator
        '
        Me.lblUpIndicator.BackColor = System.Drawing.Color.Transparent
        Me.lblUpIndicator.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblUpIndicator.Location = New System.Drawing.Point(0, 0)
        Me.lblUpIndicator.Name = "lblUpIndicator"
        Me.lblUpIndicator.Size = New System.Drawing.Size(60, 60)
        Me.lblUpIndicator.TabIndex = 0
        Me.lblUpIndicator.Text = "--"
        Me.lblUpIndicator.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbltitel
        '
        Me.lbltitel.BackColor = System.Drawing.Color.Transparent
        Me.lbltitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbltitel.Location = New System.Drawing.Point(61, 10)
        Me.lbltitel.Name = "lbltitel"
        Me.lbltitel.Size = New System.Drawing.Size(533, 23)
        Me.lbltitel.TabIndex = 1
        Me.lbltitel.Text = "Title"
        Me.lbltitel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblSubtitel
        '
        Me.lblSubtitel.BackColor = System.Drawing.Color.Transparent
        Me.lblSubtitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSubtitel.Location = New System.Drawing.Point(61, 33)
        Me.lblSubtitel.Name = "lblSubtitel"
        Me.lblSubtitel.Size = New System.Drawing.Size(467, 23)
        Me.lblSubtitel.TabIndex = 2
        Me.lblSubtitel.Text = "Subtitle"
        Me.lblSubtitel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlButton
        '
        Me.pnlButton.Dock = System.Windows.Forms.DockStyle.Right
        Me.pnlButton.Location = New System.Drawing.Point(422, 0)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.Size = New System.Drawing.Size(378, 60)
        Me.pnlButton.TabIndex = 3
        '
        'clsToolBar
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.pnlButton)
        Me.Controls.Add(Me.lblSubtitel)
        Me.Controls.Add(Me.lbltitel)
        Me.Controls.Add(Me.lblUpIndicator)
        Me.Name = "clsToolBar"
        Me.Size = New System.Drawing.Size(800, 60)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblUpIndicator As Label
    Friend WithEvents lbltitel As Label
    Friend WithEvents lblSubtitel As Label
    Friend WithEvents pnlButton As Panel
End Class
