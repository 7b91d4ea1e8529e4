<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class layItemExtra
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
        Me.imgActiv = New System.Windows.Forms.PictureBox()
        Me.lblNumber = New System.Windows.Forms.Label()
        Me.lblStarttime = New System.Windows.Forms.Label()
        Me.lblTargetTime = New System.Windows.Forms.Label()
        Me.lblIdealTime = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblStoptime = New System.Windows.Forms.Label()
        Me.lblDifference = New System.Windows.Forms.Label()
        Me.TableLayoutPanel3 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblSektor = New System.Windows.Forms.Label()
        Me.lblCxtmenu = New System.Windows.Forms.Label()
        Me.lblCol4 = New System.Windows.Forms.Label()
        Me.lblCol5 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TableLayoutPanel5 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblCol3 = New System.Windows.Forms.Label()
        Me.lblCol2 = New System.Windows.Forms.Label()
        Me.lblCol1 = New System.Windows.Forms.Label()
        CType(Me.imgActiv, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.TableLayoutPanel3.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TableLayoutPanel5.SuspendLayout()
        Me.SuspendLayout()
        '
        'imgActiv
        '
        Me.imgActiv.Dock = System.Windows.Forms.DockStyle.Fill
        Me.imgActiv.Image = My.Resources.Resources.led_circle_grey
        Me.imgActiv.Location = New System.Drawing.Point(3, 3)
        Me.imgActiv.Name = "imgActiv"
        Me.imgActiv.Size = New System.Drawing.Size(38, 38)
        Me.imgActiv.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.imgActiv.TabIndex = 0
        Me.imgActiv.TabStop = False
        '
        'lblNumber
        '
        Me.lblNumber.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.lblNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber.Location = New System.Drawing.Point(135, 0)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(231, 44)
        Me.lblNumber.TabIndex = 1
        Me.lblNumber.Text = "1"
        Me.lblNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblStarttime
        '
        Me.lblStarttime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStarttime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStarttime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStarttime.Location = New System.Drawing.Point(3, 0)
        Me.lblStarttime.Name = "lblStarttime"
        Me.lblStarttime.Size = New System.Drawing.Size(165, 50)
        Me.lblStarttime.TabIndex = 2
        Me.lblStarttime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblTargetTime
        '
        Me.lblTargetTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTargetTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblTargetTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTargetTime.Location = New System.Drawing.Point(174, 0)
        Me.lblTargetTime.Name = "lblTargetTime"
        Me.lblTargetTime.Size = New System.Drawing.Size(165, 50)
        Me.lblTargetTime.TabIndex = 3
        Me.lblTargetTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIdealTime
        '
        Me.lblIdealTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblIdealTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblIdealTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIdealTime.Location = New System.Drawing.Point(345, 0)
        Me.lblIdealTime.Name = "lblIdealTime"
        Me.lblIdealTime.Size = New System.Drawing.Size(167, 50)
        Me.lblIdealTime.TabIndex = 4
        Me.lblIdealTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33332!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33334!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblStarttime, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblIdealTime, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblTargetTime, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(3, 76)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(5, 5, 5, 3)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(515, 50)
        Me.TableLayoutPanel1.TabIndex = 5
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.lblStoptime, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.lblDifference, 1, 0)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(3, 158)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(5)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(515, 50)
        Me.TableLayoutPanel2.TabIndex = 6
        '
        'lblStoptime
        '
        Me.lblStoptime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblStoptime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblStoptime.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblStoptime.Location = New System.Drawing.Point(3, 0)
        Me.lblStoptime.Name = "lblStoptime"
        Me.lblStoptime.Size = New System.Drawing.Size(251, 50)
        Me.lblStoptime.TabIndex = 5
        Me.lblStoptime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblDifference
        '
        Me.lblDifference.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblDifference.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblDifference.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDifference.Location = New System.Drawing.Point(260, 0)
        Me.lblDifference.Name = "lblDifference"
        Me.lblDifference.Size = New System.Drawing.Size(252, 50)
        Me.lblDifference.TabIndex = 4
        Me.lblDifference.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel3.ColumnCount = 5
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 44.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.42857!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 57.14286!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 21.42857!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 53.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.lblNumber, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.imgActiv, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblSektor, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.lblCxtmenu, 4, 0)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(5, 5)
        Me.TableLayoutPanel3.Margin = New System.Windows.Forms.Padding(5, 5, 5, 3)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 1
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(512, 44)
        Me.TableLayoutPanel3.TabIndex = 7
        '
        'lblSektor
        '
        Me.lblSektor.AutoSize = True
        Me.lblSektor.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblSektor.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSektor.Location = New System.Drawing.Point(47, 0)
        Me.lblSektor.Name = "lblSektor"
        Me.lblSektor.Size = New System.Drawing.Size(82, 44)
        Me.lblSektor.TabIndex = 2
        Me.lblSektor.Text = "1/1"
        Me.lblSektor.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCxtmenu
        '
        Me.lblCxtmenu.AutoSize = True
        Me.lblCxtmenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCxtmenu.Location = New System.Drawing.Point(460, 0)
        Me.lblCxtmenu.Name = "lblCxtmenu"
        Me.lblCxtmenu.Size = New System.Drawing.Size(49, 44)
        Me.lblCxtmenu.TabIndex = 3
        Me.lblCxtmenu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCol4
        '
        Me.lblCol4.BackColor = System.Drawing.Color.Transparent
        Me.lblCol4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCol4.Location = New System.Drawing.Point(3, 0)
        Me.lblCol4.Name = "lblCol4"
        Me.lblCol4.Size = New System.Drawing.Size(251, 25)
        Me.lblCol4.TabIndex = 4
        Me.lblCol4.Text = "Stoptime"
        Me.lblCol4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCol5
        '
        Me.lblCol5.AutoSize = True
        Me.lblCol5.BackColor = System.Drawing.Color.Transparent
        Me.lblCol5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCol5.Location = New System.Drawing.Point(260, 0)
        Me.lblCol5.Name = "lblCol5"
        Me.lblCol5.Size = New System.Drawing.Size(252, 25)
        Me.lblCol5.TabIndex = 7
        Me.lblCol5.Text = "Difference"
        Me.lblCol5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.lblCol5, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.lblCol4, 0, 0)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(3, 133)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 1
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(515, 25)
        Me.TableLayoutPanel4.TabIndex = 8
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TableLayoutPanel5.ColumnCount = 3
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel5.Controls.Add(Me.lblCol3, 2, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblCol2, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.lblCol1, 0, 0)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(3, 51)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 1
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(515, 25)
        Me.TableLayoutPanel5.TabIndex = 9
        '
        'lblCol3
        '
        Me.lblCol3.BackColor = System.Drawing.Color.Transparent
        Me.lblCol3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCol3.Location = New System.Drawing.Point(345, 0)
        Me.lblCol3.Name = "lblCol3"
        Me.lblCol3.Size = New System.Drawing.Size(167, 25)
        Me.lblCol3.TabIndex = 8
        Me.lblCol3.Text = "Ideal time"
        Me.lblCol3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCol2
        '
        Me.lblCol2.BackColor = System.Drawing.Color.Transparent
        Me.lblCol2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCol2.Location = New System.Drawing.Point(174, 0)
        Me.lblCol2.Name = "lblCol2"
        Me.lblCol2.Size = New System.Drawing.Size(165, 25)
        Me.lblCol2.TabIndex = 7
        Me.lblCol2.Text = "Target time"
        Me.lblCol2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCol1
        '
        Me.lblCol1.BackColor = System.Drawing.Color.Transparent
        Me.lblCol1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblCol1.Location = New System.Drawing.Point(3, 0)
        Me.lblCol1.Name = "lblCol1"
        Me.lblCol1.Size = New System.Drawing.Size(165, 25)
        Me.lblCol1.TabIndex = 6
        Me.lblCol1.Text = "Starttime"
        Me.lblCol1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'layItemExtra
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.BackColor = System.Drawing.Color.White
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel5)
        Me.Controls.Add(Me.TableLayoutPanel4)
        Me.Controls.Add(Me.TableLayoutPanel3)
        Me.Controls.Add(Me.TableLayoutPanel2)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "layItemExtra"
        Me.Size = New System.Drawing.Size(523, 210)
        CType(Me.imgActiv, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel3.ResumeLayout(False)
        Me.TableLayoutPanel3.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents imgActiv As PictureBox
    Friend WithEvents lblNumber As Label
    Friend WithEvents lblStarttime As Label
    Friend WithEvents lblTargetTime As Label
    Friend WithEvents lblIdealTime As Label
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents lblStoptime As Label
    Friend WithEvents lblDifference As Label
    Friend WithEvents TableLayoutPanel3 As TableLayoutPanel
    Friend WithEvents lblSektor As Label
    Friend WithEvents lblCxtmenu As Label
    Friend WithEvents lblCol4 As Label
    Friend WithEvents lblCol5 As Label
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents TableLayoutPanel5 As TableLayoutPanel
    Friend WithEvents lblCol3 As Label
    Friend WithEvents lblCol2 As Label
    Friend WithEvents lblCol1 As Label
End Class
