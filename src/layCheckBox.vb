''' <summary>
''' Entry with title, summary, value and a checkbox; its height grows with the wrapped summary.
''' </summary>
Public Class layCheckBox
    Public Sub New()

        InitializeComponent()
        ' Start at the sum of the three row heights; getHeight gives the wrapped height.
        Height = lblTitel.Height + lblSummary.Height + lblValue.Height

    End Sub
    Private Sub layCheckBox_Resize(sender As System.Object, e As System.EventArgs) Handles Me.Resize
        cbx.Top = (Me.Height - cbx.Height) / 2
    End Sub
    Public Function getHeight() As Integer
        If lblSummary.Text.Length = 0 Then
            getHeight = lblTitel.Height + lblValue.Height
        Else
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

        ' Never less than one line, even for text that measures to nothing.
        Return Math.Max(ZeilenHöhe, LebelHeight)
    End Function
    Private Function getProzent() As Double
        ' Equals lblTitel.Height / intTitel, e.g. a title twice intTitel gives 2.0.
        Return 1 + (lblTitel.Height - intTitel) / intTitel
    End Function
End Class
