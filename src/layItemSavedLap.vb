Public Class layItemSavedLap
    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.

        lblOpen.Font = CustomFont.CreateFontAwesome(22)
        ' This code point draws as an icon only with the Font Awesome font.
        lblOpen.Text = ChrW(&HF115)
        lblOpen.UseCompatibleTextRendering = True

        lblMenu.Font = CustomFont.CreateFontAwesome(22)
        lblMenu.Text = ChrW(&HF142)
        lblMenu.UseCompatibleTextRendering = True

    End Sub

End Class
