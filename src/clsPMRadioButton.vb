''' <summary>
''' Radio-button row: the stored value is the text of the checked button. The list must hold at
''' least one entry.
''' </summary>
Public Class clsPMRadioButton
    Public pnl As Panel
    Public lblTitel As Label
    Public lst1 As List(Of String)
    Private strKey As String
    Private strDipendency As String
    Private strDipendencyValue As String
    Private blDipendencyValueIsTrue As Boolean
    Private intRbtnHeight As Integer
    Private rbtn() As RadioButton
    Private strValue As String
    Private Item As layRadioButton
    Public Sub Initialize(key As String, Titel As String, DefaultValue As String, DipendencyKey As String, DipendencyValue As String, DipendencyValueIsTrue As Boolean, lst As List(Of String))
        pnl = New Panel
        pnl.BackColor = Color.White

        Item = New layRadioButton
        Item.Dock = DockStyle.Fill
        pnl.Height = Item.Height
        pnl.Controls.Add(Item)

        lst1 = lst
        strKey = key
        Item.lblTitel.Text = Titel

        strDipendency = DipendencyKey
        strDipendencyValue = DipendencyValue
        blDipendencyValueIsTrue = DipendencyValueIsTrue
        Dim mPreference As New Preference
        mPreference.cls = Me
        mPreference.DipendencyKey = DipendencyKey
        lstPreference.Add(mPreference)

        ' The default is applied first so that a non-empty stored value overrides it.
        If DefaultValue <> "" Then strValue = DefaultValue

        If manager.GetString(key) <> "" Then strValue = manager.GetString(key)

        Dim intRester As Integer

        Dim rbtn(lst1.Count - 1) As RadioButton

        'wenn pnlRbtn.controls.clear() dann must Höhe von pnlRbtn auch angepasst werden

        For i = 0 To lst1.Count - 1

            rbtn(i) = New RadioButton
            rbtn(i).Text = lst1(i)
            rbtn(i).Tag = i

            rbtn(i).Font = New Font(rbtn(i).Font.FontFamily, 12)

            ' Buttons sit in two columns: even indexes on the left, odd on the right. Each even
            ' index after 0 starts a new row one title-height lower and grows pnlRbtn. Example: 5
            ' items give rows 0, h and 2h, and pnlRbtn grows by 2h.
            intRester = i Mod 2
            If i > 0 And intRester = 0 Then
                intRbtnHeight += Item.lblTitel.Height
                Item.pnlRbtn.Height += Item.lblTitel.Height
            End If
            Item.pnlRbtn.Controls.Add(rbtn(i))
            ' The column x is 0 or IconLeft/2, and each button is IconLeft/2 wide. Example:
            ' IconLeft 300 puts the columns at 0 and 150.
            rbtn(i).Location = New Point(CInt(intRester * IconLeft / 2), intRbtnHeight)
            rbtn(i).Width = CInt(IconLeft / 2)
            rbtn(i).Height = Item.lblTitel.Height
            ' Handlers are attached before the initial check below. Checking a button therefore
            ' already saves its text and notifies dependents.
            AddHandler rbtn(i).CheckedChanged, AddressOf rbtn_CheckedChanged
        Next

        If Not DipendencyKey = "" Then StatusChanged()
        ' A stored value missing from the list falls back to the first button, and that choice is
        ' then written over the stored value.
        If lst1.IndexOf(strValue) > -1 Then
            rbtn(lst1.IndexOf(strValue)).Checked = True
        Else
            rbtn(0).Checked = True
        End If
    End Sub
    ''' <summary>
    ''' Runs on every Checked change, including for the button being unchecked. It saves the
    ''' sender's text without looking at its Checked state.
    ''' </summary>
    Private Sub rbtn_CheckedChanged(sender As Object, e As EventArgs)
        Dim mRadioButton As RadioButton = CType(sender, RadioButton)
        manager.SetString(strKey, mRadioButton.Text)
        DipendencyKeyChanged(strKey)
    End Sub
    ''' <summary>
    ''' Enabled by a boolean dependency when no value is given, otherwise by string equality
    ''' compared with blDipendencyValueIsTrue.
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
        Return Item.getHeight

    End Function
End Class
