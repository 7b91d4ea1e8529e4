<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmShowSavedLaps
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
        Me.ToolBar1 = New clsToolBar()
        Me.clvSavedLaps = New C4Timekeeper.CustomListView()
        Me.pnlStatusleiste = New System.Windows.Forms.Panel()
        Me.btnDeletAll = New System.Windows.Forms.Button()
        Me.cxtMenu = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripEdit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSend = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripDelete = New System.Windows.Forms.ToolStripMenuItem()
        Me.pnlStatusleiste.SuspendLayout()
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
        Me.ToolBar1.SubTitel = ""
        Me.ToolBar1.SubTitelColor = System.Drawing.Color.FromArgb(CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer), CType(CType(211, Byte), Integer))
        Me.ToolBar1.TabIndex = 8
        Me.ToolBar1.Titel = ""
        Me.ToolBar1.TitelColor = System.Drawing.Color.White
        Me.ToolBar1.UpIndicator = clsToolBar.IndicatorType.Indicator_Back
        '
        'clvSavedLaps
        '
        Me.clvSavedLaps.BackColor = System.Drawing.SystemColors.Control
        Me.clvSavedLaps.Location = New System.Drawing.Point(0, 60)
        Me.clvSavedLaps.Name = "clvSavedLaps"
        Me.clvSavedLaps.Size = New System.Drawing.Size(438, 575)
        Me.clvSavedLaps.TabIndex = 9
        Me.clvSavedLaps.VerticalScrollValue = 0
        '
        'pnlStatusleiste
        '
        Me.pnlStatusleiste.BackColor = System.Drawing.Color.SteelBlue
        Me.pnlStatusleiste.Controls.Add(Me.btnDeletAll)
        Me.pnlStatusleiste.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlStatusleiste.Location = New System.Drawing.Point(0, 636)
        Me.pnlStatusleiste.Name = "pnlStatusleiste"
        Me.pnlStatusleiste.Size = New System.Drawing.Size(438, 60)
        Me.pnlStatusleiste.TabIndex = 10
        '
        'btnDeletAll
        '
        Me.btnDeletAll.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right, System.Windows.Forms.AnchorStyles)
        Me.btnDeletAll.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnDeletAll.Location = New System.Drawing.Point(148, 10)
        Me.btnDeletAll.Name = "btnDeletAll"
        Me.btnDeletAll.Size = New System.Drawing.Size(132, 41)
        Me.btnDeletAll.TabIndex = 0
        Me.btnDeletAll.Text = "Button1"
        Me.btnDeletAll.UseVisualStyleBackColor = True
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
        'frmShowSavedLaps
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(438, 696)
        Me.Controls.Add(Me.ToolBar1)
        Me.Controls.Add(Me.clvSavedLaps)
        Me.Controls.Add(Me.pnlStatusleiste)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShowSavedLaps"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "frmShowSavedLaps"
        Me.pnlStatusleiste.ResumeLayout(False)
        Me.cxtMenu.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents ToolBar1 As clsToolBar
    Friend WithEvents clvSavedLaps As C4Timekeeper.CustomListView
    Friend WithEvents pnlStatusleiste As Panel
    Friend WithEvents btnDeletAll As Button
    Friend WithEvents cxtMenu As ContextMenuStrip
    Friend WithEvents ToolStripEdit As ToolStripMenuItem
    Friend WithEvents ToolStripSend As ToolStripMenuItem
    Friend WithEvents ToolStripDelete As ToolStripMenuItem
End Class
