''' <summary>
''' Saved files through frmShowSavedLaps (mode 1, the Open button's list): open into the table,
''' and the row menu's Edit, Send and Open with Excel.
''' </summary>
Public Class SavedFilesTests
    Private Const SmtpPort As Integer = 25025 ' as in App.config
    Private ReadOnly Folder As String

    Public Sub New()
        TestApp.Init()
        Folder = Path.Combine(Starter.myUserAppDataPath, Starter.PathLogFiles)
    End Sub

    ''' <summary>
    ''' Writes a file in the layout SaveLapAsCSVFile gives it: eight header lines padded to the
    ''' table's columns, the column line, the rows. Returns the name the list shows.
    ''' </summary>
    Private Function SaveFile(Kind As String, User As String, Pad As String, Columns As String, ParamArray Rows() As String) As String
        Dim name As String = System.Guid.NewGuid.ToString("N").Substring(0, 8) & Kind
        Dim lines As New List(Of String) From {
            "=================================" & Pad,
            language.Value("UserName") & " " & User & Pad,
            language.Value("RaceName") & " " & If(User = "", "", "City Run") & Pad,
            "---------------------------------" & Pad,
            language.Value("Model") & " " & Environment.MachineName & Pad,
            language.Value("Manufacturer") & " " & GetManufacturer() & Pad,
            "MAC-Adress: " & MacAddress() & Pad,
            "=================================" & Pad,
            Columns}
        lines.AddRange(Rows)
        File.WriteAllLines(Path.Combine(Folder, name & ".csv"), lines)
        Return name
    End Function

    Private Function ShowList(Name As String, ByRef Row As layItemSavedLap) As frmShowSavedLaps
        Dim frm As New frmShowSavedLaps With {.OpenMode = 1}
        frm.Show()
        Row = frm.clvStoredEmail.items.OfType(Of layItemSavedLap).First(Function(r) r.lblFilename.Text = Name)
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

    <Fact>
    Public Sub OpensSavedStopFileIntoTable()
        Dim name = SaveFile("_Stop", "Anna", ", ", "N.,Stoptime", "1,10:00:01.25", "2,10:00:05.50")
        Dim row As layItemSavedLap = Nothing
        Dim frm = ShowList(name, row)

        Raise(row.lblOpen, "OnClick", EventArgs.Empty)

        Assert.Equal(DialogResult.OK, frm.DialogResult)
        Assert.True(IsStopmodusNormal)
        Assert.Equal({"1", "2"}, frm.lstLoglineReturn.Select(Function(l) l.Number))
        Assert.Equal({36001250L, 36005500L}, frm.lstLoglineReturn.Select(Function(l) l.StopTime))
        Assert.Equal("1/100", manager.GetString("lstPrecision"))
    End Sub

    <Fact>
    Public Sub OpensSavedExtraFileWithIdealTimesAndLaps()
        ' User 1 drives two laps of one minute each, user 2 one lap.
        Dim name = SaveFile("_StopX", "Anna", ", , , , , , ", "N.,Starttime,TargetTime,IdealTime,Stoptime,Difference,UserId",
                            "1,10:00:00,00:01:00,10:01:00,10:01:02.50,00:00:02.50,1",
                            "1,10:00:00,00:01:00,10:02:00,10:01:59.00,-00:00:01.00,1",
                            "2,10:05:00,00:02:00,10:07:00,10:07:00.00,00:00:00.00,2")
        Dim row As layItemSavedLap = Nothing
        Dim frm = ShowList(name, row)

        Raise(row.lblOpen, "OnClick", EventArgs.Empty)

        Dim rows = frm.lstLoglineReturn
        Assert.False(IsStopmodusNormal)
        Assert.Equal({36060000L, 36120000L, 36420000L}, rows.Select(Function(l) l.IdealTime))
        Assert.Equal({2500L, -1000L, 0L}, rows.Select(Function(l) l.difference))
        Assert.Equal({"1/2", "2/2", "1/1"}, rows.Select(Function(l) CStr(l.Sektor)))
        Assert.Equal(2, rows(2).UserId)
    End Sub

    <Fact>
    Public Sub EditsRaceDetailsInTheFile()
        Dim name = SaveFile("_Stop", "", ", ", "N.,Stoptime", "1,10:00:01.25")
        Dim row As layItemSavedLap = Nothing
        Dim frm = ShowList(name, row)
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
        Assert.Equal("1,10:00:01.25", data.FileList(9))
        frm.Close()
    End Sub

    <Fact>
    Public Sub SendsFileByMail()
        Dim name = SaveFile("_Stop", "Anna", ", ", "N.,Stoptime", "1,10:00:01.25")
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
        Dim incomplete = SaveFile("_Stop", "", ", ", "N.,Stoptime", "1,10:00:01.25")
        Dim complete = SaveFile("_Stop", "Anna", ", ", "N.,Stoptime", "1,10:00:01.25")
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
        Dim name = SaveFile("_Stop", "Anna", ", ", "N.,Stoptime", "1,10:00:01.25")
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
        Assert.Equal("1" & vbTab & "10:00:01.25", lines(10))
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
