<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmStartTableExtra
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
        Me.components = New System.ComponentModel.Container()
        Me.ToolBar1 = New C4Timekeeper.clsToolBar()
        Me.pnlStatusleiste = New System.Windows.Forms.Panel()
        Me.btnAddTime = New C4Timekeeper.clsButton()
        Me.btnAddUser = New C4Timekeeper.clsButton()
        Me.btnSave = New C4Timekeeper.clsButton()
        Me.btnOpen = New C4Timekeeper.clsButton()
        Me.plnClockBackground = New System.Windows.Forms.Panel()
        Me.lblStartinterval = New System.Windows.Forms.Label()
        Me.rbtn60 = New System.Windows.Forms.RadioButton()
        Me.rbtn30 = New System.Windows.Forms.RadioButton()
        Me.pnlClock = New System.Windows.Forms.Panel()
        Me.imgGPSStatus = New System.Windows.Forms.PictureBox()
        Me.lblClock = New System.Windows.Forms.Label()
        Me.pnlTable = New System.Windows.Forms.Panel()
        Me.pnlTableHaeder = New System.Windows.Forms.Panel()
        Me.lblTableEdit = New System.Windows.Forms.Label()
        Me.lblTableNr = New System.Windows.Forms.Label()
        Me.lblStartTime = New System.Windows.Forms.Label()
        Me.lblTargetTime = New System.Windows.Forms.Label()
        Me.pnlScrollview = New System.Windows.Forms.Panel()
        Me.scrTable = New C4Timekeeper.CustomListView()
        Me.GpsTimer = New System.Windows.Forms.Timer(Me.components)
        Me.cxtMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSend = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlStatusleiste.SuspendLayout()
        Me.plnClockBackground.SuspendLayout()
        Me.pnlClock.SuspendLayout()
        CType(Me.imgGPSStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTable.SuspendLayout()
        Me.pnlTableHaeder.SuspendLayout()
        Me.pnlScrollview.SuspendLayout()
        Me.cxtMenu.SuspendLayout()
        Me.SuspendLayout()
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
        Me.ToolBar1.TabIndex = 8
        Me.ToolBar1.Titel = ""
        Me.ToolBar1.TitelColor = System.Drawing.Color.White
        Me.ToolBar1.UpIndicator = C4Timekeeper.clsToolBar.IndicatorType.Indicator_Menu
        '
        'pnlStatusleiste
        '
        Me.pnlStatusleiste.BackgroundImage = My.Resources.Resources.plano_narbung_1_600x800
        Me.pnlStatusleiste.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlStatusleiste.Controls.Add(Me.btnAddTime)
        Me.pnlStatusleiste.Controls.Add(Me.btnAddUser)
        Me.pnlStatusleiste.Controls.Add(Me.btnSave)
        Me.pnlStatusleiste.Controls.Add(Me.btnOpen)
        Me.pnlStatusleiste.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlStatusleiste.Location = New System.Drawing.Point(0, 616)
        Me.pnlStatusleiste.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlStatusleiste.Name = "pnlStatusleiste"
        Me.pnlStatusleiste.Size = New System.Drawing.Size(438, 80)
        Me.pnlStatusleiste.TabIndex = 9
        '
        'btnAddTime
        '
        Me.btnAddTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAddTime.BackColor = System.Drawing.Color.Transparent
        Me.btnAddTime.ButtonText = ""
        Me.btnAddTime.Enabled = False
        Me.btnAddTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddTime.Location = New System.Drawing.Point(228, 5)
        Me.btnAddTime.Name = "btnAddTime"
        Me.btnAddTime.Normal = My.Resources.Resources.btn_green_addtime1
        Me.btnAddTime.Pressed = My.Resources.Resources.btn_grey_addtime
        Me.btnAddTime.Size = New System.Drawing.Size(88, 68)
        Me.btnAddTime.TabIndex = 4
        '
        'btnAddUser
        '
        Me.btnAddUser.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnAddUser.BackColor = System.Drawing.Color.Transparent
        Me.btnAddUser.ButtonText = ""
        Me.btnAddUser.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAddUser.Location = New System.Drawing.Point(111, 5)
        Me.btnAddUser.Name = "btnAddUser"
        Me.btnAddUser.Normal = My.Resources.Resources.btn_green_adduser
        Me.btnAddUser.Pressed = My.Resources.Resources.btn_grey_oring_enabled
        Me.btnAddUser.Size = New System.Drawing.Size(88, 68)
        Me.btnAddUser.TabIndex = 3
        '
        'btnSave
        '
        Me.btnSave.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnSave.BackColor = System.Drawing.Color.Transparent
        Me.btnSave.ButtonText = ""
        Me.btnSave.Location = New System.Drawing.Point(14, 5)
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
        Me.btnOpen.Location = New System.Drawing.Point(345, 5)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Normal = My.Resources.Resources.btn_open_enabled
        Me.btnOpen.Pressed = My.Resources.Resources.btn_open_disabled
        Me.btnOpen.Size = New System.Drawing.Size(68, 68)
        Me.btnOpen.TabIndex = 1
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
        Me.plnClockBackground.TabIndex = 10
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
        Me.pnlTable.TabIndex = 11
        '
        'pnlTableHaeder
        '
        Me.pnlTableHaeder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTableHaeder.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.pnlTableHaeder.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTableHaeder.Controls.Add(Me.lblTableEdit)
        Me.pnlTableHaeder.Controls.Add(Me.lblTableNr)
        Me.pnlTableHaeder.Controls.Add(Me.lblStartTime)
        Me.pnlTableHaeder.Controls.Add(Me.lblTargetTime)
        Me.pnlTableHaeder.Location = New System.Drawing.Point(4, 4)
        Me.pnlTableHaeder.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlTableHaeder.Name = "pnlTableHaeder"
        Me.pnlTableHaeder.Size = New System.Drawing.Size(428, 46)
        Me.pnlTableHaeder.TabIndex = 1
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
        Me.lblTableNr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStartTime
        '
        Me.lblStartTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStartTime.Location = New System.Drawing.Point(142, 0)
        Me.lblStartTime.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(119, 44)
        Me.lblStartTime.TabIndex = 1
        Me.lblStartTime.Text = "Starttime"
        Me.lblStartTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTargetTime
        '
        Me.lblTargetTime.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.lblTargetTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTargetTime.Location = New System.Drawing.Point(260, 0)
        Me.lblTargetTime.Margin = New System.Windows.Forms.Padding(2, 0, 2, 0)
        Me.lblTargetTime.Name = "lblTargetTime"
        Me.lblTargetTime.Size = New System.Drawing.Size(117, 44)
        Me.lblTargetTime.TabIndex = 3
        Me.lblTargetTime.Text = "Target time"
        Me.lblTargetTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        'GpsTimer
        '
        '
        'cxtMenu
        '
        Me.cxtMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripEdit, Me.ToolStripSend, Me.ToolStripDelete})
        Me.cxtMenu.Name = "ContextMenuStrip1"
        Me.cxtMenu.Size = New System.Drawing.Size(154, 70)
        '
        'ToolStripEdit
        '
        Me.ToolStripEdit.Name = "ToolStripEdit"
        Me.ToolStripEdit.Size = New System.Drawing.Size(153, 22)
        Me.ToolStripEdit.Text = "ToolStripEdit"
        '
        'ToolStripSend
        '
        Me.ToolStripSend.Name = "ToolStripSend"
        Me.ToolStripSend.Size = New System.Drawing.Size(153, 22)
        Me.ToolStripSend.Text = "ToolStripSend"
        '
        'ToolStripDelete
        '
        Me.ToolStripDelete.Name = "ToolStripDelete"
        Me.ToolStripDelete.Size = New System.Drawing.Size(153, 22)
        Me.ToolStripDelete.Text = "ToolStripDelete"
        '
        'frmStartTableExtra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(438, 696)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.plnClockBackground)
        Me.Controls.Add(Me.pnlTable)
        Me.Controls.Add(Me.pnlStatusleiste)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmStartTableExtra"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "StartTable-Extra"
        Me.pnlStatusleiste.ResumeLayout(False)
        Me.plnClockBackground.ResumeLayout(False)
        Me.plnClockBackground.PerformLayout()
        Me.pnlClock.ResumeLayout(False)
        CType(Me.imgGPSStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTable.ResumeLayout(False)
        Me.pnlTableHaeder.ResumeLayout(False)
        Me.pnlScrollview.ResumeLayout(False)
        Me.cxtMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolBar1 As clsToolBar
    Friend WithEvents pnlStatusleiste As Panel
    Friend WithEvents btnAddUser As clsButton
    Friend WithEvents btnSave As clsButton
    Friend WithEvents btnOpen As clsButton
    Friend WithEvents plnClockBackground As Panel
    Friend WithEvents lblStartinterval As Label
    Friend WithEvents rbtn60 As RadioButton
    Friend WithEvents rbtn30 As RadioButton
    Friend WithEvents pnlClock As Panel
    Friend WithEvents imgGPSStatus As PictureBox
    Friend WithEvents lblClock As Label
    Friend WithEvents pnlTable As Panel
    Friend WithEvents pnlTableHaeder As Panel
    Friend WithEvents lblTableNr As Label
    Friend WithEvents lblStartTime As Label
    Friend WithEvents lblTableEdit As Label
    Friend WithEvents pnlScrollview As Panel
    Friend WithEvents scrTable As CustomListView
    Friend WithEvents lblTargetTime As Label
    Friend WithEvents btnAddTime As clsButton
    Friend WithEvents GpsTimer As Timer
    Friend WithEvents cxtMenu As ContextMenuStrip
    Friend WithEvents ToolStripEdit As ToolStripMenuItem
    Friend WithEvents ToolStripSend As ToolStripMenuItem
    Friend WithEvents ToolStripDelete As ToolStripMenuItem
End Class
