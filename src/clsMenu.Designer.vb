<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class clsMenu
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
        Me.lblMenuTitel = New System.Windows.Forms.Label()
        Me.pnlSeparator = New System.Windows.Forms.Panel()
        Me.clvMenu = New System.Windows.Forms.Panel()
        Me.pnlMenu = New System.Windows.Forms.Panel()
        Me.pnlTitel = New System.Windows.Forms.Panel()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.pnlMenu.SuspendLayout()
        Me.pnlTitel.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMenuTitel
        '
        Me.lblMenuTitel.BackColor = System.Drawing.Color.Transparent
        Me.lblMenuTitel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lblMenuTitel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblMenuTitel.ForeColor = System.Drawing.Color.White
        Me.lblMenuTitel.Location = New System.Drawing.Point(0, 0)
        Me.lblMenuTitel.Name = "lblMenuTitel"
        Me.lblMenuTitel.Padding = New System.Windows.Forms.Padding(5)
        Me.lblMenuTitel.Size = New System.Drawing.Size(340, 90)
        Me.lblMenuTitel.TabIndex = 0
        Me.lblMenuTitel.Text = "@ Velviro-Software" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "www.velviro-software.example"
        Me.lblMenuTitel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'pnlSeparator
        '
        Me.pnlSeparator.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSeparator.BackColor = System.Drawing.SystemColors.ControlLight
        Me.pnlSeparator.Location = New System.Drawing.Point(10, 105)
        Me.pnlSeparator.Name = "pnlSeparator"
        Me.pnlSeparator.Size = New System.Drawing.Size(340, 2)
        Me.pnlSeparator.TabIndex = 1
        '
        'clvMenu
        '
        Me.clvMenu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.clvMenu.AutoScroll = True
        Me.clvMenu.BackColor = System.Drawing.Color.Transparent
        Me.clvMenu.Location = New System.Drawing.Point(10, 110)
        Me.clvMenu.Name = "clvMenu"
        Me.clvMenu.Size = New System.Drawing.Size(340, 447)
        Me.clvMenu.TabIndex = 2
        '
        'pnlMenu
        '
        Me.pnlMenu.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.pnlMenu.Controls.Add(Me.pnlTitel)
        Me.pnlMenu.Controls.Add(Me.clvMenu)
        Me.pnlMenu.Controls.Add(Me.pnlSeparator)
        Me.pnlMenu.Location = New System.Drawing.Point(0, 0)
        Me.pnlMenu.Name = "pnlMenu"
        Me.pnlMenu.Size = New System.Drawing.Size(360, 557)
        Me.pnlMenu.TabIndex = 3
        '
        'pnlTitel
        '
        Me.pnlTitel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlTitel.Controls.Add(Me.lblMenuTitel)
        Me.pnlTitel.Location = New System.Drawing.Point(10, 10)
        Me.pnlTitel.Name = "pnlTitel"
        Me.pnlTitel.Size = New System.Drawing.Size(340, 90)
        Me.pnlTitel.TabIndex = 3
        '
        'Timer1
        '
        Me.Timer1.Interval = 10
        '
        'clsMenu
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.Controls.Add(Me.pnlMenu)
        Me.Name = "clsMenu"
        Me.Size = New System.Drawing.Size(834, 560)
        Me.pnlMenu.ResumeLayout(False)
        Me.pnlTitel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblMenuTitel As Label
    Friend WithEvents pnlSeparator As Panel
    Friend WithEvents clvMenu As Panel
    Friend WithEvents pnlMenu As Panel
    Friend WithEvents pnlTitel As Panel
    Friend WithEvents Timer1 As Timer
End Class
