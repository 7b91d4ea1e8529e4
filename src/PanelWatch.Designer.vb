<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PanelWatch
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PanelWatch))
        Me.txtRaceName = New System.Windows.Forms.TextBox()
        Me.lblNumber = New System.Windows.Forms.Label()
        Me.lblStartTime = New System.Windows.Forms.Label()
        Me.lblTime = New System.Windows.Forms.Label()
        Me.lblKm = New System.Windows.Forms.Label()
        Me.lblKmh = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.cbxAstart = New System.Windows.Forms.CheckBox()
        Me.cbxAsplit = New System.Windows.Forms.CheckBox()
        Me.cbxSelect = New System.Windows.Forms.CheckBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.btnDelete = New System.Windows.Forms.Button()
        Me.btnContextMenu = New System.Windows.Forms.Button()
        Me.btnKmh = New C4Timekeeper.LockButton()
        Me.btnKm = New C4Timekeeper.LockButton()
        Me.btnTime = New C4Timekeeper.LockButton()
        Me.btnStartTime = New C4Timekeeper.LockButton()
        Me.tbtn = New C4Timekeeper.clsToggleButton()
        Me.SuspendLayout()
        '
        'txtRaceName
        '
        Me.txtRaceName.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRaceName.Location = New System.Drawing.Point(17, 27)
        Me.txtRaceName.Margin = New System.Windows.Forms.Padding(4)
        Me.txtRaceName.Name = "txtRaceName"
        Me.txtRaceName.Size = New System.Drawing.Size(151, 26)
        Me.txtRaceName.TabIndex = 0
        '
        'lblNumber
        '
        Me.lblNumber.Location = New System.Drawing.Point(17, 6)
        Me.lblNumber.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(162, 16)
        Me.lblNumber.TabIndex = 5
        Me.lblNumber.Text = "1"
        Me.lblNumber.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblStartTime
        '
        Me.lblStartTime.Location = New System.Drawing.Point(184, 6)
        Me.lblStartTime.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblStartTime.Name = "lblStartTime"
        Me.lblStartTime.Size = New System.Drawing.Size(130, 16)
        Me.lblStartTime.TabIndex = 6
        Me.lblStartTime.Text = "StartTime"
        Me.lblStartTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTime
        '
        Me.lblTime.Location = New System.Drawing.Point(328, 6)
        Me.lblTime.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblTime.Name = "lblTime"
        Me.lblTime.Size = New System.Drawing.Size(128, 16)
        Me.lblTime.TabIndex = 7
        Me.lblTime.Text = "Time"
        Me.lblTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKm
        '
        Me.lblKm.Location = New System.Drawing.Point(470, 6)
        Me.lblKm.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblKm.Name = "lblKm"
        Me.lblKm.Size = New System.Drawing.Size(103, 16)
        Me.lblKm.TabIndex = 8
        Me.lblKm.Text = "Km"
        Me.lblKm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblKmh
        '
        Me.lblKmh.Location = New System.Drawing.Point(587, 6)
        Me.lblKmh.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblKmh.Name = "lblKmh"
        Me.lblKmh.Size = New System.Drawing.Size(100, 16)
        Me.lblKmh.TabIndex = 9
        Me.lblKmh.Text = "Km/h"
        Me.lblKmh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCount
        '
        Me.lblCount.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCount.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblCount.Location = New System.Drawing.Point(48, 63)
        Me.lblCount.Margin = New System.Windows.Forms.Padding(4, 0, 4, 0)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(52, 30)
        Me.lblCount.TabIndex = 12
        Me.lblCount.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cbxAstart
        '
        Me.cbxAstart.Location = New System.Drawing.Point(187, 63)
        Me.cbxAstart.Margin = New System.Windows.Forms.Padding(4)
        Me.cbxAstart.Name = "cbxAstart"
        Me.cbxAstart.Size = New System.Drawing.Size(129, 30)
        Me.cbxAstart.TabIndex = 13
        Me.cbxAstart.Text = "Autostart"
        Me.cbxAstart.UseVisualStyleBackColor = True
        '
        'cbxAsplit
        '
        Me.cbxAsplit.Location = New System.Drawing.Point(329, 63)
        Me.cbxAsplit.Margin = New System.Windows.Forms.Padding(4)
        Me.cbxAsplit.Name = "cbxAsplit"
        Me.cbxAsplit.Size = New System.Drawing.Size(125, 30)
        Me.cbxAsplit.TabIndex = 14
        Me.cbxAsplit.Text = "Autosplit"
        Me.cbxAsplit.UseVisualStyleBackColor = True
        '
        'cbxSelect
        '
        Me.cbxSelect.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cbxSelect.AutoSize = True
        Me.cbxSelect.Location = New System.Drawing.Point(771, 73)
        Me.cbxSelect.Margin = New System.Windows.Forms.Padding(4)
        Me.cbxSelect.Name = "cbxSelect"
        Me.cbxSelect.Size = New System.Drawing.Size(15, 14)
        Me.cbxSelect.TabIndex = 15
        Me.cbxSelect.UseVisualStyleBackColor = True
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "btn_minus.png")
        Me.ImageList1.Images.SetKeyName(1, "btn_plus.png")
        '
        'btnDelete
        '
        Me.btnDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnDelete.Font = New System.Drawing.Font("Segoe MDL2 Assets", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDelete.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnDelete.Location = New System.Drawing.Point(698, 27)
        Me.btnDelete.Margin = New System.Windows.Forms.Padding(4)
        Me.btnDelete.Name = "btnDelete"
        Me.btnDelete.Size = New System.Drawing.Size(38, 34)
        Me.btnDelete.TabIndex = 26
        Me.btnDelete.Text = ChrW(&HE107)
        Me.btnDelete.UseVisualStyleBackColor = False
        '
        'btnContextMenu
        '
        Me.btnContextMenu.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnContextMenu.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContextMenu.Location = New System.Drawing.Point(749, 27)
        Me.btnContextMenu.Margin = New System.Windows.Forms.Padding(4)
        Me.btnContextMenu.Name = "btnContextMenu"
        Me.btnContextMenu.Size = New System.Drawing.Size(38, 34)
        Me.btnContextMenu.TabIndex = 27
        Me.btnContextMenu.Text = "..."
        Me.btnContextMenu.UseVisualStyleBackColor = True
        '
        'btnKmh
        '
        Me.btnKmh.CornerRadius = 5
        Me.btnKmh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKmh.Location = New System.Drawing.Point(588, 27)
        Me.btnKmh.LockClose = False
        Me.btnKmh.LockedColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnKmh.LockVisible = True
        Me.btnKmh.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.btnKmh.Name = "btnKmh"
        Me.btnKmh.Size = New System.Drawing.Size(100, 34)
        Me.btnKmh.TabIndex = 25
        Me.btnKmh.Tag = "btnKmh"
        Me.btnKmh.TextColor = System.Drawing.Color.White
        Me.btnKmh.TextSize = 10
        Me.btnKmh.TextValue = "0,00"
        Me.btnKmh.unlockedColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        '
        'btnKm
        '
        Me.btnKm.CornerRadius = 5
        Me.btnKm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnKm.Location = New System.Drawing.Point(471, 27)
        Me.btnKm.LockClose = False
        Me.btnKm.LockedColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnKm.LockVisible = True
        Me.btnKm.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.btnKm.Name = "btnKm"
        Me.btnKm.Size = New System.Drawing.Size(102, 34)
        Me.btnKm.TabIndex = 24
        Me.btnKm.Tag = "btnKm"
        Me.btnKm.TextColor = System.Drawing.Color.White
        Me.btnKm.TextSize = 10
        Me.btnKm.TextValue = "0,000"
        Me.btnKm.unlockedColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        '
        'btnTime
        '
        Me.btnTime.CornerRadius = 5
        Me.btnTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTime.Location = New System.Drawing.Point(329, 27)
        Me.btnTime.LockClose = False
        Me.btnTime.LockedColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnTime.LockVisible = True
        Me.btnTime.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.btnTime.Name = "btnTime"
        Me.btnTime.Size = New System.Drawing.Size(127, 34)
        Me.btnTime.TabIndex = 23
        Me.btnTime.Tag = "btnTime"
        Me.btnTime.TextColor = System.Drawing.Color.White
        Me.btnTime.TextSize = 10
        Me.btnTime.TextValue = "00:00:00.00"
        Me.btnTime.unlockedColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        '
        'btnStartTime
        '
        Me.btnStartTime.CornerRadius = 5
        Me.btnStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartTime.Location = New System.Drawing.Point(185, 27)
        Me.btnStartTime.LockClose = False
        Me.btnStartTime.LockedColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnStartTime.LockVisible = False
        Me.btnStartTime.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.btnStartTime.Name = "btnStartTime"
        Me.btnStartTime.Size = New System.Drawing.Size(129, 34)
        Me.btnStartTime.TabIndex = 22
        Me.btnStartTime.Tag = "btnStartTime"
        Me.btnStartTime.TextColor = System.Drawing.Color.White
        Me.btnStartTime.TextSize = 10
        Me.btnStartTime.TextValue = "00:00:00.00"
        Me.btnStartTime.unlockedColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(0, Byte), Integer))
        '
        'tbtn
        '
        Me.tbtn.BackColor = System.Drawing.Color.Transparent
        Me.tbtn.Checked = False
        Me.tbtn.CheckedDisabled = Nothing
        Me.tbtn.CheckedEnabled = Nothing
        Me.tbtn.Fontsize = 18
        Me.tbtn.Location = New System.Drawing.Point(17, 63)
        Me.tbtn.Margin = New System.Windows.Forms.Padding(6, 5, 6, 5)
        Me.tbtn.Name = "tbtn"
        Me.tbtn.Size = New System.Drawing.Size(30, 30)
        Me.tbtn.TabIndex = 21
        Me.tbtn.UnCheckedDisabled = Nothing
        Me.tbtn.UnCheckedEnabled = Nothing
        '
        'PanelWatch
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.btnContextMenu)
        Me.Controls.Add(Me.btnDelete)
        Me.Controls.Add(Me.btnKmh)
        Me.Controls.Add(Me.btnKm)
        Me.Controls.Add(Me.btnTime)
        Me.Controls.Add(Me.btnStartTime)
        Me.Controls.Add(Me.tbtn)
        Me.Controls.Add(Me.cbxSelect)
        Me.Controls.Add(Me.cbxAsplit)
        Me.Controls.Add(Me.cbxAstart)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.lblKmh)
        Me.Controls.Add(Me.lblKm)
        Me.Controls.Add(Me.lblTime)
        Me.Controls.Add(Me.lblStartTime)
        Me.Controls.Add(Me.lblNumber)
        Me.Controls.Add(Me.txtRaceName)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "PanelWatch"
        Me.Size = New System.Drawing.Size(800, 97)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents txtRaceName As TextBox
    Friend WithEvents lblNumber As Label
    Friend WithEvents lblStartTime As Label
    Friend WithEvents lblTime As Label
    Friend WithEvents lblKm As Label
    Friend WithEvents lblKmh As Label
    Friend WithEvents lblCount As Label
    Friend WithEvents cbxAstart As CheckBox
    Friend WithEvents cbxAsplit As CheckBox
    Friend WithEvents cbxSelect As CheckBox
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents tbtn As clsToggleButton
    Friend WithEvents btnStartTime As LockButton
    Friend WithEvents btnTime As LockButton
    Friend WithEvents btnKm As LockButton
    Friend WithEvents btnKmh As LockButton
    Friend WithEvents btnDelete As Button
    Friend WithEvents btnContextMenu As Button
End Class
