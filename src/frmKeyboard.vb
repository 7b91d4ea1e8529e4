Imports System.Globalization

''' <summary>
''' Time entry for touch screens. The display shows hh:mm:ss; each digit key pushes a digit in from
''' the right, so six keys give a whole time (1 0 1 5 3 0 gives 10:15:30). OK takes only a time
''' from 00:00:00 to 23:59:59; other text is refused with a toast and the dialog stays open.
''' </summary>
Public Class frmKeyboard

    Private lngValue As Long
    Private intInputtyp As Integer

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()-Aufruf hinzu.
        btnCancel.Text = language.Value("strCancel")
        Me.Text = My.Application.Info.ProductName
    End Sub

    ''' <summary>
    ''' 0 enters a clock time, 6 a duration and shows cbxTimerfromStart.
    ''' </summary>
    Public Property Inputtyp As Integer
        Get
            Return intInputtyp
        End Get
        Set(value As Integer)
            intInputtyp = value
            cbxTimerfromStart.Visible = (value = 6)
        End Set
    End Property

    ''' <summary>
    ''' The text of cbxTimerfromStart.
    ''' </summary>
    Public Property TimerfromStart As String
        Get
            Return cbxTimerfromStart.Text
        End Get
        Set(value As String)
            cbxTimerfromStart.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Set with the text to show, such as "10:15:30". Read back as the time last taken with OK, in
    ''' milliseconds since midnight (10:15:30 gives 36930000), the scale of
    ''' getConvertTimeStringToLong.
    ''' </summary>
    Public Property Value As Object
        Get
            Return lngValue
        End Get
        Set(value As Object)
            lblDisplay.Text = value
        End Set
    End Property

    Private Sub btnDigit_Click(sender As Object, e As EventArgs) Handles btn0.Click, btn1.Click, btn2.Click, btn3.Click, btn4.Click, btn5.Click, btn6.Click, btn7.Click, btn8.Click, btn9.Click
        ShowDigits(lblDisplay.Text.Replace(":", "") & CType(sender, Button).Text)
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        Dim Digits As String = lblDisplay.Text.Replace(":", "")
        ShowDigits("0" & Digits.Substring(0, Math.Max(0, Digits.Length - 1)))
    End Sub

    Private Sub btnClear_Click(sender As Object, e As EventArgs) Handles btnClear.Click
        ShowDigits("")
    End Sub

    ''' <summary>
    ''' Shows the last six digits as hh:mm:ss, padded with zeros on the left.
    ''' </summary>
    Private Sub ShowDigits(ByVal Digits As String)
        Digits = Strings.Right("000000" & Digits, 6)
        lblDisplay.Text = Digits.Substring(0, 2) & ":" & Digits.Substring(2, 2) & ":" & Digits.Substring(4, 2)
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim Time As TimeSpan
        If TimeSpan.TryParseExact(lblDisplay.Text, "hh\:mm\:ss", CultureInfo.InvariantCulture, Time) Then
            lngValue = Time.TotalMilliseconds
            Me.DialogResult = DialogResult.OK
        Else
            Dim Toast As New ToastMessageShow(language.Value("InputErrors"), "")
            Toast.Show()
        End If
    End Sub

End Class
