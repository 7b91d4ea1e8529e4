<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LockButton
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
        Me.lblLock = New System.Windows.Forms.Label()
        Me.lblLockButton = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lblLock
        '
        Me.lblLock.BackColor = System.Drawing.Color.Transparent
        Me.lblLock.Dock = System.Windows.Forms.DockStyle.Right
        Me.lblLock.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLock.Location = New System.Drawing.Point(116, 0)
        Me.lblLock.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLock.Name = "lblLock"
        Me.lblLock.Size = New System.Drawing.Size(35, 35)
        Me.lblLock.TabIndex = 1
        Me.lblLock.Text = "L"
        Me.lblLock.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblLockButton
        '
        Me.lblLockButton.BackColor = System.Drawing.Color.Transparent
        Me.lblLockButton.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLockButton.Location = New System.Drawing.Point(0, 0)
        Me.lblLockButton.Margin = New System.Windows.Forms.Padding(0)
        Me.lblLockButton.Name = "lblLockButton"
        Me.lblLockButton.Size = New System.Drawing.Size(116, 35)
        Me.lblLockButton.TabIndex = 2
        Me.lblLockButton.Text = "00:00:00.00"
        Me.lblLockButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LockButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(120.0!, 120.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.lblLockButton)
        Me.Controls.Add(Me.lblLock)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Name = "LockButton"
        Me.Size = New System.Drawing.Size(151, 35)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblLock As Label
    Friend WithEvents lblLockButton As Label
End Class
