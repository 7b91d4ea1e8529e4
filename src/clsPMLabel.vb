''' <summary>
''' Read-only row: a title and an optional summary, with no key and no saving. It only follows its
''' dependency.
''' </summary>
Public Class clsPMLabel
    Public pnl As Panel
    Public lblTitel As Label
    Public lblSummary As Label
    Private strDipendency As String
    Private strDipendencyValue As String
    Private blDipendencyValueIsTrue As Boolean
    Public Sub Initialize(Titel As String, Summary As String, DipendencyKey As String, DipendencyValue As String, DipendencyValueIsTrue As Boolean)
        pnl = New Panel
        pnl.BackColor = Color.White

        ' lblSummary stays Nothing when Summary is empty, which is why Height tests
        ' Controls.Contains rather than the field.
        Me.lblTitel = ItemValue1(Titel)
        If Summary.Length > 0 Then
            Me.lblSummary = ItemValue2(Summary)
        End If


        strDipendency = DipendencyKey
        strDipendencyValue = DipendencyValue
        blDipendencyValueIsTrue = DipendencyValueIsTrue
        Dim mPreference As New Preference
        mPreference.cls = Me
        mPreference.DipendencyKey = DipendencyKey
        lstPreference.Add(mPreference)

        'Einsetzen in pnl
        pnl.Controls.Add(lblTitel)
        lblTitel.Location = New Point(5, 0)
        lblTitel.Width = MaxWidth
        lblTitel.Height = intTitel

        If Summary.Length > 0 Then
            pnl.Controls.Add(lblSummary)
            lblSummary.Location = New Point(5, lblTitel.Height)
            lblSummary.Width = MaxWidth
            lblSummary.Height = intValue
            ' Replaces the fixed intValue height with the measured height of the wrapped text at
            ' MaxWidth.
            lblSummary.Height = LebelHeight(lblSummary, lblSummary.Text, lblSummary.Width)
        End If

        If Not DipendencyKey = "" Then StatusChanged()

    End Sub

    ''' <summary>
    ''' Same rule as the other blocks: a boolean dependency when no value is given, otherwise string
    ''' equality compared with blDipendencyValueIsTrue.
    ''' </summary>
    Public Sub StatusChanged()
        If strDipendencyValue = "" Then
            If manager.GetBoolean(strDipendency) Then
                pnl.Enabled = True
            Else
                pnl.Enabled = False
            End If
        Else
            If ((strDipendencyValue = manager.GetString(strDipendency)) = blDipendencyValueIsTrue) Then
                pnl.Enabled = True
            Else
                pnl.Enabled = False
            End If
        End If
    End Sub

    Public Function Height() As Integer
        If pnl.Controls.Contains(lblSummary) Then
            ' The 5 is bottom padding. Example: a title of 24 and a summary of 40 give 69.
            Return lblTitel.Height + lblSummary.Height + 5
        Else
            Return lblTitel.Height + 5
        End If
    End Function
    Public Sub setEnabled(Enabled As Boolean)
        pnl.Enabled = Enabled
    End Sub
End Class
