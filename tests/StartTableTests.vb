Imports System.IO
Imports System.Reflection

Public Class StartTableTests
    Public Sub New()
        TestApp.Init()
        ' The start tables read frmMain.InApp, which frmMain_Load sets, as at program start.
        Dim Main As frmMain = Global.C4Timekeeper.My.MyProject.Forms.frmMain
        If Not Main.Visible Then Main.Show()
    End Sub

    ''' <summary>
    ''' Raises a protected On... method, as a mouse click on the control would.
    ''' </summary>
    Private Shared Sub Raise(Target As Control, Method As String, e As EventArgs)
        GetType(Control).GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {e})
    End Sub

    Private Shared Sub Press(Button As clsButton)
        Raise(Button.Button1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    ''' <summary>
    ''' Answers the next frmKeyboard: the digit keys, the time-from-start box, then OK.
    ''' </summary>
    Private Shared Sub AnswerKeyboard(Digits As String, Optional TimeFromStart As Boolean = False)
        Dim Tmr As New Timer With {.Interval = 100}
        AddHandler Tmr.Tick, Sub()
                                 Dim Keyboard = Application.OpenForms.OfType(Of frmKeyboard).FirstOrDefault()
                                 If Keyboard Is Nothing Then Return
                                 Tmr.Stop()
                                 For Each Digit As Char In Digits
                                     CType(Keyboard.pnlKeys.Controls("btn" & Digit), Button).PerformClick()
                                 Next
                                 Keyboard.cbxTimerfromStart.Checked = TimeFromStart
                                 Keyboard.btnOK.PerformClick()
                             End Sub
        Tmr.Start()
    End Sub

    <Fact>
    Public Sub StartTimeEditedWithTheKeyboardShowsTheNewTime()
        Using Table As New frmStartTable
            Table.Show()
            Press(Table.btnStop)
            Dim Row As layItemNormal = Table.scrTable.items(0)
            AnswerKeyboard("101530")
            Raise(Row.lblStartTime, "OnClick", EventArgs.Empty)
            Assert.Equal("10:15:30", Row.lblStartTime.Text)
            Assert.Equal(36930000L, CType(Table.scrTable.GetValue(0), clsLogline).StartTime)
        End Using
    End Sub

    <Fact>
    Public Sub TargetTimeFromStartSubtractsTheUsersEarlierTargets()
        Using Table As New frmStartTableExtra
            Table.Show()
            Press(Table.btnAddUser)
            Press(Table.btnAddTime)
            Dim First As layItemStartExtra = Table.scrTable.items(0)
            Dim Second As layItemStartExtra = Table.scrTable.items(1)
            AnswerKeyboard("000200")
            Raise(First.btnTargetTime, "OnClick", EventArgs.Empty)
            AnswerKeyboard("000500", TimeFromStart:=True)
            Raise(Second.btnTargetTime, "OnClick", EventArgs.Empty)
            Assert.Equal("00:02:00", First.btnTargetTime.Text)
            Assert.Equal("00:03:00", Second.btnTargetTime.Text)
            Assert.Equal(180000L, CType(Table.scrTable.GetValue(1), clsLogline).TargetTime)
        End Using
    End Sub
End Class
