''' <summary>
''' Sets up a panel whose context and delete buttons show icon-font glyphs, then on load enlarges
''' the race-name text box font by mAllg.Scale.
''' </summary>
Public Class PanelWatch


    Sub New()
        InitializeComponent()
        ' Speziellen normalen Button zum context Button machen, kein "CustomButton 
        btnContextMenu.Font = CreateFontAwesome(14)
        btnContextMenu.Text = ChrW(&HF142)
        btnContextMenu.TextAlign = ContentAlignment.MiddleCenter
        btnContextMenu.UseCompatibleTextRendering = True

        btnDelete.Font = CreateFontAwesome(14)
        btnDelete.Text = ChrW(&HF014)
        btnDelete.TextAlign = ContentAlignment.MiddleCenter
        btnDelete.UseCompatibleTextRendering = True

        tbtn.AddText2(ChrW(&HE148), ChrW(&HE15D), True)
    End Sub


    Private Sub PanelWatch_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Font.Size is read-only, so a new Font is built in the same family; for example, 10
        ' points with Scale 1.5 becomes 15 points.
        txtRaceName.Font = New Drawing.Font(txtRaceName.Font.FontFamily, txtRaceName.Font.Size * mAllg.Scale)
    End Sub
End Class
