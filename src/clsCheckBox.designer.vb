<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class clsCheckBox
    Inherits System.Windows.Forms.UserControl

    'UserControl überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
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
        cbx = New CheckBox()
        Me.SuspendLayout()
        ' 
        ' cbx
        ' 
        cbx.Appearance = Appearance.Button
        cbx.AutoSize = True
        cbx.Dock = DockStyle.Fill
        cbx.Location = New Point(0, 0)
        cbx.Name = "cbx"
        cbx.Size = New Size(42, 42)
        cbx.TabIndex = 0
        cbx.TextAlign = ContentAlignment.MiddleCenter
        cbx.UseVisualStyleBackColor = True
        ' 
        ' clsCheckBox
        ' 
        AutoScaleDimensions = New SizeF(96F, 96F)
        AutoScaleMode = AutoScaleMode.Dpi
        AutoSize = True
        Controls.Add(cbx)
        Name = "clsCheckBox"
        Size = New Size(42, 42)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Friend WithEvents cbx As CheckBox
End Class
