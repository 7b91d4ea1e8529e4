''' <summary>
''' Slider row: the value is stored as integer text under strKey.
''' </summary>
Public Class clsPMSeekBar
    Public pnl As Panel
    Public lblTitel As Label
    Public lblSummary As Label
    Public lblValue As Label
    Private strKey As String
    Private sBar As TrackBar
    Private strDipendency As String
    Private strDipendencyValue As String
    Private blDipendencyValueIsTrue As Boolean
    Private Item As laySeekBar

    Public Sub Initialize(key As String, Titel As String, Summary As String, Defaultvalue As String, MinValue As Integer, MaxValue As Integer, DipendencyKey As String, DipendencyValue As String, DipendencyValueIsTrue As Boolean)
        pnl = New Panel
        pnl.BackColor = Color.White

        Item = New laySeekBar
        Item.Dock = DockStyle.Fill
        pnl.Height = Item.Height
        pnl.Controls.Add(Item)

        Item.lblTitel.Text = Titel
        Item.lblValue.Text = Defaultvalue

        Item.sBar.Maximum = MaxValue
        Item.sBar.Minimum = MinValue


        strKey = key

        strDipendency = DipendencyKey
        strDipendencyValue = DipendencyValue
        blDipendencyValueIsTrue = DipendencyValueIsTrue
        Dim mPreference As New Preference
        mPreference.cls = Me
        mPreference.DipendencyKey = DipendencyKey
        lstPreference.Add(mPreference)

        ' A non-empty stored value overrides the default.
        If manager.GetString(key) <> "" Then Item.lblValue.Text = manager.GetString(key)

        ' The text must parse as an Integer: CInt throws on "" or non-numeric text. The number
        ' must also lie within Minimum..Maximum, or the TrackBar Value setter throws.
        Item.sBar.Value = CInt(Item.lblValue.Text)

        If Summary.Length > 0 Then
            Item.lblSummary.Text = Summary
            pnl.Height = Item.getHeight
        End If

        If Not DipendencyKey = "" Then StatusChanged()

        ' Attached only after the initial Value is set, so loading neither saves nor notifies.
        AddHandler Item.sBar.ValueChanged, AddressOf sBar_ValueChanged

    End Sub
    Private Sub sBar_ValueChanged(sender As Object, e As EventArgs)
        ' Every value step while dragging writes to the store and notifies dependents.
        Item.lblValue.Text = CStr(Item.sBar.Value)
        manager.SetString(strKey, Item.lblValue.Text)
        DipendencyKeyChanged(strKey)

        If Item.sBar.Value < Item.sBar.Minimum Then Item.sBar.Value = Item.sBar.Minimum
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
