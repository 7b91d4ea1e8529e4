<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSincronize
  Inherits System.Windows.Forms.Form

  'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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

  'Wird vom Windows Form-Designer benötigt.
  Private components As System.ComponentModel.IContainer

  'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
  'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
  'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container()
    Me.pnlButton = New System.Windows.Forms.TableLayoutPanel()
    Me.btnReset = New System.Windows.Forms.Button()
    Me.btnCancel = New System.Windows.Forms.Button()
    Me.btnOK = New System.Windows.Forms.Button()
    Me.pnlClock = New System.Windows.Forms.TableLayoutPanel()
    Me.lblClock = New System.Windows.Forms.Label()
    Me.lblTime = New System.Windows.Forms.Label()
    Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
    Me.btnPlus1000 = New System.Windows.Forms.Button()
    Me.btnPlus100 = New System.Windows.Forms.Button()
    Me.btnPlus10 = New System.Windows.Forms.Button()
    Me.btnMinus10 = New System.Windows.Forms.Button()
    Me.btnMinus100 = New System.Windows.Forms.Button()
    Me.btnMinus1000 = New System.Windows.Forms.Button()
    Me.tbtnSound = New C4Timekeeper.clsToggleButton()
    Me.ToolBar1 = New C4Timekeeper.clsToolBar()
    Me.pnlButton.SuspendLayout()
    Me.pnlClock.SuspendLayout()
    Me.SuspendLayout()
    '
    'pnlButton
    '
    Me.pnlButton.BackColor = System.Drawing.Color.SteelBlue
    Me.pnlButton.ColumnCount = 3
    Me.pnlButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
    Me.pnlButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
    Me.pnlButton.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
    Me.pnlButton.Controls.Add(Me.btnReset, 0, 0)
    Me.pnlButton.Controls.Add(Me.btnCancel, 0, 0)
    Me.pnlButton.Controls.Add(Me.btnOK, 2, 0)
    Me.pnlButton.Dock = System.Windows.Forms.DockStyle.Bottom
    Me.pnlButton.Location = New System.Drawing.Point(0, 387)
    Me.pnlButton.Name = "pnlButton"
    Me.pnlButton.RowCount = 1
    Me.pnlButton.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
    Me.pnlButton.Size = New System.Drawing.Size(609, 50)
    Me.pnlButton.TabIndex = 7
    '
    'btnReset
    '
    Me.btnReset.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.btnReset.BackColor = System.Drawing.SystemColors.Control
    Me.btnReset.Location = New System.Drawing.Point(229, 7)
    Me.btnReset.Name = "btnReset"
    Me.btnReset.Size = New System.Drawing.Size(150, 35)
    Me.btnReset.TabIndex = 6
    Me.btnReset.Text = "Reset"
    Me.btnReset.UseVisualStyleBackColor = False
    '
    'btnCancel
    '
    Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.btnCancel.BackColor = System.Drawing.SystemColors.Control
    Me.btnCancel.Location = New System.Drawing.Point(26, 7)
    Me.btnCancel.Name = "btnCancel"
    Me.btnCancel.Size = New System.Drawing.Size(150, 35)
    Me.btnCancel.TabIndex = 4
    Me.btnCancel.Text = "Cancel"
    Me.btnCancel.UseVisualStyleBackColor = False
    '
    'btnOK
    '
    Me.btnOK.Anchor = System.Windows.Forms.AnchorStyles.None
    Me.btnOK.BackColor = System.Drawing.SystemColors.Control
    Me.btnOK.Location = New System.Drawing.Point(432, 7)
    Me.btnOK.Name = "btnOK"
    Me.btnOK.Size = New System.Drawing.Size(150, 35)
    Me.btnOK.TabIndex = 5
    Me.btnOK.Text = "OK"
    Me.btnOK.UseVisualStyleBackColor = False
    '
    'pnlClock
    '
    Me.pnlClock.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
    Me.pnlClock.ColumnCount = 1
    Me.pnlClock.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
    Me.pnlClock.Controls.Add(Me.lblClock, 0, 0)
    Me.pnlClock.Controls.Add(Me.lblTime, 0, 1)
    Me.pnlClock.Location = New System.Drawing.Point(109, 66)
    Me.pnlClock.Name = "pnlClock"
    Me.pnlClock.RowCount = 2
    Me.pnlClock.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 75.0!))
    Me.pnlClock.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
    Me.pnlClock.Size = New System.Drawing.Size(369, 114)
    Me.pnlClock.TabIndex = 8
    '
    'lblClock
    '
    Me.lblClock.Dock = System.Windows.Forms.DockStyle.Fill
    Me.lblClock.Font = New System.Drawing.Font("Microsoft Sans Serif", 44.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblClock.Location = New System.Drawing.Point(4, 1)
    Me.lblClock.Name = "lblClock"
    Me.lblClock.Size = New System.Drawing.Size(361, 83)
    Me.lblClock.TabIndex = 0
    Me.lblClock.Text = "00:00:00.00"
    Me.lblClock.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'lblTime
    '
    Me.lblTime.Dock = System.Windows.Forms.DockStyle.Fill
    Me.lblTime.Location = New System.Drawing.Point(4, 85)
    Me.lblTime.Name = "lblTime"
    Me.lblTime.Size = New System.Drawing.Size(361, 28)
    Me.lblTime.TabIndex = 1
    Me.lblTime.Text = "Label2"
    Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
    '
    'Timer1
    '
    Me.Timer1.Interval = 10
    '
    'btnPlus1000
    '
    Me.btnPlus1000.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnPlus1000.Location = New System.Drawing.Point(109, 204)
    Me.btnPlus1000.Name = "btnPlus1000"
    Me.btnPlus1000.Size = New System.Drawing.Size(91, 34)
    Me.btnPlus1000.TabIndex = 9
    Me.btnPlus1000.Tag = "1000"
    Me.btnPlus1000.Text = "+ 1 sec."
    Me.btnPlus1000.UseVisualStyleBackColor = True
    '
    'btnPlus100
    '
    Me.btnPlus100.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnPlus100.Location = New System.Drawing.Point(245, 204)
    Me.btnPlus100.Name = "btnPlus100"
    Me.btnPlus100.Size = New System.Drawing.Size(91, 34)
    Me.btnPlus100.TabIndex = 10
    Me.btnPlus100.Tag = "100"
    Me.btnPlus100.Text = "+ 0.1 sec."
    Me.btnPlus100.UseVisualStyleBackColor = True
    '
    'btnPlus10
    '
    Me.btnPlus10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnPlus10.Location = New System.Drawing.Point(381, 204)
    Me.btnPlus10.Name = "btnPlus10"
    Me.btnPlus10.Size = New System.Drawing.Size(91, 34)
    Me.btnPlus10.TabIndex = 11
    Me.btnPlus10.Tag = "10"
    Me.btnPlus10.Text = "+ 0.01 sec."
    Me.btnPlus10.UseVisualStyleBackColor = True
    '
    'btnMinus10
    '
    Me.btnMinus10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnMinus10.Location = New System.Drawing.Point(381, 248)
    Me.btnMinus10.Name = "btnMinus10"
    Me.btnMinus10.Size = New System.Drawing.Size(91, 34)
    Me.btnMinus10.TabIndex = 14
    Me.btnMinus10.Tag = "10"
    Me.btnMinus10.Text = "- 0.01 sec."
    Me.btnMinus10.UseVisualStyleBackColor = True
    '
    'btnMinus100
    '
    Me.btnMinus100.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnMinus100.Location = New System.Drawing.Point(245, 248)
    Me.btnMinus100.Name = "btnMinus100"
    Me.btnMinus100.Size = New System.Drawing.Size(91, 34)
    Me.btnMinus100.TabIndex = 13
    Me.btnMinus100.Tag = "100"
    Me.btnMinus100.Text = "- 0.1 sec."
    Me.btnMinus100.UseVisualStyleBackColor = True
    '
    'btnMinus1000
    '
    Me.btnMinus1000.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnMinus1000.Location = New System.Drawing.Point(109, 248)
    Me.btnMinus1000.Name = "btnMinus1000"
    Me.btnMinus1000.Size = New System.Drawing.Size(91, 34)
    Me.btnMinus1000.TabIndex = 12
    Me.btnMinus1000.Tag = "1000"
    Me.btnMinus1000.Text = "- 1 sec."
    Me.btnMinus1000.UseVisualStyleBackColor = True
    '
    'tbtnSound
    '
    Me.tbtnSound.BackColor = System.Drawing.Color.Transparent
    Me.tbtnSound.Checked = False
    Me.tbtnSound.CheckedDisabled = Nothing
    Me.tbtnSound.CheckedEnabled = Nothing
    Me.tbtnSound.Fontsize = 18
    Me.tbtnSound.Location = New System.Drawing.Point(495, 66)
    Me.tbtnSound.Name = "tbtnSound"
    Me.tbtnSound.Size = New System.Drawing.Size(65, 65)
    Me.tbtnSound.TabIndex = 0
    Me.tbtnSound.UnCheckedDisabled = Nothing
    Me.tbtnSound.UnCheckedEnabled = Nothing
    '
    'ToolBar1
    '
    Me.ToolBar1.BackColor = System.Drawing.Color.SteelBlue
    Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.Top
    Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
    Me.ToolBar1.Name = "ToolBar1"
    Me.ToolBar1.NormalColor = System.Drawing.Color.White
    Me.ToolBar1.PressedColor = System.Drawing.Color.LightGray
    Me.ToolBar1.Size = New System.Drawing.Size(609, 60)
    Me.ToolBar1.SubTitel = ""
    Me.ToolBar1.SubTitelColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
    Me.ToolBar1.TabIndex = 6
    Me.ToolBar1.Titel = "ToolBar"
    Me.ToolBar1.TitelColor = System.Drawing.Color.White
    Me.ToolBar1.UpIndicator = C4Timekeeper.clsToolBar.IndicatorType.Indicator_None
    '
    'frmSincronize
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    Me.ClientSize = New System.Drawing.Size(609, 437)
    Me.Controls.Add(Me.btnMinus10)
    Me.Controls.Add(Me.btnMinus100)
    Me.Controls.Add(Me.btnMinus1000)
    Me.Controls.Add(Me.btnPlus10)
    Me.Controls.Add(Me.btnPlus100)
    Me.Controls.Add(Me.btnPlus1000)
    Me.Controls.Add(Me.tbtnSound)
    Me.Controls.Add(Me.pnlClock)
    Me.Controls.Add(Me.pnlButton)
    Me.Controls.Add(Me.ToolBar1)
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmSincronize"
    Me.ShowInTaskbar = False
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
    Me.Text = "frmSincronize"
    Me.pnlButton.ResumeLayout(False)
    Me.pnlClock.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub
  Friend WithEvents ToolBar1 As clsToolBar
  Friend WithEvents pnlButton As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents btnReset As System.Windows.Forms.Button
  Friend WithEvents btnCancel As System.Windows.Forms.Button
  Friend WithEvents btnOK As System.Windows.Forms.Button
  Friend WithEvents pnlClock As System.Windows.Forms.TableLayoutPanel
  Friend WithEvents lblClock As System.Windows.Forms.Label
  Friend WithEvents lblTime As System.Windows.Forms.Label
  Friend WithEvents tbtnSound As clsToggleButton
  Friend WithEvents Timer1 As System.Windows.Forms.Timer
  Friend WithEvents btnPlus1000 As System.Windows.Forms.Button
  Friend WithEvents btnPlus100 As System.Windows.Forms.Button
  Friend WithEvents btnPlus10 As System.Windows.Forms.Button
  Friend WithEvents btnMinus10 As System.Windows.Forms.Button
  Friend WithEvents btnMinus100 As System.Windows.Forms.Button
  Friend WithEvents btnMinus1000 As System.Windows.Forms.Button
End Class
