<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class clsRestoreProdukt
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
        Me.lblInfoSelect = New System.Windows.Forms.Label()
        Me.txtLizenzkey = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        '
        'lblInfoSelect
        '
        Me.lblInfoSelect.Dock = System.Windows.Forms.DockStyle.Top
        Me.lblInfoSelect.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblInfoSelect.Location = New System.Drawing.Point(10, 10)
        Me.lblInfoSelect.Name = "lblInfoSelect"
        Me.lblInfoSelect.Size = New System.Drawing.Size(410, 80)
        Me.lblInfoSelect.TabIndex = 0
        Me.lblInfoSelect.Text = "Info"
        '
        'txtLizenzkey
        '
        Me.txtLizenzkey.Dock = System.Windows.Forms.DockStyle.Top
        Me.txtLizenzkey.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLizenzkey.Location = New System.Drawing.Point(10, 90)
        Me.txtLizenzkey.Name = "txtLizenzkey"
        Me.txtLizenzkey.Size = New System.Drawing.Size(410, 29)
        Me.txtLizenzkey.TabIndex = 1
        '
        'clsRestoreProdukt
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.txtLizenzkey)
        Me.Controls.Add(Me.lblInfoSelect)
        Me.Name = "clsRestoreProdukt"
        Me.Padding = New System.Windows.Forms.Padding(10)
        Me.Size = New System.Drawing.Size(430, 200)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lblInfoSelect As Label
    Friend WithEvents txtLizenzkey As TextBox
End Class
