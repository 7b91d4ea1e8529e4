''' <summary>
''' Shows one text setting as a clickable white row: a panel filled by a layCustomItem whose labels
''' and icon all open an input box. Initialize must run first, since it builds the controls,
''' registers the row in lstPreference under its dependency key and loads the stored value from
''' manager. A confirmed entry is written to manager under strKey. StatusChanged then enables or
''' disables the panel from another stored setting.
''' </summary>
Public Class clsPMEditText
    Public pnl As Panel
    Public lblTitel As Label
    Public lblSummary As Label
    Public lblValue As Label
    Public InputType1 As Integer
    Private img As Label
    Private strKey As String
    Private IsPasswordMode As Boolean
    Private strDipendency As String
    Private strDipendencyValue As String
    Private blDipendencyValueIsTrue As Boolean
    Private Item As layCustomItem
    Public Sub Initialize(key As String, Titel As String, InputType As Integer, PasswordMode As Boolean, Summary As String, Defaultvalue As String, DipendencyKey As String, DipendencyValue As String, DipendencyValueIsTrue As Boolean)
        pnl = New Panel
        pnl.BackColor = Color.White

        Item = New layCustomItem
        Item.Dock = DockStyle.Fill
        pnl.Height = Item.Height
        pnl.Controls.Add(Item)

        Item.img.Text = ChrW(&HF040)
        Item.lblTitel.Text = Titel

        InputType1 = InputType

        strKey = key

        Me.IsPasswordMode = PasswordMode
        strDipendency = DipendencyKey
        strDipendencyValue = DipendencyValue
        blDipendencyValueIsTrue = DipendencyValueIsTrue
        Dim mPreference As New Preference
        mPreference.cls = Me
        mPreference.DipendencyKey = DipendencyKey
        lstPreference.Add(mPreference)

        ' The value label is hidden in password mode, but the stored text is still loaded into it
        ' and is what gets saved.
        Item.lblValue.Visible = Not IsPasswordMode

        If Defaultvalue <> "" Then Item.lblValue.Text = Defaultvalue

        ' A non-empty stored value wins over Defaultvalue, so the default only shows until
        ' something is saved under the key.
        If manager.GetString(key) <> "" Then Item.lblValue.Text = manager.GetString(key)

        If Summary.Length > 0 Then
            Item.lblSummary.Text = Summary
            ' The row starts at the child's height and grows to Item.getHeight only when a summary
            ' is shown.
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
        ' A stored password is not shown: its box starts empty, and an empty answer keeps it.
        Dim result As String = InputBox("", Item.lblTitel.Text, If(IsPasswordMode, "", Item.lblValue.Text))
        ' An empty answer, which Cancel also gives, changes nothing. Otherwise the store is
        ' updated before DipendencyKeyChanged is called with this key.
        If result <> "" Then
            Item.lblValue.Text = result
            manager.SetString(strKey, Item.lblValue.Text)
            DipendencyKeyChanged(strKey)
        End If
    End Sub

    ''' <summary>
    ''' With no dependency value, the panel is enabled only when the dependency key's stored boolean
    ''' is True, and a missing key counts as False. With a value, the match result is compared to
    ''' blDipendencyValueIsTrue: value "A", flag False and stored "B" gives False = False, so the
    ''' panel is enabled.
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
    ''' <summary>
    ''' Sets the state directly; the next StatusChanged call replaces it.
    ''' </summary>
    Public Sub setEnabled(Enabled As Boolean)
        pnl.Enabled = Enabled
    End Sub
End Class
