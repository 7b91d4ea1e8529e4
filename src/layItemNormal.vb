Public Class layItemNormal
    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        lblEdit.Font = CustomFont.CreateFontAwesome(22)
        ' This code point shows as an icon only in the Font Awesome font assigned on the line
        ' above.
        lblEdit.Text = ChrW(&HF044)
        lblEdit.UseCompatibleTextRendering = True

        lblDelete.Font = CustomFont.CreateFontAwesome(22)
        lblDelete.Text = ChrW(&HF014)
        lblDelete.UseCompatibleTextRendering = True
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
