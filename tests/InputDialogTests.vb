''' <summary>
''' Drives the settings rows' input dialogs without a user. The callback given to WhenShown.Answer
''' works on the dialog once it is shown, setting a choice and pressing OK or Cancel.
''' WhenShown.Click clicks the row's panel that opens that dialog. Each test then checks what
''' reached the row's label and the preference manager: OK stores the choice, while Cancel, or a
''' value the list no longer offers, leaves the old one.
''' </summary>
Public Class InputDialogTests
    <Fact>
    Public Sub ListRowPicksInComboBoxOrKeepsItsValue()
        TestApp.Init()
        Dim row As New clsPMList
        ' The list row is keyed lstTestCombo and offers a, b and c. The asserts after the first
        ' Click show that a value taken with OK is written both to lblValue and to manager under
        ' this key.
        row.Initialize("lstTestCombo", "Pick", "", "", "", "", True, New List(Of String) From {"a", "b", "c"})
        WhenShown.Answer(Of InputComboBox)(Sub(d)
                                               Assert.Equal(0, d.cbx.SelectedIndex)
                                               d.cbx.SelectedIndex = 2
                                               d.btnOK.PerformClick()
                                           End Sub)
        WhenShown.Click(row.pnl)
        Assert.Equal("c", row.lblValue.Text)
        Assert.Equal("c", manager.GetString("lstTestCombo"))

        WhenShown.Answer(Of InputComboBox)(Sub(d)
                                               d.cbx.SelectedIndex = 1
                                               d.btnCancel.PerformClick()
                                           End Sub)
        ' Here the callback moves the selection to b and then cancels, so the label must still
        ' read c.
        WhenShown.Click(row.pnl)
        Assert.Equal("c", row.lblValue.Text)

        ' A value no longer offered selects nothing, and OK stays off until an entry is chosen.
        row.lblValue.Text = "gone"
        ' okEnabled starts True, so the assert also fails if the callback never ran and the flag
        ' was never read.
        Dim okEnabled As Boolean = True
        WhenShown.Answer(Of InputComboBox)(Sub(d)
                                               Assert.Equal(-1, d.cbx.SelectedIndex)
                                               okEnabled = d.btnOK.Enabled
                                               d.btnCancel.PerformClick()
                                           End Sub)
        WhenShown.Click(row.pnl)
        Assert.False(okEnabled)
        Assert.Equal("gone", row.lblValue.Text)
    End Sub

    ''' <summary>
    ''' The password row's input box starts empty, and what is typed there is the new password.
    ''' </summary>
    <Fact>
    Public Sub PasswordRowAsksForANewPasswordWithoutShowingTheStoredOne()
        TestApp.Init()
        ' A known value is stored first so the test can show that it is not offered in the box and
        ' that OK overwrites it.
        manager.SetString("txtTestPassword", "secret")
        Dim row As New clsPMEditText
        row.Initialize("txtTestPassword", "Password", 524288, True, "", "", "", "", False)
        Dim offered As String = Nothing
        ' The box is found by its title, which is the label passed to Initialize, and it must hold
        ' exactly one TextBox. The timer stops on the first find, so the box is filled and
        ' accepted once while the Click is still waiting on it.
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim box = Application.OpenForms.OfType(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.Text = "Password")
                                 If box Is Nothing Then Return
                                 tmr.Stop()
                                 Dim field = box.Controls.OfType(Of TextBox).Single
                                 offered = field.Text
                                 field.Text = "new secret"
                                 box.AcceptButton.PerformClick()
                             End Sub
        tmr.Start()
        WhenShown.Click(row.pnl)
        Assert.Equal("", offered)
        Assert.Equal("new secret", manager.GetString("txtTestPassword"))
    End Sub

    ' clsPMScrollView's row (layCustomItem) cannot be built here: libgdiplus fails Font.Height for
    ' the private FontAwesome font, so the dialog is driven as clsPMScrollView.pnl_Click drives it.
    <Fact>
    Public Sub ListViewPreselectsByTextAndReadsBackTheChoice()
        TestApp.Init()
        ' ask follows the row's own flow: it fills the list, preselects by the current text, and
        ' shows the dialog modally. It returns SelectedText on OK, or the marker "cancelled" on
        ' any other result.
        Dim ask = Function(current As String, answer As Action(Of InputListView)) As String
                      Dim d As New InputListView
                      d.ItemList = New List(Of String) From {"a", "b", "c"}
                      d.Title = "Pick"
                      d.SelectedText = current
                      WhenShown.Answer(answer)
                      Return If(d.ShowDialog = DialogResult.OK, d.SelectedText, "cancelled")
                  End Function
        Dim preselected As String = ""
        ' b is at index 1, so the callback sees it preselected; it then picks index 2, and OK
        ' returns c.
        Assert.Equal("c", ask("b", Sub(d)
                                       preselected = d.lvw.SelectedItems(0).Text
                                       d.lvw.Items(2).Selected = True
                                       d.btnOK.PerformClick()
                                   End Sub))
        Assert.Equal("b", preselected)
        Assert.Equal("cancelled", ask("b", Sub(d)
                                               d.lvw.Items(0).Selected = True
                                               d.btnCancel.PerformClick()
                                           End Sub))
        ' A text not in the list is passed on unchanged when OK is pressed without a choice.
        Assert.Equal("gone", ask("gone", Sub(d) d.btnOK.PerformClick()))
    End Sub
End Class
