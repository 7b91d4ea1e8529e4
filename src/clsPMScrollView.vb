''' <summary>
''' List-choice row: the value is picked in an InputListView dialog and saved as text under strKey.
''' </summary>
Public Class clsPMScrollView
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
    Private Item As layCustomItem
    Public Sub Initialize(key As String, Titel As String, Summary As String, Defaultvalue As String, DipendencyKey As String, DipendencyValue As String, DipendencyValueIsTrue As Boolean, lst As List(Of String))
        pnl = New Panel
        pnl.BackColor = Color.White

        Item = New layCustomItem
        Item.Dock = DockStyle.Fill
        pnl.Height = Item.Height
        pnl.Controls.Add(Item)

        Item.img.Text = ChrW(&HF01A)

        ' The converted list must hold at least one entry, because lst1(0) is the initial value.
        lst1 = ConvertListToSting(lst)
        strKey = key

        Item.lblTitel.Text = Titel
        Item.lblValue.Text = lst1(0)

        strDipendency = DipendencyKey
        strDipendencyValue = DipendencyValue
        blDipendencyValueIsTrue = DipendencyValueIsTrue
        Dim mPreference As New Preference
        mPreference.cls = Me
        mPreference.DipendencyKey = DipendencyKey
        lstPreference.Add(mPreference)

        ' The default is applied first so that a non-empty stored value overrides it.
        If Defaultvalue <> "" Then Item.lblValue.Text = Defaultvalue

        If manager.GetString(key) <> "" Then Item.lblValue.Text = manager.GetString(key)

        If Summary.Length > 0 Then
            Item.lblSummary.Text = Summary
            ' With a summary, the panel grows to the item's full height.
            pnl.Height = Item.getHeight
            AddHandler Item.lblSummary.Click, AddressOf pnl_Click
        End If

        If Not DipendencyKey = "" Then StatusChanged()

        AddHandler Item.lblTitel.Click, AddressOf pnl_Click
        AddHandler Item.lblValue.Click, AddressOf pnl_Click
        AddHandler Item.img.Click, AddressOf pnl_Click

        AddHandler pnl.Click, AddressOf pnl_Click
    End Sub
    Private Sub pnl_Click(sender As Object, e As EventArgs)

        Dim mItem As New InputListView
        mItem.ItemList = lst1
        mItem.Title = Item.lblTitel.Text
        ' The dialog is preselected by text. A value not in lst1 is passed on unchanged.
        mItem.SelectedText = Item.lblValue.Text

        If mItem.ShowDialog = DialogResult.OK Then

            ' The dialog's SelectedText is saved as is, without being checked against lst1.
            Item.lblValue.Text = mItem.SelectedText

            manager.SetString(strKey, Item.lblValue.Text)
            DipendencyKeyChanged(strKey)
        End If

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
        Return Item.Height
    End Function
End Class
