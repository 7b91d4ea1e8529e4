' Builds one preference row: a white Panel holding a layCheckBox, backed by a boolean stored in
' mPMAllg.manager under a key, with a label that shows one summary when checked and another when
' not. Clicks on the panel or its labels toggle the box, and the change handler saves the value
' and calls mPMAllg.DipendencyKeyChanged. StatusChanged enables the panel from another key's
' stored value. Initialize creates pnl and Item, so it must run before any other member.
Imports System.Drawing
Imports System.Windows.Forms
Public Class clsPMCheckBox
    Public pnl As Panel
    Public lblTitel, lblSummary As Label
    Public cbx As clsCheckBox

    Dim strOn, strOff, strKey As String
    ''' <summary>
    ''' Key of the preference this row depends on, and the string compared with its value; an empty
    ''' value means that preference is read as a boolean.
    ''' </summary>
    Dim strDipendency, strDipendencyValue As String
    Dim blDipendencyValueIsTrue As Boolean

    Dim Item As layCheckBox

    Public Sub Initialize(key As String, Titel As String, SummaryOn As String, SummaryOff As String, Defaultvalue As Boolean, _
                          DipendencyKey As String, DipendencyValue As String, DipendencyValueIsTrue As Boolean)
        pnl = New Panel
        pnl.BackColor = Color.White
        Item = New layCheckBox
        Item.Dock = DockStyle.Fill
        ' The panel is sized to the item's height, because the item, docked with Fill, then
        ' follows the panel's size.
        pnl.Height = Item.Height

        pnl.Controls.Add(Item)
        Item.lblTitel.Text = Titel

        strKey = key
        strOn = SummaryOn
        strOff = SummaryOff

        ' The checked state is read from the store before the CheckedChanged handler is attached
        ' below. This assignment therefore neither writes back nor notifies dependants. A key never
        ' stored shows Defaultvalue.
        Item.cbx.Checked = If(mPMAllg.manager.ContainsKey(key), mPMAllg.manager.GetBoolean(key), Defaultvalue)
        strDipendency = DipendencyKey
        strDipendencyValue = DipendencyValue
        blDipendencyValueIsTrue = DipendencyValueIsTrue

        Dim pref As New mPMAllg.Preference
        pref.cls = Me
        pref.DipendencyKey = DipendencyKey
        mPMAllg.lstPreference.Add(pref)
        If Item.cbx.Checked Then
            Item.lblValue.Text = strOn
        Else
            Item.lblValue.Text = strOff
        End If

        ' An empty DipendencyKey leaves the panel enabled; otherwise its enabled state is set once
        ' here.
        If DipendencyKey <> "" Then
            StatusChanged()
        End If

        AddHandler Item.lblTitel.Click, AddressOf pnl_Click
        AddHandler Item.lblValue.Click, AddressOf pnl_Click
        AddHandler Item.cbx.CheckedChanged, AddressOf cbx_CheckedChanged
        AddHandler pnl.Click, AddressOf pnl_Click
    End Sub

    Private Sub pnl_Click(sender As Object, e As EventArgs)
        Item.cbx.Checked = Not (Item.cbx.Checked)
    End Sub

    ''' <summary>
    ''' The store is written before DipendencyKeyChanged runs, so whatever that call triggers reads
    ''' the new value from the manager.
    ''' </summary>
    Private Sub cbx_CheckedChanged(sender As Object, e As EventArgs)
        If Item.cbx.Checked Then
            Item.lblValue.Text = strOn
        Else
            Item.lblValue.Text = strOff
        End If
        mPMAllg.manager.SetBoolean(strKey, Item.cbx.Checked)
        mPMAllg.DipendencyKeyChanged(strKey)
    End Sub

    Public Sub StatusChanged()
        If strDipendencyValue = "" Then
            If mPMAllg.manager.GetBoolean(strDipendency) Then
                pnl.Enabled = True
            Else
                pnl.Enabled = False
            End If
        Else
            ' Enabled when the match result equals blDipendencyValueIsTrue: with value "A", flag
            ' False and stored "B", False = False enables the panel.
            If (strDipendencyValue = mPMAllg.manager.GetString(strDipendency)) = blDipendencyValueIsTrue Then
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
