<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.pnlStatusleiste = New System.Windows.Forms.Panel()
        Me.imgBluetoothButton = New System.Windows.Forms.PictureBox()
        Me.btnStop = New C4Timekeeper.clsButton()
        Me.btnSave = New C4Timekeeper.clsButton()
        Me.btnOpen = New C4Timekeeper.clsButton()
        Me.plnClockBackground = New System.Windows.Forms.Panel()
        Me.pnlClock = New System.Windows.Forms.Panel()
        Me.imgGPSStatus = New System.Windows.Forms.PictureBox()
        Me.lblClock = New System.Windows.Forms.Label()
        Me.pnlTable = New System.Windows.Forms.Panel()
        Me.pnlTableHaeder = New System.Windows.Forms.Panel()
        Me.lblTableNr = New System.Windows.Forms.Label()
        Me.lblTableSplit = New System.Windows.Forms.Label()
        Me.lblTableEdit = New System.Windows.Forms.Label()
        Me.pnlScrollview = New System.Windows.Forms.Panel()
        Me.scrTable = New C4Timekeeper.CustomListView()
        Me.GpsTimer = New System.Windows.Forms.Timer(Me.components)
        Me.delaytime = New System.Windows.Forms.Timer(Me.components)
        Me.cxtMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSend = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolBar1 = New C4Timekeeper.clsToolBar()
        Me.pnlStatusleiste.SuspendLayout()
        CType(Me.imgBluetoothButton, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.plnClockBackground.SuspendLayout()
        Me.pnlClock.SuspendLayout()
        CType(Me.imgGPSStatus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTable.SuspendLayout()
        Me.pnlTableHaeder.SuspendLayout()
        Me.pnlScrollview.SuspendLayout()
        Me.cxtMenu.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlStatusleiste
        '
        Me.pnlStatusleiste.BackColor = System.Drawing.Color.Transparent
        Me.pnlStatusleiste.BackgroundImage = Global.C4Timekeeper.My.Resources.Resources.plano_narbung_1_600x800
        Me.pnlStatusleiste.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlStatusleiste.Controls.Add(Me.imgBluetoothButton)
        Me.pnlStatusleiste.Controls.Add(Me.btnStop)
        Me.pnlStatusleiste.Controls.Add(Me.btnSave)
        Me.pnlStatusleiste.Controls.Add(Me.btnOpen)
        Me.pnlStatusleiste.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlStatusleiste.Location = New System.Drawing.Point(0, 616)
        Me.pnlStatusleiste.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlStatusleiste.Name = "pnlStatusleiste"
        Me.pnlStatusleiste.Size = New System.Drawing.Size(438, 80)
        Me.pnlStatusleiste.TabIndex = 1
        '
        'imgBluetoothButton
        '
        Me.imgBluetoothButton.BackgroundImage = Global.C4Timekeeper.My.Resources.Resources.usb_button_disabled
        Me.imgBluetoothButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.imgBluetoothButton.Location = New System.Drawing.Point(286, 40)
        Me.imgBluetoothButton.Name = "imgBluetoothButton"
        Me.imgBluetoothButton.Size = New System.Drawing.Size(40, 40)
        Me.imgBluetoothButton.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgBluetoothButton.TabIndex = 4
        Me.imgBluetoothButton.TabStop = False
        '
        'btnStop
        '
        Me.btnStop.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnStop.BackColor = System.Drawing.Color.Transparent
        Me.btnStop.ButtonText = ""
        Me.btnStop.Location = New System.Drawing.Point(158, 4)
        Me.btnStop.Name = "btnStop"
        Me.btnStop.Normal = Global.C4Timekeeper.My.Resources.Resources.btn_stop_enabled
        Me.btnStop.Pressed = Global.C4Timekeeper.My.Resources.Resources.btn_stop_disabled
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
        Me.btnSave.Normal = Global.C4Timekeeper.My.Resources.Resources.btn_save_enabled
        Me.btnSave.Pressed = Global.C4Timekeeper.My.Resources.Resources.btn_save_disabled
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
        Me.btnOpen.Normal = Global.C4Timekeeper.My.Resources.Resources.btn_filemanager_enabled
        Me.btnOpen.Pressed = Global.C4Timekeeper.My.Resources.Resources.btn_filemanager_disabled
        Me.btnOpen.Size = New System.Drawing.Size(68, 68)
        Me.btnOpen.TabIndex = 1
        '
        'plnClockBackground
        '
        Me.plnClockBackground.BackgroundImage = Global.C4Timekeeper.My.Resources.Resources.plano_narbung_1_600x800
        Me.plnClockBackground.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.plnClockBackground.Controls.Add(Me.pnlClock)
        Me.plnClockBackground.Dock = System.Windows.Forms.DockStyle.Top
        Me.plnClockBackground.Location = New System.Drawing.Point(0, 60)
        Me.plnClockBackground.Margin = New System.Windows.Forms.Padding(2)
        Me.plnClockBackground.Name = "plnClockBackground"
        Me.plnClockBackground.Size = New System.Drawing.Size(438, 80)
        Me.plnClockBackground.TabIndex = 2
        '
        'pnlClock
        '
        Me.pnlClock.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlClock.BackColor = System.Drawing.Color.White
        Me.pnlClock.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlClock.Controls.Add(Me.imgGPSStatus)
        Me.pnlClock.Controls.Add(Me.lblClock)
        Me.pnlClock.Location = New System.Drawing.Point(109, 14)
        Me.pnlClock.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlClock.Name = "pnlClock"
        Me.pnlClock.Size = New System.Drawing.Size(222, 50)
        Me.pnlClock.TabIndex = 0
        '
        'imgGPSStatus
        '
        Me.imgGPSStatus.Dock = System.Windows.Forms.DockStyle.Right
        Me.imgGPSStatus.Image = Global.C4Timekeeper.My.Resources.Resources.stat_sys_gps_off
        Me.imgGPSStatus.Location = New System.Drawing.Point(176, 0)
        Me.imgGPSStatus.Margin = New System.Windows.Forms.Padding(2)
        Me.imgGPSStatus.Name = "imgGPSStatus"
        Me.imgGPSStatus.Size = New System.Drawing.Size(42, 46)
        Me.imgGPSStatus.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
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
        Me.pnlTable.BackgroundImage = Global.C4Timekeeper.My.Resources.Resources.plano_narbung_1_600x800
        Me.pnlTable.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlTable.Controls.Add(Me.pnlTableHaeder)
        Me.pnlTable.Controls.Add(Me.pnlScrollview)
        Me.pnlTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTable.Location = New System.Drawing.Point(0, 140)
        Me.pnlTable.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlTable.Name = "pnlTable"
        Me.pnlTable.Size = New System.Drawing.Size(438, 476)
        Me.pnlTable.TabIndex = 3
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
        Me.pnlScrollview.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlScrollview.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlScrollview.Controls.Add(Me.scrTable)
        Me.pnlScrollview.Location = New System.Drawing.Point(4, 48)
        Me.pnlScrollview.Margin = New System.Windows.Forms.Padding(2)
        Me.pnlScrollview.Name = "pnlScrollview"
        Me.pnlScrollview.Size = New System.Drawing.Size(428, 423)
        Me.pnlScrollview.TabIndex = 0
        '
        'scrTable
        '
        Me.scrTable.BackColor = System.Drawing.SystemColors.Control
        Me.scrTable.Dock = System.Windows.Forms.DockStyle.Fill
        Me.scrTable.Location = New System.Drawing.Point(0, 0)
        Me.scrTable.Name = "scrTable"
        Me.scrTable.Size = New System.Drawing.Size(426, 421)
        Me.scrTable.TabIndex = 0
        Me.scrTable.VerticalScrollValue = 0
        '
        'delaytime
        '
        Me.delaytime.Interval = 1000
        '
        'cxtMenu
        '
        Me.cxtMenu.AccessibleRole = System.Windows.Forms.AccessibleRole.TitleBar
        Me.cxtMenu.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripEdit, Me.ToolStripSend, Me.ToolStripDelete})
        Me.cxtMenu.Name = "ContextMenuStrip1"
        Me.cxtMenu.Size = New System.Drawing.Size(154, 70)
        Me.cxtMenu.Text = "Test-Test"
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
        Me.ToolBar1.SubTitel = ""
        Me.ToolBar1.SubTitelColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.ToolBar1.TabIndex = 0
        Me.ToolBar1.Titel = "C4Timekeeper"
        Me.ToolBar1.TitelColor = System.Drawing.Color.White
        Me.ToolBar1.UpIndicator = C4Timekeeper.clsToolBar.IndicatorType.Indicator_Menu
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(438, 696)
        Me.Controls.Add(Me.pnlTable)
        Me.Controls.Add(Me.plnClockBackground)
        Me.Controls.Add(Me.pnlStatusleiste)
        Me.Controls.Add(Me.ToolBar1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(2)
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "C4Timekeeper"
        Me.pnlStatusleiste.ResumeLayout(False)
        CType(Me.imgBluetoothButton, System.ComponentModel.ISupportInitialize).EndInit()
        Me.plnClockBackground.ResumeLayout(False)
        Me.pnlClock.ResumeLayout(False)
        CType(Me.imgGPSStatus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTable.ResumeLayout(False)
        Me.pnlTableHaeder.ResumeLayout(False)
        Me.pnlScrollview.ResumeLayout(False)
        Me.cxtMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolBar1 As clsToolBar
    Friend WithEvents pnlStatusleiste As System.Windows.Forms.Panel
    Friend WithEvents plnClockBackground As System.Windows.Forms.Panel
    Friend WithEvents pnlClock As System.Windows.Forms.Panel
    Friend WithEvents imgGPSStatus As System.Windows.Forms.PictureBox
    Friend WithEvents lblClock As System.Windows.Forms.Label
    Friend WithEvents pnlTable As System.Windows.Forms.Panel
    Friend WithEvents lblTableNr As System.Windows.Forms.Label
    Friend WithEvents lblTableSplit As System.Windows.Forms.Label
    Friend WithEvents lblTableEdit As System.Windows.Forms.Label
    Friend WithEvents pnlTableHaeder As System.Windows.Forms.Panel
    Friend WithEvents btnStop As clsButton
    Friend WithEvents btnSave As clsButton
    Friend WithEvents btnOpen As clsButton
    Friend WithEvents pnlScrollview As System.Windows.Forms.Panel
    Friend WithEvents scrTable As CustomListView
    Friend WithEvents GpsTimer As System.Windows.Forms.Timer
    Friend WithEvents delaytime As System.Windows.Forms.Timer
    Friend WithEvents cxtMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents ToolStripEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents imgBluetoothButton As System.Windows.Forms.PictureBox

End Class
