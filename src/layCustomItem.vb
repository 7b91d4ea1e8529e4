''' <summary>
''' Entry with title, summary, value and an icon; its height grows with the wrapped summary.
''' </summary>
Public Class layCustomItem
    Public Sub New()
        InitializeComponent()
        ' The icon is a glyph drawn in this font, so img stays a Label.
        img.Font = CreateFontAwesome(26)
        img.AutoSize = True
        img.Text = ""
        img.ForeColor = Color.Black
        img.UseCompatibleTextRendering = True
        Height = lblTitel.Height + lblSummary.Height + lblValue.Height

    End Sub
    Private Sub layCustomItem_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        ' Centre the icon vertically; assigning to Top rounds the halved gap to an Integer.
        img.Top = (Me.Height - img.Height) / 2
    End Sub
    Public Function getHeight() As Integer
        ' An empty summary adds no row height.
        If lblSummary.Text.Length = 0 Then
            getHeight = lblTitel.Height + lblValue.Height
        Else
            ' The wrap width shrinks by the same factor the title has grown.
            getHeight = lblTitel.Height + LebelHeight(lblSummary, lblSummary.Text, IconLeft / getProzent()) + lblValue.Height
        End If

    End Function
    ''' <summary>
    '''  Berechnung der Höhe eines Labels
    ''' </summary>
    ''' <param name="Label1">Label</param>
    ''' <param name="Text">Text</param>
    ''' <param name="Width">Breite</param>
    Private Function LebelHeight(Label1 As Label, Text As String, Width As Integer) As Integer

        'returned Wert
        LebelHeight = 0
        'ermitteln der Höhe einer Zeile
        Dim ZeilenHöhe As Integer = intValue * lblTitel.Height / intTitel 'Zeilenhöhe
        'Umfang
        Using gr As Graphics = Label1.CreateGraphics()
            Dim TextGröße As SizeF
            TextGröße = gr.MeasureString(Text, Label1.Font, Width)
            ' Lines of ZeilenHöhe needed to hold the text; a partly filled last line counts.
            Dim x As Integer = Math.Ceiling(TextGröße.Height / ZeilenHöhe)
            If x >= 1 Then LebelHeight = ZeilenHöhe * x
        End Using

        Return Math.Max(ZeilenHöhe, LebelHeight)
    End Function

    Private Function getProzent() As Double
        ' Equals lblTitel.Height / intTitel, the title's scale factor.
        Return 1 + (lblTitel.Height - intTitel) / intTitel
    End Function
End Class
