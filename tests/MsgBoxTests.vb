Public Class MsgBoxTests
    ''' <summary>
    ''' frmMain.btnSave_Click saves on Yes and asks for a name on Cancel: Positive gives Yes,
    ''' Cancel gives No and Negative gives Cancel, as in CustomDialog.
    ''' </summary>
    <Theory>
    <InlineData("Save", DialogResult.Yes)>
    <InlineData("Cancel", DialogResult.No)>
    <InlineData("Save as", DialogResult.Cancel)>
    Public Sub EachButtonGivesTheResultOfItsPlace(Button As String, Expected As DialogResult)
        Dim Box As New clsMsgBox("Save the table?", "Save data", "Save", "Cancel", "Save as")
        Dim Tmr As New Timer With {.Interval = 100}
        AddHandler Tmr.Tick, Sub()
                                 Tmr.Stop()
                                 For Each Btn In {Box.btnYes, Box.btnNo, Box.btnCancel}
                                     If Btn.Text = Button Then Btn.PerformClick()
                                 Next
                             End Sub
        Tmr.Start()
        Assert.Equal(Expected, Box.ShowDialog())
    End Sub
End Class
