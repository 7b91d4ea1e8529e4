''' <summary>
''' Saved files: frmMain saves its table as CSV (Save button), frmShowSavedLaps (mode 1, the Open
''' button's list) opens them into the table, and the row menu's Edit, Send and Open with Excel.
''' </summary>
<Collection("Forms")>
Public Class SavedFilesTests
    Implements IDisposable
    Private Const SmtpPort As Integer = 25025 ' as in App.config
    Private ReadOnly Folder As String
    Private ReadOnly Main As frmMain

    Public Sub New()
        TestApp.Init()
        Folder = Path.Combine(Starter.myUserAppDataPath, Starter.PathLogFiles)
        Main = Global.C4Timekeeper.My.MyProject.Forms.frmMain
        If Not Main.Visible Then Main.Show()
    End Sub

    ''' <summary>
    ''' Leaves the main table empty and in normal mode for the next test.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        GetType(frmMain).GetMethod("DeleteAll", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Main, Nothing)
    End Sub

    Private Shared Sub Press(Button As clsButton)
        Raise(Button.Button1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    ''' <summary>
    ''' Saves the main table through its Save button with user and race set in the settings:
    ''' "Save" (automatic name) when Name is empty, else "Save as" with Name typed in the InputBox;
    ''' the "file saved" message is confirmed. Returns the name the list shows.
    ''' </summary>
    Private Function Save(User As String, Optional Name As String = "") As String
        manager.SetString("txtName", User)
        manager.SetString("txtRace", If(User = "", "", "City Run"))
        Dim before = Directory.GetFiles(Folder)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form).Where(Function(x) x.Visible AndAlso x.AcceptButton IsNot Nothing).ToArray()
                                   Dim msg = TryCast(f, clsMsgBox)
                                   If msg IsNot Nothing Then
                                       If Name = "" Then msg.btnYes.PerformClick() Else msg.btnCancel.PerformClick()
                                   Else
                                       For Each box As TextBox In f.Controls.OfType(Of TextBox)()
                                           box.Text = Name
                                       Next
                                       f.AcceptButton.PerformClick()
                                   End If
                               Next
                           End Sub
        t.Start()
        Press(Main.btnSave)
        t.Stop()
        Return Path.GetFileNameWithoutExtension(Directory.GetFiles(Folder).Except(before).Single())
    End Function

    ''' <summary>
    ''' Two stops in the main table, saved under a new name.
    ''' </summary>
    Private Function SaveStops(User As String) As String
        Press(Main.btnStop)
        Press(Main.btnStop)
        Return Save(User, System.Guid.NewGuid.ToString("N").Substring(0, 8))
    End Function

    ''' <summary>
    ''' Opens the file into the main table through its Open button (or the menu entry Menu), as a
    ''' click on the row's folder icon in the list does.
    ''' </summary>
    Private Sub Open(Name As String, Optional Menu As String = Nothing)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim frm = Application.OpenForms.OfType(Of frmShowSavedLaps).FirstOrDefault(Function(f) f.Visible)
                               If frm Is Nothing Then Return
                               t.Stop()
                               Raise(frm.clvSavedLaps.items.OfType(Of layItemSavedLap).First(Function(r) r.lblFilename.Text = Name).lblOpen, "OnClick", EventArgs.Empty)
                           End Sub
        t.Start()
        If Menu Is Nothing Then Press(Main.btnOpen) Else CallByName(Main, Menu, CallType.Method)
    End Sub

    ''' <summary>
    ''' What the main table shows: the label texts of each row, one line per row.
    ''' </summary>
    Private Function Shown() As String
        Return String.Join(vbLf, Main.scrTable.items.Cast(Of Control).Select(Function(r) Texts(r)))
    End Function

    Private Shared Function Texts(c As Control) As String
        Return String.Join("|", c.Controls.Cast(Of Control).Select(Function(x) x.Text & Texts(x)))
    End Function

    Private Function ShowList(Name As String, ByRef Row As layItemSavedLap) As frmShowSavedLaps
        Dim frm As New frmShowSavedLaps With {.OpenMode = 1}
        frm.Show()
        Row = frm.clvSavedLaps.items.OfType(Of layItemSavedLap).First(Function(r) r.lblFilename.Text = Name)
        Return frm
    End Function

    Private Shared Sub Raise(Target As Control, Method As String, Args As EventArgs)
        Target.GetType().GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {Args})
    End Sub

    ''' <summary>
    ''' Opens the row's menu as a mouse press on its menu icon does, and clicks the entry (Mono's
    ''' PerformClick does not raise the menu's ItemClicked).
    ''' </summary>
    Private Sub ClickMenu(frm As frmShowSavedLaps, Row As layItemSavedLap, Entry As String)
        Raise(Row.lblMenu, "OnMouseDown", New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0))
        Raise(frm.cxtMenu, "OnItemClicked", New ToolStripItemClickedEventArgs(frm.cxtMenu.Items(Entry)))
    End Sub

    ''' <summary>
    ''' Answers a modal dialog the code opens: a timer on this thread runs Act on the first open
    ''' form that Match accepts.
    ''' </summary>
    Private Sub Answer(Match As Func(Of Form, Boolean), Act As Action(Of Form))
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms
                                   If Match(f) Then
                                       t.Stop()
                                       Act(f)
                                       Exit For
                                   End If
                               Next
                           End Sub
        t.Start()
    End Sub

    ''' <summary>
    ''' Two stops saved with the automatic name: the header holds name, race, this machine's
    ''' manufacturer and MAC address; opened again, the table shows the same rows.
    ''' </summary>
    <Fact>
    Public Sub StopsSavedAndOpenedAgainShowTheSameRows()
        Press(Main.btnStop)
        Press(Main.btnStop)
        Dim before = Shown()

        Dim name = Save("Anna")
        Dim lines = File.ReadAllLines(Path.Combine(Folder, name & ".csv"))
        Assert.Equal("", Shown())
        Open(name)

        Assert.Matches("^\d{8}_\d{6}_Stop$", name)
        Assert.Equal(language.Value("UserName") & " Anna, ", lines(1))
        Assert.Equal(language.Value("RaceName") & " City Run, ", lines(2))
        Assert.Equal(language.Value("Manufacturer") & " " & GetManufacturer() & ", ", lines(5))
        Assert.Equal("MAC-Adress: " & MacAddress() & ", ", lines(6))
        Assert.True(IsStopmodusNormal)
        Assert.Equal(before, Shown())
    End Sub

    ''' <summary>
    ''' Extra mode from a start list (written here, opened with the menu's Open extra start table)
    ''' where user 1 drives two laps of one minute and user 2 one lap of two; the first and last
    ''' rows get a stop. Saved as Rally_StopX and opened again, the table shows the same rows:
    ''' laps, ideal times, stop times, differences.
    ''' </summary>
    <Fact>
    Public Sub ExtraTableSavedAndOpenedAgainShowsTheSameRows()
        Dim list = System.Guid.NewGuid.ToString("N").Substring(0, 8) & "_StartX"
        File.WriteAllLines(Path.Combine(Folder, list & ".csv"), Enumerable.Repeat("", 9).Concat({
                           "1,10:00:00,00:01:00,00:00:00,00:00:00,00:00:00,1",
                           "1,10:00:00,00:01:00,00:00:00,00:00:00,00:00:00,1",
                           "2,10:05:00,00:02:00,00:00:00,00:00:00,00:00:00,2"}))
        Open(list, "mnuStartTableExtraOpen_Click")
        For Each i In {0, 2}
            WhenShown.Click(CType(Main.scrTable.items(i), layItemExtra).imgActiv)
            Press(Main.btnStop)
        Next
        Dim before = Shown()

        Dim name = Save("Anna", "Rally\1")
        Open(name)

        Assert.Equal("Rally_1_StopX", name)
        Assert.False(IsStopmodusNormal)
        Assert.Contains("2/2", before)
        Assert.Contains("10:02:00", before)
        Assert.Equal(before, Shown())
    End Sub

    ''' <summary>
    ''' A save that cannot be written (here the log folder is gone) shows the error and keeps the
    ''' rows.
    ''' </summary>
    <Fact>
    Public Sub FailedSaveKeepsTheRows()
        Press(Main.btnStop)
        Dim before = Shown()
        Directory.Move(Folder, Folder & "-away")
        Try
            Answer(Function(f) TypeOf f Is clsMsgBox, Sub(f) CType(f, clsMsgBox).btnYes.PerformClick())
            Answer(Function(f) f.Visible AndAlso f.GetType.Assembly Is GetType(Form).Assembly, Sub(f) f.Close())
            Press(Main.btnSave)
        Finally
            Directory.Move(Folder & "-away", Folder)
        End Try
        Assert.Equal(before, Shown())
    End Sub

    ''' <summary>
    ''' The row menu's bold title does nothing; Edit writes the new details into the file.
    ''' </summary>
    <Fact>
    Public Sub EditsRaceDetailsInTheFile()
        Dim name = SaveStops("")
        Dim before = File.ReadAllLines(Path.Combine(Folder, name & ".csv"))
        Dim row As layItemSavedLap = Nothing
        Dim frm = ShowList(name, row)
        ClickMenu(frm, row, "Title")
        Answer(Function(f) TypeOf f Is frmracedetails,
               Sub(f)
                   Dim details = CType(f, frmracedetails)
                   details.txtUser.Text = "Berta"
                   details.txtRace.Text = "Hill Climb"
                   details.btnOK.PerformClick()
               End Sub)

        ClickMenu(frm, row, "mnuEdit")

        Dim fi As New FileInfo(Path.Combine(Folder, name & ".csv"))
        Dim data = getRaceProperty(fi)
        Assert.Equal("Berta", data.txtUser)
        Assert.Equal("Hill Climb", data.txtRace)
        Assert.Equal("Name: Berta, ", data.FileList(1))
        Assert.Equal(before.Skip(3), data.FileList.Skip(3))
        frm.Close()
    End Sub

    <Fact>
    Public Sub SendsFileByMail()
        Dim name = SaveStops("Anna")
        Dim row As layItemSavedLap = Nothing
        Dim frm = ShowList(name, row)
        Dim listener As New TcpListener(IPAddress.Loopback, SmtpPort)
        listener.Start()
        Dim received = Task.Run(Function() ReceiveMail(listener))
        Answer(Function(f) f.Text = language.Value("SendViaEmail"), Sub(f) f.DialogResult = DialogResult.OK)

        ClickMenu(frm, row, "mnuSend")

        Assert.True(received.Wait(10000))
        listener.Stop()
        Assert.Contains("Subject: " & language.Value("EMailText"), received.Result)
        Assert.Contains(name & ".csv", received.Result)
        frm.Close()
    End Sub

    ''' <summary>
    ''' A file without user and race is refused; a complete one that cannot be sent (no SMTP
    ''' server) shows the error.
    ''' </summary>
    <Fact>
    Public Sub SendRefusesIncompleteFileAndShowsFailure()
        Dim incomplete = SaveStops("")
        Dim complete = SaveStops("Anna")
        Dim row As layItemSavedLap = Nothing
        Dim frm = ShowList(incomplete, row)
        Dim refused As Boolean, failed As Boolean
        Answer(Function(f) f.Text = language.Value("FileNotComplete"),
               Sub(f)
                   refused = True
                   f.Close()
               End Sub)
        ClickMenu(frm, row, "mnuSend")
        Assert.True(refused)
        frm.Close()

        frm = ShowList(complete, row)
        Answer(Function(f) f.Text = language.Value("SendViaEmail"), Sub(f) f.DialogResult = DialogResult.OK)
        Answer(Function(f) f.Text = language.Value("ERROR"),
               Sub(f)
                   failed = True
                   f.Close()
               End Sub)
        ClickMenu(frm, row, "mnuSend")
        Assert.True(failed)
        frm.Close()
    End Sub

    <Fact>
    Public Sub OpensFileWithExcel()
        Dim name = SaveStops("Anna")
        Dim saved = File.ReadAllLines(Path.Combine(Folder, name & ".csv"))
        Dim row As layItemSavedLap = Nothing
        Dim frm = ShowList(name, row)
        Dim output As New StringWriter
        Dim stdout = Console.Out
        Console.SetOut(output)
        Try
            ClickMenu(frm, row, "mnuOpenWhitExcel")
        Finally
            Console.SetOut(stdout)
        End Try
        Dim lines = output.ToString.Split({vbCrLf, vbLf}, StringSplitOptions.None)
        Assert.Equal(name, lines(0))
        Assert.Equal("=================================" & vbTab & " ", lines(1))
        Assert.Equal("Name:" & vbTab & " Anna", lines(2))
        Assert.Equal("N." & vbTab & "Stoptime", lines(9))
        Assert.Equal(saved(9).Replace(",", vbTab), lines(10))
        frm.Close()
    End Sub

    ''' <summary>
    ''' A minimal SMTP server for one message: returns what the client sent after DATA.
    ''' </summary>
    Private Function ReceiveMail(listener As TcpListener) As String
        Dim mail As New StringBuilder
        Using client = listener.AcceptTcpClient(), reader As New StreamReader(client.GetStream()), writer As New StreamWriter(client.GetStream())
            writer.AutoFlush = True
            writer.NewLine = vbCrLf
            writer.WriteLine("220 localhost")
            Dim line As String = reader.ReadLine()
            While line IsNot Nothing AndAlso Not line.StartsWith("QUIT")
                If line.StartsWith("DATA") Then
                    writer.WriteLine("354 go on")
                    line = reader.ReadLine()
                    While line <> "."
                        mail.AppendLine(line)
                        line = reader.ReadLine()
                    End While
                End If
                writer.WriteLine("250 ok")
                line = reader.ReadLine()
            End While
            writer.WriteLine("221 bye")
        End Using
        Return mail.ToString
    End Function
End Class
