''' <summary>
''' A user control that shows a title, an optional summary and a radio-button panel beside an icon,
''' and sizes itself from these parts. The constructor styles the icon label and sets a starting
''' height, and the Resize handler keeps the icon centred vertically. getHeight works out the height
''' the control needs, measuring wrapped summary text through LebelHeight with mPMAllg.IconLeft
''' divided by the title scale from getProzent.
''' </summary>
Public Class layRadioButton
    Private rbtn() As RadioButton

    Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        img.Font = CustomFont.CreateFontAwesome(26)
        img.AutoSize = True
        img.Text = ""
        img.ForeColor = Color.Black
        img.UseCompatibleTextRendering = True
        Me.Height = lblTitel.Height + lblSummary.Height + pnlRbtn.Height

    End Sub

    'Icon zentrieren
    Private Sub layRadioButton_Resize(sender As Object, e As EventArgs) Handles Me.Resize

        ' Integer assignment rounds the half-difference; an icon taller than the control gets a
        ' negative top.
        img.Top = (Me.Height - img.Height) / 2

    End Sub

    Public Function getHeight() As Integer

        ' An empty summary adds no height; any other summary adds at least one scaled row.
        If lblSummary.Text.Length = 0 Then
            Return lblTitel.Height + pnlRbtn.Height
        Else
            Return lblTitel.Height + LebelHeight(lblSummary, lblSummary.Text, mPMAllg.IconLeft / getProzent) + pnlRbtn.Height
        End If

    End Function

    Private Function LebelHeight(Label1 As Label, Text As String, Width As Integer) As Integer
        Dim sngReturn As Integer = 0
        ' One row scaled like the title: with intValue 22, intTitel 32 and a 48 px title, 22*48/32
        ' = 33.
        Dim Value As Integer = mPMAllg.intValue * lblTitel.Height / mPMAllg.intTitel
        Dim chsize As SizeF
        Dim a As Integer

        Using g As Graphics = Label1.CreateGraphics
            chsize = g.MeasureString(Text, Label1.Font, Width)
            ' Rows are counted against the unscaled row height: a 50 px measurement gives 50/22 ≈
            ' 2.27, plus 0.5 = 2.77, converted to 3, so the result is 99.
            a = chsize.Height / mPMAllg.intValue + 0.5
            If a >= 1 Then
                sngReturn = Value * a
            End If
        End Using

        Return Math.Max(Value, sngReturn)

    End Function

    Private Function getProzent() As Double
        ' A 48 px title gives 1 + 16/32 = 1.5.
        Return 1 + (lblTitel.Height - mPMAllg.intTitel) / mPMAllg.intTitel
    End Function


End Class
