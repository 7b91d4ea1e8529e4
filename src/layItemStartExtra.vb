''' <summary>
''' A row of the extra start table. Its labels sit in TableLayoutPanel1, so a handler finds the row
''' as sender.Parent.Parent. btnStartTime and btnTargetTime carry their own names as Tag, which
''' picks the time to edit.
''' </summary>
Public Class layItemStartExtra
    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        lblEdit.Font = CustomFont.CreateFontAwesome(22)
        ' These code points show as icons only in the Font Awesome font assigned above.
        lblEdit.Text = ChrW(&HF044) 'pencil-square-o
        lblEdit.UseCompatibleTextRendering = True

        lblMenu.Font = CustomFont.CreateFontAwesome(22)
        lblMenu.Text = ChrW(&HF142) 'ellipsis-v
        lblMenu.UseCompatibleTextRendering = True
    End Sub

    Property color As Color
        Get
            Return Me.BackColor
        End Get
        Set(value As Color)
            Me.BackColor = value
        End Set
    End Property

End Class
