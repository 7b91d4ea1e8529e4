<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class layItemStartExtra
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.lblEdit = New System.Windows.Forms.Label()
        Me.lblNumber = New System.Windows.Forms.Label()
        Me.btnStartTime = New System.Windows.Forms.Label()
        Me.btnTargetTime = New System.Windows.Forms.Label()
        Me.lblMenu = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.ColumnCount = 5
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 58.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 80.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 120.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.lblEdit, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblNumber, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnStartTime, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.btnTargetTime, 3, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblMenu, 4, 0)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(426, 48)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'lblEdit
        '
        Me.lblEdit.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblEdit.Location = New System.Drawing.Point(3, 0)
        Me.lblEdit.Name = "lblEdit"
        Me.lblEdit.Size = New System.Drawing.Size(52, 48)
        Me.lblEdit.TabIndex = 0
        Me.lblEdit.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblNumber
        '
        Me.lblNumber.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumber.Location = New System.Drawing.Point(61, 0)
        Me.lblNumber.Name = "lblNumber"
        Me.lblNumber.Size = New System.Drawing.Size(74, 48)
        Me.lblNumber.TabIndex = 1
        Me.lblNumber.Text = "1"
        Me.lblNumber.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnStartTime
        '
        Me.btnStartTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.btnStartTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnStartTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnStartTime.Location = New System.Drawing.Point(141, 3)
        Me.btnStartTime.Margin = New System.Windows.Forms.Padding(3)
        Me.btnStartTime.Name = "btnStartTime"
        Me.btnStartTime.Size = New System.Drawing.Size(114, 42)
        Me.btnStartTime.TabIndex = 2
        Me.btnStartTime.Tag = "btnStartTime"
        Me.btnStartTime.Text = "00:00:00"
        Me.btnStartTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'btnTargetTime
        '
        Me.btnTargetTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.btnTargetTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.btnTargetTime.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnTargetTime.Location = New System.Drawing.Point(261, 3)
        Me.btnTargetTime.Margin = New System.Windows.Forms.Padding(3)
        Me.btnTargetTime.Name = "btnTargetTime"
        Me.btnTargetTime.Size = New System.Drawing.Size(114, 42)
        Me.btnTargetTime.TabIndex = 3
        Me.btnTargetTime.Tag = "btnTargetTime"
        Me.btnTargetTime.Text = "00:00:00"
        Me.btnTargetTime.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblMenu
        '
        Me.lblMenu.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMenu.Location = New System.Drawing.Point(381, 0)
        Me.lblMenu.Name = "lblMenu"
        Me.lblMenu.Size = New System.Drawing.Size(42, 48)
        Me.lblMenu.TabIndex = 4
        Me.lblMenu.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'layItemStartExtra
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "layItemStartExtra"
        Me.Size = New System.Drawing.Size(428, 50)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents lblEdit As Label
    Friend WithEvents lblNumber As Label
    Friend WithEvents btnStartTime As Label
    Friend WithEvents btnTargetTime As Label
    Friend WithEvents lblMenu As Label
End Class
