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
        Target.GetType().GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {e})
    End Sub

    ''' <summary>
    ''' Answers the next boxes that are no form of the program (MsgBox, InputBox) in turn: types Text
    ''' into a box's text field, if it has one, and closes it with the next result. Returns the titles.
    ''' </summary>
    Private Shared Function AnswerBoxes(Text As String, ParamArray Results() As DialogResult) As List(Of String)
        Dim Titles As New List(Of String), Answered As New List(Of Form)
        Dim Tmr As New Timer With {.Interval = 100}
        AddHandler Tmr.Tick, Sub()
                                 Dim Box = Application.OpenForms.OfType(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso Not Answered.Contains(f) AndAlso f.GetType.Assembly IsNot GetType(frmMain).Assembly)
                                 If Box Is Nothing Then Return
                                 Answered.Add(Box)
                                 Titles.Add(Box.Text)
                                 For Each Field In Box.Controls.OfType(Of TextBox)
                                     Field.Text = Text
                                 Next
                                 Box.DialogResult = Results(Titles.Count - 1)
                                 If Titles.Count = Results.Length Then Tmr.Stop()
                             End Sub
        Tmr.Start()
        Return Titles
    End Function

    ''' <summary>
    ''' Opens, in the next list of saved files, the last file whose name ends in Ending.
    ''' </summary>
    Private Shared Sub AnswerOpen(Ending As String)
        WhenShown.Answer(Of frmShowSavedLaps)(Sub(f) Raise(f.clvSavedLaps.items.OfType(Of layItemSavedLap).Last(Function(r) r.lblFilename.Text.EndsWith(Ending)).lblOpen, "OnClick", EventArgs.Empty))
    End Sub

    ''' <summary>
    ''' Opens a row's menu as a mouse press on its icon does and clicks the entry.
    ''' </summary>
    Private Shared Sub ClickMenu(Menu As ContextMenuStrip, Opener As Label, Entry As String)
        Raise(Opener, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Raise(Menu, "OnItemClicked", New ToolStripItemClickedEventArgs(Menu.Items(Entry)))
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

    Private Shared ReadOnly Property Backup As List(Of clsLogline)
        Get
            Return OpenBackupFile(Path.Combine(myUserAppDataPath, BackupPath, "BackupStartTable.tmp"))
        End Get
    End Property

    ''' <summary>
    ''' The backup follows the edited target times, and is emptied when the user's rows are deleted.
    ''' </summary>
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
            Assert.Equal({120000L, 180000L}, Backup.Select(Function(l) l.TargetTime))

            AnswerBoxes("", DialogResult.Yes)
            ClickMenu(Table.cxtMenu, First.lblMenu, "mnuDeleteUser")
            Assert.Equal(0, Table.scrTable.GetSize)
            Assert.Empty(Backup)
        End Using
    End Sub

    ''' <summary>
    ''' Starters 1 to 3; 2 is deleted, a new starter gets 4 and 3 becomes 17, each in the backup too. A
    ''' save that cannot be written (the log folder is gone) keeps them; saved, they open again.
    ''' </summary>
    <Fact>
    Public Sub StartTableSavedWithAnEditedNumberOpensAgain()
        Using Table As New frmStartTable
            Table.Show()
            Table.rbtn60.Checked = True
            For i As Integer = 1 To 3
                Press(Table.btnStop)
            Next
            Dim Starts = Table.scrTable.values.Cast(Of clsLogline).Select(Function(l) l.StartTime).ToList()
            Assert.Equal({60000L, 60000L}, {Starts(1) - Starts(0), Starts(2) - Starts(1)})
            AnswerBoxes("", DialogResult.Yes)
            Raise(CType(Table.scrTable.items(1), layItemNormal).lblDelete, "OnClick", EventArgs.Empty)
            Assert.Equal({"1", "3"}, Backup.Select(Function(l) l.Number))
            Press(Table.btnStop)
            AnswerBoxes("17", DialogResult.OK)
            Raise(CType(Table.scrTable.items(1), layItemNormal).lblEdit, "OnClick", EventArgs.Empty)
            Assert.Equal({"1", "17", "4"}, Backup.Select(Function(l) l.Number))

            Dim Logfiles As String = Path.Combine(myUserAppDataPath, PathLogFiles)
            Directory.Move(Logfiles, Logfiles & "-away")
            Try
                AnswerBoxes("", DialogResult.Yes, DialogResult.OK)
                Press(Table.btnSave)
            Finally
                Directory.Move(Logfiles & "-away", Logfiles)
            End Try
            Assert.Equal(3, Table.scrTable.GetSize)
            AnswerBoxes("", DialogResult.Yes, DialogResult.OK)
            Press(Table.btnSave)
            Assert.Equal(0, Table.scrTable.GetSize)

            AnswerOpen("_Start")
            Press(Table.btnOpen)
            Dim Rows = Table.scrTable.values.Cast(Of clsLogline)
            Assert.Equal({"1", "17", "4"}, Rows.Select(Function(l) CStr(l.Number)))
            ' A new starter's time counts from year 1, an opened one from midnight: the same time of day.
            Assert.Equal({Starts(0), Starts(2), Starts(2) + 60000}.Select(Function(t) t Mod B4xTicksPerDay()), Rows.Select(Function(l) l.StartTime))
        End Using
    End Sub

    <Fact>
    Public Sub RenamedUserOfTheExtraStartTableIsSavedAndOpensAgain()
        Using Table As New frmStartTableExtra
            Table.Show()
            Press(Table.btnAddUser)
            Press(Table.btnAddTime)
            AnswerBoxes("7", DialogResult.OK)
            ClickMenu(Table.cxtMenu, CType(Table.scrTable.items(0), layItemStartExtra).lblMenu, "mnuRenameUser")
            AnswerBoxes("", DialogResult.Yes, DialogResult.OK)
            Press(Table.btnSave)

            Dim Saved As String = New DirectoryInfo(Path.Combine(myUserAppDataPath, PathLogFiles)).GetFiles("*_StartX.csv").OrderBy(Function(f) f.LastWriteTimeUtc).Last.Name
            AnswerOpen(Saved.Replace(".csv", ""))
            Press(Table.btnOpen)
            ' Both rows of the user carry the new number.
            Assert.Equal({"7", "7"}, Table.scrTable.items.Cast(Of layItemStartExtra).Select(Function(r) r.lblNumber.Text))
            Assert.Equal({"7", "7"}, Table.scrTable.values.Cast(Of clsLogline).Select(Function(l) l.Number))
        End Using
    End Sub

    ''' <summary>
    ''' Writes an extra start list for number 5 that started two minutes ago with laps of one and two
    ''' minutes, opens it through the main window's menu and returns its rows: the first lap's ideal
    ''' time is a minute ago, the second's a minute ahead. The program keeps times of day, so within
    ''' three minutes of midnight it first waits until all these times fall on one day.
    ''' </summary>
    Private Shared Function OpenExtraListInMain(Main As frmMain, ByRef Start As Long) As List(Of layItemExtra)
        WaitFor(Function() Math.Abs(B4xDatetimeNow() - GetTicksToDay() - B4xTicksPerDay() \ 2) < B4xTicksPerDay() \ 2 - 185000, 380)
        Start = ((B4xDatetimeNow() - GetTicksToDay()) \ 1000) * 1000 - 120000
        Dim Name As String = "00000000_" & Path.GetRandomFileName().Substring(0, 6) & "_StartX"
        File.WriteAllLines(Path.Combine(myUserAppDataPath, PathLogFiles, Name & ".csv"), Enumerable.Repeat(", , , , , , ", 8).Concat({
            "N.,Starttime,TargetTime,IdealTime,StopTime,Difference,UserId",
            "5," & getConvertTickTo_HHmmss(Start) & ",00:01:00,00:00:00,00:00:00,00:00:00,1",
            "5," & getConvertTickTo_HHmmss(Start) & ",00:02:00,00:00:00,00:00:00,00:00:00,1"}))
        AnswerOpen(Name)
        Main.mnuStartTableExtraOpen_Click()
        Return Main.scrTable.items.Cast(Of layItemExtra).ToList()
    End Function

    <Fact>
    Public Sub ExtraListInTheMainWindowStopsTheActiveRowAgainstItsIdealTime()
        Dim Main As frmMain = Global.C4Timekeeper.My.MyProject.Forms.frmMain
        Dim Rows = OpenExtraListInMain(Main, 0)
        Dim Lines = Main.scrTable.values.Cast(Of clsLogline).ToList()
        Dim Row = Rows(0)
        ' Each caption sits over its value (the columns differ by a pixel).
        Dim Values = {Row.lblStarttime, Row.lblTargetTime, Row.lblIdealTime, Row.lblStoptime, Row.lblDifference}
        Dim Captions = {Row.lblCol1, Row.lblCol2, Row.lblCol3, Row.lblCol4, Row.lblCol5}
        Assert.All(Enumerable.Range(0, 5), Sub(i) Assert.InRange(Captions(i).Left - Values(i).Left, -2, 2))

        Dim Boxes = AnswerBoxes("", DialogResult.OK)
        Press(Main.btnStop)
        Assert.Equal({language.Value("ItemNotActive")}, Boxes)
        Assert.Equal({0L, 0L}, Lines.Select(Function(l) l.StopTime))

        For i As Integer = 0 To 1
            Raise(Rows(i).imgActiv, "OnClick", EventArgs.Empty)
            Press(Main.btnStop)
            Assert.Equal(getConvertTickTo_HHmmssms(Lines(i).StopTime, Precision), Rows(i).lblStoptime.Text)
            Assert.Equal(getConvertTickTo_HHmmssms(Lines(i).difference, Precision), Rows(i).lblDifference.Text)
        Next
        Assert.InRange(Lines(0).difference, 60000L, 62000L)
        Assert.InRange(Lines(1).difference, -60000L, -58000L)
        Assert.Equal({Color.FromArgb(0, 128, 0), Color.Red}, Rows.Select(Function(r) r.lblDifference.ForeColor))
        AnswerBoxes("", DialogResult.Yes)
        Main.mnuDeleteAll_Click()
    End Sub

    <Fact>
    Public Sub ChangingAllStartTimesOfANumberMovesTheirIdealTimes()
        Dim Main As frmMain = Global.C4Timekeeper.My.MyProject.Forms.frmMain
        Dim Start As Long
        Dim Rows = OpenExtraListInMain(Main, Start)
        Dim Lines = Main.scrTable.values.Cast(Of clsLogline).ToList()
        Assert.Equal({Start + 60000, Start + 180000}, Lines.Select(Function(l) l.IdealTime))

        AnswerKeyboard(getConvertTickTo_HHmmss(Start + 60000).Replace(":", ""))
        ClickMenu(Main.cxtMenu, Rows(1).lblCxtmenu, "AllStarttimes")
        Assert.Equal({Start + 60000, Start + 60000}, Lines.Select(Function(l) l.StartTime))
        Assert.Equal({Start + 120000, Start + 240000}, Lines.Select(Function(l) l.IdealTime))
        Assert.Equal(getConvertTickTo_HHmmss(Start + 240000), Rows(1).lblIdealTime.Text)
        AnswerBoxes("", DialogResult.Yes)
        Main.mnuDeleteAll_Click()
    End Sub
End Class
