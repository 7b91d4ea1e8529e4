<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmPreferenceScreen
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
        Me.ToolBar1 = New C4Timekeeper.clsToolBar()
        Me.pnlScroll = New System.Windows.Forms.Panel()
        Me.SuspendLayout()
        '
        'ToolBar1
        '
        Me.ToolBar1.BackColor = System.Drawing.Color.FromArgb(CType(CType(96, Byte), Integer), CType(CType(125, Byte), Integer), CType(CType(139, Byte), Integer))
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
        Me.ToolBar1.Titel = ""
        Me.ToolBar1.TitelColor = System.Drawing.Color.White
        Me.ToolBar1.UpIndicator = C4Timekeeper.clsToolBar.IndicatorType.Indicator_Back
        '
        'pnlScroll
        '
        Me.pnlScroll.AutoScroll = True
        Me.pnlScroll.BackColor = System.Drawing.Color.White
        Me.pnlScroll.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlScroll.Location = New System.Drawing.Point(0, 60)
        Me.pnlScroll.Name = "pnlScroll"
        Me.pnlScroll.Size = New System.Drawing.Size(438, 636)
        Me.pnlScroll.TabIndex = 1
        '
        'frmPreferenceScreen
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(438, 696)
        Me.Controls.Add(Me.pnlScroll)
        Me.Controls.Add(Me.ToolBar1)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPreferenceScreen"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmPreferenceScreen"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents ToolBar1 As clsToolBar
    Friend WithEvents pnlScroll As Panel
End Class
