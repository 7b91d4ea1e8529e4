<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class clsBilling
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
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.rbtBillingId1 = New System.Windows.Forms.RadioButton()
        Me.lblInfo1 = New System.Windows.Forms.Label()
        Me.rbtBillingId2 = New System.Windows.Forms.RadioButton()
        Me.lblInfo2 = New System.Windows.Forms.Label()
        Me.rbtBillingId3 = New System.Windows.Forms.RadioButton()
        Me.lblInfo3 = New System.Windows.Forms.Label()
        Me.lblLicenseNote = New System.Windows.Forms.Label()
        Me.txtEMail = New System.Windows.Forms.TextBox()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.rbtBillingId1, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.lblInfo1, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.rbtBillingId2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.lblInfo2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.rbtBillingId3, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.lblInfo3, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.lblLicenseNote, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.txtEMail, 0, 7)
        Me.TableLayoutPanel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(0, 0)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 9
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 60.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 30.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 40.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(620, 400)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'rbtBillingId1
        '
        Me.rbtBillingId1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbtBillingId1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtBillingId1.Location = New System.Drawing.Point(3, 0)
        Me.rbtBillingId1.Name = "rbtBillingId1"
        Me.rbtBillingId1.Size = New System.Drawing.Size(614, 60)
        Me.rbtBillingId1.TabIndex = 0
        Me.rbtBillingId1.UseVisualStyleBackColor = True
        '
        'lblInfo1
        '
        Me.lblInfo1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfo1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo1.Location = New System.Drawing.Point(3, 60)
        Me.lblInfo1.Name = "lblInfo1"
        Me.lblInfo1.Size = New System.Drawing.Size(614, 30)
        Me.lblInfo1.TabIndex = 1
        Me.lblInfo1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbtBillingId2
        '
        Me.rbtBillingId2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbtBillingId2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtBillingId2.Location = New System.Drawing.Point(3, 90)
        Me.rbtBillingId2.Name = "rbtBillingId2"
        Me.rbtBillingId2.Size = New System.Drawing.Size(614, 60)
        Me.rbtBillingId2.TabIndex = 2
        Me.rbtBillingId2.UseVisualStyleBackColor = True
        '
        'lblInfo2
        '
        Me.lblInfo2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfo2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo2.Location = New System.Drawing.Point(3, 150)
        Me.lblInfo2.Name = "lblInfo2"
        Me.lblInfo2.Size = New System.Drawing.Size(614, 30)
        Me.lblInfo2.TabIndex = 3
        Me.lblInfo2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'rbtBillingId3
        '
        Me.rbtBillingId3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.rbtBillingId3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbtBillingId3.Location = New System.Drawing.Point(3, 180)
        Me.rbtBillingId3.Name = "rbtBillingId3"
        Me.rbtBillingId3.Size = New System.Drawing.Size(614, 60)
        Me.rbtBillingId3.TabIndex = 4
        Me.rbtBillingId3.UseVisualStyleBackColor = True
        '
        'lblInfo3
        '
        Me.lblInfo3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblInfo3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfo3.Location = New System.Drawing.Point(3, 240)
        Me.lblInfo3.Name = "lblInfo3"
        Me.lblInfo3.Size = New System.Drawing.Size(614, 30)
        Me.lblInfo3.TabIndex = 5
        Me.lblInfo3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblLicenseNote
        '
        Me.lblLicenseNote.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblLicenseNote.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLicenseNote.Location = New System.Drawing.Point(3, 270)
        Me.lblLicenseNote.Name = "lblLicenseNote"
        Me.lblLicenseNote.Size = New System.Drawing.Size(614, 40)
        Me.lblLicenseNote.TabIndex = 6
        Me.lblLicenseNote.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEMail
        '
        Me.txtEMail.Dock = System.Windows.Forms.DockStyle.Fill
        Me.txtEMail.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEMail.Location = New System.Drawing.Point(3, 310)
        Me.txtEMail.Name = "txtEMail"
        Me.txtEMail.Size = New System.Drawing.Size(614, 35)
        Me.txtEMail.TabIndex = 7
        '
        'clsBilling
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Name = "clsBilling"
        Me.Size = New System.Drawing.Size(620, 400)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents rbtBillingId1 As RadioButton
    Friend WithEvents lblInfo1 As Label
    Friend WithEvents rbtBillingId2 As RadioButton
    Friend WithEvents lblInfo2 As Label
    Friend WithEvents rbtBillingId3 As RadioButton
    Friend WithEvents lblInfo3 As Label
    Friend WithEvents lblLicenseNote As Label
    Friend WithEvents txtEMail As TextBox
End Class
