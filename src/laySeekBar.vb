''' <summary>
''' The same self-sizing layout as the radio-button control, but with a value label in place of the
''' button panel and a row height of intValue + 5. The constructor styles the icon label and sets a
''' starting height, and the Resize handler keeps the icon centred. getHeight adds the title, the
''' measured summary and the value label, using LebelHeight for wrapped text at a width of IconLeft
''' divided by getProzent.
''' </summary>
Public Class laySeekBar

    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        img.Font = CustomFont.CreateFontAwesome(26)
        img.AutoSize = True
        img.Text = ""
        img.ForeColor = Color.Black
        img.UseCompatibleTextRendering = True
        Me.Height = lblTitel.Height + lblSummary.Height + lblValue.Height

    End Sub


    'Icon zentrieren
    Private Sub laySeekBar_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        img.Top = (Me.Height - img.Height) / 2

    End Sub

    Public Function getHeight() As Integer

        ' An empty summary adds no height at all.
        If lblSummary.Text.Length = 0 Then
            Return lblTitel.Height + lblValue.Height
        Else
            Return lblTitel.Height + LebelHeight(lblSummary, lblSummary.Text, mPMAllg.IconLeft / getProzent) + lblValue.Height
        End If

    End Function

    Private Function LebelHeight(Label1 As Label, Text As String, Width As Integer) As Integer
        Dim sngReturn As Integer = 0
        ' A row is intValue + 5 = 27 scaled by the title: with a 48 px title, 27*48/32 = 40.5,
        ' which rounds to even, giving 40.
        Dim Value As Integer = (mPMAllg.intValue + 5) * lblTitel.Height / mPMAllg.intTitel
        Dim chsize As SizeF
        Dim a As Integer

        Using g As Graphics = Label1.CreateGraphics
            chsize = g.MeasureString(Text, Label1.Font, Width)
            ' A 60 px measurement gives 60/27 ≈ 2.22, plus 0.5 = 2.72, converted to 3, so the
            ' result is 120.
            a = chsize.Height / (mPMAllg.intValue + 5) + 0.5
            If a >= 1 Then
                sngReturn = Value * a
            End If
        End Using

        Return Math.Max(Value, sngReturn)

    End Function

    Private Function getProzent() As Double
        ' A 48 px title gives a ratio of 1.5.
        Return 1 + (lblTitel.Height - mPMAllg.intTitel) / mPMAllg.intTitel
    End Function


End Class
