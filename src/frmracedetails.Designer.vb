<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmracedetails
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.ToolBar1 = New C4Timekeeper.clsToolBar()
        Me.pnlFields = New System.Windows.Forms.TableLayoutPanel()
        Me.lblUser = New System.Windows.Forms.Label()
        Me.txtUser = New System.Windows.Forms.TextBox()
        Me.lblRace = New System.Windows.Forms.Label()
        Me.txtRace = New System.Windows.Forms.TextBox()
        Me.pnlButton = New System.Windows.Forms.TableLayoutPanel()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnOK = New System.Windows.Forms.Button()
        Me.pnlFields.SuspendLayout()
        Me.pnlButton.SuspendLayout()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.BackColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.NormalColor = System.Drawing.Color.White
        Me.ToolBar1.PressedColor = System.Drawing.Color.LightGray
        Me.ToolBar1.Size = New System.Drawing.Size(438, 60)
        Me.ToolBar1.SubTitel = ""
        Me.ToolBar1.SubTitelColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.ToolBar1.TabIndex = 2
        Me.ToolBar1.Titel = "ToolBar"
        Me.ToolBar1.TitelColor = System.Drawing.Color.White
        Me.ToolBar1.UpIndicator = C4Timekeeper.clsToolBar.IndicatorType.Indicator_Back
        '
        'pnlFields
        '
        Me.pnlFields.ColumnCount = 2
        Me.pnlFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 100.0!))
        Me.pnlFields.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlFields.Controls.Add(Me.lblUser, 0, 0)
        Me.pnlFields.Controls.Add(Me.txtUser, 1, 0)
        Me.pnlFields.Controls.Add(Me.lblRace, 0, 1)
        Me.pnlFields.Controls.Add(Me.txtRace, 1, 1)
        Me.pnlFields.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFields.Location = New System.Drawing.Point(0, 60)
        Me.pnlFields.Name = "pnlFields"
        Me.pnlFields.Padding = New System.Windows.Forms.Padding(10)
        Me.pnlFields.RowCount = 3
        Me.pnlFields.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.pnlFields.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.pnlFields.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlFields.Size = New System.Drawing.Size(438, 120)
        Me.pnlFields.TabIndex = 0
        '
        'lblUser
        '
        Me.lblUser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.lblUser.Name = "lblUser"
        Me.lblUser.Text = "Name:"
        Me.lblUser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtUser
        '
        Me.txtUser.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtUser.Name = "txtUser"
        Me.txtUser.TabIndex = 0
        '
        'lblRace
        '
        Me.lblRace.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblRace.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.lblRace.Name = "lblRace"
        Me.lblRace.Text = "Race:"
        Me.lblRace.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRace
        '
        Me.txtRace.Anchor = CType((System.Windows.Forms.AnchorStyles.Left Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtRace.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.txtRace.Name = "txtRace"
        Me.txtRace.TabIndex = 1
        '
        'pnlButton
        '
        Me.pnlButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(139, Byte), Integer))
        Me.pnlButton.ColumnCount = 2
        Me.pnlButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.pnlButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.pnlButton.Controls.Add(Me.btnCancel, 0, 0)
        Me.pnlButton.Controls.Add(Me.btnOK, 1, 0)
        Me.pnlButton.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlButton.Location = New System.Drawing.Point(0, 180)
        Me.pnlButton.Name = "pnlButton"
        Me.pnlButton.RowCount = 1
        Me.pnlButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.pnlButton.Size = New System.Drawing.Size(438, 60)
        Me.pnlButton.TabIndex = 1
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(132, 41)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnOK
        '
        Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnOK.BackColor = System.Drawing.SystemColors.Control
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(132, 41)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'frmracedetails
        '
        Me.AcceptButton = Me.btnOK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(438, 240)
        Me.Controls.Add(Me.pnlFields)
        Me.Controls.Add(Me.pnlButton)
        Me.Controls.Add(Me.ToolBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmracedetails"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmracedetails"
        Me.pnlFields.ResumeLayout(False)
        Me.pnlFields.PerformLayout()
        Me.pnlButton.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolBar1 As clsToolBar
    Friend WithEvents pnlFields As TableLayoutPanel
    Friend WithEvents lblUser As Label
    Friend WithEvents txtUser As TextBox
    Friend WithEvents lblRace As Label
    Friend WithEvents txtRace As TextBox
    Friend WithEvents pnlButton As TableLayoutPanel
    Friend WithEvents btnCancel As Button
    Friend WithEvents btnOK As Button
End Class
