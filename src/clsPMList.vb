''' <summary>
''' Shows one choice-list setting as a row of hand-placed labels plus an icon, with every part
''' opening a combo-box dialog when clicked. Initialize builds and positions the controls, registers
''' the row in lstPreference and loads the stored value through manager. A confirmed choice is saved
''' under strKey and announced through DipendencyKeyChanged. StatusChanged uses the same dependency
''' rule as the text row. The panel's height is not set here; Height() computes it from the label
''' heights.
''' </summary>
Public Class clsPMList
    Public pnl As Panel
    Public lblTitel As Label
    Public lblSummary As Label
    Public lblValue As Label
    Public lst1 As New List(Of String)
    Private img As Label
    Private strKey As String
    Private strDipendency As String
    Private strDipendencyValue As String
    Private blDipendencyValueIsTrue As Boolean
    Public Sub Initialize(key As String, Titel As String, Summary As String, Defaultvalue As String, DipendencyKey As String, DipendencyValue As String, DipendencyValueIsTrue As Boolean, lst As List(Of String))
        pnl = New Panel
        pnl.BackColor = Color.White

        img = New Label
        img.TextAlign = ContentAlignment.MiddleCenter
        img.Font = CustomFont.CreateFontAwesome(28)
        img.AutoSize = False
        img.Text = ChrW(&HF01A)
        img.ForeColor = Color.Black
        img.UseCompatibleTextRendering = True

        lst1 = ConvertListToSting(lst)
        strKey = key

        Me.lblTitel = ItemValue1(Titel)
        If Summary.Length > 0 Then
            Me.lblSummary = ItemValue2(Summary)
        End If
        ' The first entry of the converted list is the initial value, so that list needs at least
        ' one entry. A default or stored value replaces it below.
        Me.lblValue = ItemValue2(lst1(0))

        strDipendency = DipendencyKey
        strDipendencyValue = DipendencyValue
        blDipendencyValueIsTrue = DipendencyValueIsTrue
        Dim mPreference As New Preference
        mPreference.cls = Me
        mPreference.DipendencyKey = DipendencyKey
        lstPreference.Add(mPreference)

        If Defaultvalue <> "" Then lblValue.Text = Defaultvalue

        If manager.GetString(key) <> "" Then lblValue.Text = manager.GetString(key)

        'Einsetzen in pnl
        pnl.Controls.Add(lblTitel)
        lblTitel.Location = New Point(5, 0)
        lblTitel.Width = MaxWidth
        lblTitel.Height = intTitel

        pnl.Controls.Add(lblValue)
        lblValue.Location = New Point(5, lblTitel.Height)
        lblValue.Width = MaxWidth
        lblValue.Height = intValue

        pnl.Controls.Add(img)
        ' The 42-pixel icon is centred vertically in intTotal: with intTotal 61, CInt(19 / 2)
        ' rounds 9.5 to the even 10.
        img.Location = New Point(IconLeft, CInt((intTotal - 42) / 2))
        img.Width = 42
        img.Height = 42

        If Defaultvalue <> "" Then lblValue.Text = Defaultvalue

        If manager.GetString(key) <> "" Then lblValue.Text = manager.GetString(key)

        If Summary.Length > 0 Then
            pnl.Controls.Add(lblSummary)
            lblSummary.Location = New Point(5, lblTitel.Height)
            lblSummary.Width = MaxWidth
            lblSummary.Height = intValue
            ' The summary sits directly under the title, with its height computed by LebelHeight
            ' from its text and width. The value label is then moved below it.
            lblSummary.Height = LebelHeight(lblSummary, lblSummary.Text, lblSummary.Width)
            lblValue.Top = lblTitel.Height + lblSummary.Height
            AddHandler lblSummary.Click, AddressOf pnl_Click
        End If

        If Not DipendencyKey = "" Then StatusChanged()

        AddHandler lblTitel.Click, AddressOf pnl_Click
        AddHandler lblValue.Click, AddressOf pnl_Click
        AddHandler img.Click, AddressOf pnl_Click

        AddHandler pnl.Click, AddressOf pnl_Click
    End Sub
    Private Sub pnl_Click(sender As Object, e As EventArgs)

        Dim mItem As New InputComboBox
        mItem.ItemList = lst1
        mItem.Title = lblTitel.Text
        ' A value not found in the list gives IndexOf's -1 as the preselected index.
        mItem.SelectedIndex = lst1.IndexOf(lblValue.Text)

        If mItem.ShowDialog = DialogResult.OK Then

            lblValue.Text = mItem.SelectedText

            manager.SetString(strKey, lblValue.Text)
            DipendencyKeyChanged(strKey)
        End If
        ' The dialog is disposed explicitly, because a form shown with ShowDialog is only hidden
        ' when it closes.
        mItem.Dispose()

    End Sub
    ''' <summary>
    ''' The rule matches clsPMEditText.StatusChanged: a boolean test when no dependency value is
    ''' given, otherwise string equality compared with blDipendencyValueIsTrue.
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
    ''' <summary>
    ''' The summary counts only once it has been added to the panel, which happens only for a
    ''' non-empty summary. For example, a title of 20, summary of 30 and value of 18 give 20 + 30 +
    ''' 18 + 5 = 73.
    ''' </summary>
    Public Function Height() As Integer
        If pnl.Controls.Contains(lblSummary) Then
            Return lblTitel.Height + lblSummary.Height + lblValue.Height + 5
        Else
            Return lblTitel.Height + lblValue.Height + 5
        End If
    End Function
End Class
