<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmStartTable
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.pnlTable = New System.Windows.Forms.Panel()
        Me.pnlTableHaeder = New System.Windows.Forms.Panel()
        Me.lblTableNr = New System.Windows.Forms.Label()
        Me.lblTableSplit = New System.Windows.Forms.Label()
        Me.lblTableEdit = New System.Windows.Forms.Label()
        Me.pnlScrollview = New System.Windows.Forms.Panel()
        Me.scrTable = New C4Timekeeper.CustomListView()
        Me.plnClockBackground = New System.Windows.Forms.Panel()
        Me.lblStartinterval = New System.Windows.Forms.Label()
        Me.rbtn60 = New System.Windows.Forms.RadioButton()
        Me.rbtn30 = New System.Windows.Forms.RadioButton()
        Me.pnlClock = New System.Windows.Forms.Panel()
        Me.imgGPSStatus = New System.Windows.Forms.PictureBox()
        Me.lblClock = New System.Windows.Forms.Label()
        Me.pnlStatusleiste = New System.Windows.Forms.Panel()
        Me.btnStop = New C4Timekeeper.clsButton()
        Me.btnSave = New C4Timekeeper.clsButton()
        Me.btnOpen = New C4Timekeeper.clsButton()
        Me.GpsTimer = New System.Windows.Forms.Timer(Me.components)
        Me.ToolBar1 = New C4Timekeeper.clsToolBar()
        Me.pnlTable.SuspendLayout()
        Me.pnlTableHaeder.SuspendLayout()
        Me.pnlScrollview.SuspendLayout()
        Me.plnClockBackground.SuspendLayout()
        Me.pnlClock.SuspendLayout()
        CType(Me.imgGPSStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlStatusleiste.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlTable
        '
        Me.pnlTable.BackgroundImage = My.Resources.Resources.plano_narbung_1_600x800
        Me.pnlTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTable.Controls.Add(Me.pnlTableHaeder)
        Me.pnlTable.Controls.Add(Me.pnlScrollview)
        Me.pnlTable.Location = New System.Drawing.Point(0, 140)
        Me.pnlTable.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlTable.Name = "pnlTable"
        Me.pnlTable.Size = New System.Drawing.Size(438, 475)
        Me.pnlTable.TabIndex = 4
        '
        'pnlTableHaeder
        '
        Me.pnlTableHaeder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTableHaeder.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlTableHaeder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTableHaeder.Controls.Add(Me.lblTableNr)
        Me.pnlTableHaeder.Controls.Add(Me.lblTableSplit)
        Me.pnlTableHaeder.Controls.Add(Me.lblTableEdit)
        Me.pnlTableHaeder.Location = New System.Drawing.Point(4, 4)
        Me.pnlTableHaeder.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlTableHaeder.Name = "pnlTableHaeder"
        Me.pnlTableHaeder.Size = New System.Drawing.Size(428, 46)
        Me.pnlTableHaeder.TabIndex = 1
        '
        'lblTableNr
        '
        Me.lblTableNr.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTableNr.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTableNr.Location = New System.Drawing.Point(60, 0)
        Me.lblTableNr.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTableNr.Name = "lblTableNr"
        Me.lblTableNr.Size = New System.Drawing.Size(78, 44)
        Me.lblTableNr.TabIndex = 2
        Me.lblTableNr.Text = "N."
        Me.lblTableNr.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblTableSplit
        '
        Me.lblTableSplit.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTableSplit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTableSplit.Location = New System.Drawing.Point(142, 0)
        Me.lblTableSplit.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTableSplit.Name = "lblTableSplit"
        Me.lblTableSplit.Size = New System.Drawing.Size(203, 44)
        Me.lblTableSplit.TabIndex = 1
        Me.lblTableSplit.Text = "Stoptime"
        Me.lblTableSplit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTableEdit
        '
        Me.lblTableEdit.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblTableEdit.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTableEdit.Location = New System.Drawing.Point(0, 0)
        Me.lblTableEdit.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTableEdit.Name = "lblTableEdit"
        Me.lblTableEdit.Size = New System.Drawing.Size(55, 44)
        Me.lblTableEdit.TabIndex = 0
        Me.lblTableEdit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlScrollview
        '
        Me.pnlScrollview.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlScrollview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlScrollview.Controls.Add(Me.scrTable)
        Me.pnlScrollview.Location = New System.Drawing.Point(4, 48)
        Me.pnlScrollview.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlScrollview.Name = "pnlScrollview"
        Me.pnlScrollview.Size = New System.Drawing.Size(428, 425)
        Me.pnlScrollview.TabIndex = 0
        '
        'scrTable
        '
        Me.scrTable.BackColor = System.Drawing.SystemColors.Control
        Me.scrTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scrTable.Location = New System.Drawing.Point(0, 0)
        Me.scrTable.Name = "scrTable"
        Me.scrTable.Size = New System.Drawing.Size(426, 423)
        Me.scrTable.TabIndex = 0
        Me.scrTable.VerticalScrollValue = 0
        '
        'plnClockBackground
        '
        Me.plnClockBackground.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.plnClockBackground.BackgroundImage = My.Resources.Resources.plano_narbung_1_600x800
        Me.plnClockBackground.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plnClockBackground.Controls.Add(Me.lblStartinterval)
        Me.plnClockBackground.Controls.Add(Me.rbtn60)
        Me.plnClockBackground.Controls.Add(Me.rbtn30)
        Me.plnClockBackground.Controls.Add(Me.pnlClock)
        Me.plnClockBackground.Location = New System.Drawing.Point(0, 60)
        Me.plnClockBackground.Margin = New System.Windows.Forms.Padding(2)
        Me.plnClockBackground.Name = "plnClockBackground"
        Me.plnClockBackground.Size = New System.Drawing.Size(438, 80)
        Me.plnClockBackground.TabIndex = 5
        '
        'lblStartinterval
        '
        Me.lblStartinterval.AutoSize = True
        Me.lblStartinterval.BackColor = System.Drawing.Color.Transparent
        Me.lblStartinterval.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartinterval.Location = New System.Drawing.Point(257, 14)
        Me.lblStartinterval.Name = "lblStartinterval"
        Me.lblStartinterval.Size = New System.Drawing.Size(150, 20)
        Me.lblStartinterval.TabIndex = 3
        Me.lblStartinterval.Text = "Start-Interval in sec."
        '
        'rbtn60
        '
        Me.rbtn60.AutoSize = True
        Me.rbtn60.BackColor = System.Drawing.Color.Transparent
        Me.rbtn60.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtn60.Location = New System.Drawing.Point(362, 39)
        Me.rbtn60.Name = "rbtn60"
        Me.rbtn60.Size = New System.Drawing.Size(45, 24)
        Me.rbtn60.TabIndex = 2
        Me.rbtn60.Text = "60"
        Me.rbtn60.UseVisualStyleBackColor = False
        '
        'rbtn30
        '
        Me.rbtn30.AutoSize = True
        Me.rbtn30.BackColor = System.Drawing.Color.Transparent
        Me.rbtn30.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtn30.Location = New System.Drawing.Point(261, 39)
        Me.rbtn30.Name = "rbtn30"
        Me.rbtn30.Size = New System.Drawing.Size(45, 24)
        Me.rbtn30.TabIndex = 1
        Me.rbtn30.Text = "30"
        Me.rbtn30.UseVisualStyleBackColor = False
        '
        'pnlClock
        '
        Me.pnlClock.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlClock.BackColor = System.Drawing.Color.White
        Me.pnlClock.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlClock.Controls.Add(Me.imgGPSStatus)
        Me.pnlClock.Controls.Add(Me.lblClock)
        Me.pnlClock.Location = New System.Drawing.Point(10, 14)
        Me.pnlClock.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlClock.Name = "pnlClock"
        Me.pnlClock.Size = New System.Drawing.Size(222, 50)
        Me.pnlClock.TabIndex = 0
        '
        'imgGPSStatus
        '
        Me.imgGPSStatus.Image = My.Resources.Resources.stat_sys_gps_off
        Me.imgGPSStatus.Location = New System.Drawing.Point(178, 0)
        Me.imgGPSStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.imgGPSStatus.Name = "imgGPSStatus"
        Me.imgGPSStatus.Size = New System.Drawing.Size(42, 46)
        Me.imgGPSStatus.TabIndex = 1
        Me.imgGPSStatus.TabStop = False
        '
        'lblClock
        '
        Me.lblClock.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblClock.Font = New System.Drawing.Font("Microsoft Sans Serif", 25.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblClock.Location = New System.Drawing.Point(0, 0)
        Me.lblClock.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblClock.Name = "lblClock"
        Me.lblClock.Size = New System.Drawing.Size(173, 46)
        Me.lblClock.TabIndex = 0
        Me.lblClock.Text = "00:00:00"
        Me.lblClock.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'pnlStatusleiste
        '
        Me.pnlStatusleiste.BackgroundImage = My.Resources.Resources.plano_narbung_1_600x800
        Me.pnlStatusleiste.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlStatusleiste.Controls.Add(Me.btnStop)
        Me.pnlStatusleiste.Controls.Add(Me.btnSave)
        Me.pnlStatusleiste.Controls.Add(Me.btnOpen)
        Me.pnlStatusleiste.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlStatusleiste.Location = New System.Drawing.Point(0, 616)
        Me.pnlStatusleiste.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlStatusleiste.Name = "pnlStatusleiste"
        Me.pnlStatusleiste.Size = New System.Drawing.Size(438, 80)
        Me.pnlStatusleiste.TabIndex = 6
        '
        'btnStop
        '
        Me.btnStop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStop.BackColor = System.Drawing.Color.Transparent
        Me.btnStop.ButtonText = "New"
        Me.btnStop.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStop.Location = New System.Drawing.Point(158, 4)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Normal = My.Resources.Resources.btn_green_oring_enabled
        Me.btnStop.Pressed = My.Resources.Resources.btn_grey_oring_enabled
        Me.btnStop.Size = New System.Drawing.Size(121, 68)
        Me.btnStop.TabIndex = 3
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.ButtonText = ""
        Me.btnSave.Location = New System.Drawing.Point(34, 5)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Normal = My.Resources.Resources.btn_save_enabled
        Me.btnSave.Pressed = My.Resources.Resources.btn_save_disabled
        Me.btnSave.Size = New System.Drawing.Size(68, 68)
        Me.btnSave.TabIndex = 2
        '
        'btnOpen
        '
        Me.btnOpen.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOpen.BackColor = System.Drawing.Color.Transparent
        Me.btnOpen.ButtonText = ""
        Me.btnOpen.Location = New System.Drawing.Point(327, 5)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Normal = My.Resources.Resources.btn_open_enabled
        Me.btnOpen.Pressed = My.Resources.Resources.btn_open_disabled
        Me.btnOpen.Size = New System.Drawing.Size(68, 68)
        Me.btnOpen.TabIndex = 1
        '
        'ToolBar1
        '
        Me.ToolBar1.BackColor = System.Drawing.Color.SteelBlue
        Me.ToolBar1.Dock = System.Windows.Forms.DockStyle.Top
        Me.ToolBar1.Location = New System.Drawing.Point(0, 0)
        Me.ToolBar1.Margin = New System.Windows.Forms.Padding(4)
        Me.ToolBar1.Name = "ToolBar1"
        Me.ToolBar1.NormalColor = System.Drawing.Color.White
        Me.ToolBar1.PressedColor = System.Drawing.Color.LightGray
        Me.ToolBar1.Size = New System.Drawing.Size(438, 60)
        Me.ToolBar1.SubTitel = "Version"
        Me.ToolBar1.SubTitelColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.ToolBar1.TabIndex = 7
        Me.ToolBar1.Titel = ""
        Me.ToolBar1.TitelColor = System.Drawing.Color.White
        Me.ToolBar1.UpIndicator = C4Timekeeper.clsToolBar.IndicatorType.Indicator_Menu
        '
        'frmStartTable
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(438, 696)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.pnlStatusleiste)
        Me.Controls.Add(Me.plnClockBackground)
        Me.Controls.Add(Me.pnlTable)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStartTable"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "StartTable"
        Me.pnlTable.ResumeLayout(False)
        Me.pnlTableHaeder.ResumeLayout(False)
        Me.pnlScrollview.ResumeLayout(False)
        Me.plnClockBackground.ResumeLayout(False)
        Me.plnClockBackground.PerformLayout()
        Me.pnlClock.ResumeLayout(False)
        CType(Me.imgGPSStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlStatusleiste.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnlTable As Panel
    Friend WithEvents pnlTableHaeder As Panel
    Friend WithEvents lblTableNr As Label
    Friend WithEvents lblTableSplit As Label
    Friend WithEvents lblTableEdit As Label
    Friend WithEvents pnlScrollview As Panel
    Friend WithEvents scrTable As CustomListView
    Friend WithEvents plnClockBackground As Panel
    Friend WithEvents pnlClock As Panel
    Friend WithEvents imgGPSStatus As PictureBox
    Friend WithEvents lblClock As Label
    Friend WithEvents pnlStatusleiste As Panel
    Friend WithEvents btnStop As clsButton
    Friend WithEvents btnSave As clsButton
    Friend WithEvents btnOpen As clsButton
    Friend WithEvents ToolBar1 As clsToolBar
    Friend WithEvents GpsTimer As Timer
    Friend WithEvents lblStartinterval As Label
    Friend WithEvents rbtn60 As RadioButton
    Friend WithEvents rbtn30 As RadioButton
End Class
