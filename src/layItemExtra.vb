Public Class layItemExtra
    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        lblCxtmenu.Font = CustomFont.CreateFontAwesome(24)
        ' Glyph only renders correctly with the FontAwesome font set above.
        lblCxtmenu.Text = ChrW(&HF142) 'ellipsis-v
        lblCxtmenu.ForeColor = Color.DodgerBlue
        lblCxtmenu.UseCompatibleTextRendering = True
    End Sub

End Class
