Imports System.IO

''' <summary>
''' The stop table of the main window, as the program shows it: rows from its Stop button, the row
''' icons, the toolbar's trash and the backup a new start reads.
''' </summary>
Public Class MainTableTests
    Implements IClassFixture(Of LicenseServerFixture)
    Private ReadOnly Main As frmMain

    Public Sub New()
        TestApp.Init()
        Main = Global.C4Timekeeper.My.MyProject.Forms.frmMain
        If Not Main.Visible Then Main.Show()
        ' A lock-out left by an earlier stop runs out first.
        Dim Until As Date = Date.Now.AddSeconds(11)
        While Main.delaytime.Enabled AndAlso Date.Now < Until
            Application.DoEvents()
        End While
        ' Each test starts on an empty table, emptied as the user does.
        If Main.scrTable.GetSize > 0 Then
            AnswerBox("", DialogResult.Yes)
            Main.mnuDeleteAll_Click()
        End If
    End Sub

    Private Shared ReadOnly Property BackupFile As String
        Get
            Return Path.Combine(Starter.myUserAppDataPath, Starter.BackupPath, "Backup.tmp")
        End Get
    End Property

    ''' <summary>
    ''' Raises a protected On... method, as the mouse would.
    ''' </summary>
    Private Shared Sub Raise(Target As Control, Method As String, e As EventArgs)
        GetType(Control).GetMethod(Method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Target, {e})
    End Sub

    Private Sub PressStop()
        Raise(Main.btnStop.Button1, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
    End Sub

    ''' <summary>
    ''' Answers the next box that is no form of the program (MsgBox, InputBox): types Text into its
    ''' text field, if it has one, and closes it with Result.
    ''' </summary>
    Private Shared Sub AnswerBox(Text As String, Result As DialogResult)
        Dim Tmr As New Timer With {.Interval = 100}
        AddHandler Tmr.Tick, Sub()
                                 Dim Box = Application.OpenForms.OfType(Of Form).FirstOrDefault(Function(f) f.Visible AndAlso f.GetType.Assembly IsNot GetType(frmMain).Assembly)
                                 If Box Is Nothing Then Return
                                 Tmr.Stop()
                                 For Each Field In Box.Controls.OfType(Of TextBox)
                                     Field.Text = Text
                                 Next
                                 Box.DialogResult = Result
                             End Sub
        Tmr.Start()
    End Sub

    Private ReadOnly Property Rows As List(Of layItemNormal)
        Get
            Return Main.scrTable.items.Cast(Of layItemNormal).ToList()
        End Get
    End Property

    <Fact>
    Public Sub StopsGiveNumberedRowsInTheBackupAndTheSixthIsRefusedInTheLiteVersion()
        For i As Integer = 1 To 5
            PressStop()
        Next
        Dim LiteToasts = Function() Application.OpenForms.OfType(Of ToastMessageShow).Count(Function(t) t.lblMessage.Text = language.Value("LiteVersion"))
        Dim Before As Integer = LiteToasts()
        PressStop()

        Assert.Equal({"1", "2", "3", "4", "5"}, Rows.Select(Function(r) r.lblNumber.Text))
        Dim Lines = Main.scrTable.values.Cast(Of clsLogline).ToList()
        Assert.Equal(Lines.Select(Function(l) getConvertTickTo_HHmmssms(l.StopTime, Precision)), Rows.Select(Function(r) r.lblStartTime.Text))
        Assert.Equal(Before + 1, LiteToasts())
        Assert.Equal(Lines.Select(Function(l) l.StopTime), OpenBackupFile(BackupFile).Select(Function(l) l.StopTime))
    End Sub

    <Fact>
    Public Sub RowsAreRenumberedDeletedAloneOrMarkedAndAllGoByTheToolbarTrash()
        For i As Integer = 1 To 4
            PressStop()
        Next
        ' The backup a new start reads follows every edit and delete.
        Dim Backup = Function() OpenBackupFile(BackupFile).Select(Function(l) l.Number)
        AnswerBox("42", DialogResult.OK)
        Raise(Rows(0).lblEdit, "OnClick", EventArgs.Empty)
        Assert.Equal("42", Rows(0).lblNumber.Text)
        Assert.Equal("42", CType(Main.scrTable.GetValue(0), clsLogline).Number)
        Assert.Equal({"42", "2", "3", "4"}, Backup())

        AnswerBox("", DialogResult.Yes)
        Raise(Rows(1).lblDelete, "OnClick", EventArgs.Empty)
        Assert.Equal({"42", "3", "4"}, Rows.Select(Function(r) r.lblNumber.Text))
        Assert.Equal({"42", "3", "4"}, Backup())

        ' Rows 3 and 4 are marked by double-click; deleting one of them deletes both.
        Dim DoubleClick As New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0)
        Raise(Rows(1).lblNumber, "OnMouseDoubleClick", DoubleClick)
        Raise(Rows(2).lblStartTime, "OnMouseDoubleClick", DoubleClick)
        Assert.Equal(Color.Cyan, Rows(2).color)
        AnswerBox("", DialogResult.Yes)
        Raise(Rows(1).lblDelete, "OnClick", EventArgs.Empty)
        Assert.Equal({"42"}, Rows.Select(Function(r) r.lblNumber.Text))
        Assert.Equal({"42"}, Backup())

        Dim Trash As Label = Main.ToolBar1.pnlButton.Controls.OfType(Of Label).Single(Function(l) CStr(l.Tag) = "mnuDeleteAll")
        AnswerBox("", DialogResult.Yes)
        Raise(Trash, "OnMouseUp", New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0))
        Assert.Equal(0, Main.scrTable.GetSize)
        Assert.False(File.Exists(BackupFile))
    End Sub

    ''' <summary>
    ''' Opens, in the next list of saved files, the file whose name ends in Ending.
    ''' </summary>
    Private Shared Sub AnswerOpen(Ending As String)
        WhenShown.Answer(Of frmShowSavedLaps)(Sub(f) Raise(f.clvSavedLaps.items.OfType(Of layItemSavedLap).Last(Function(r) r.lblFilename.Text.EndsWith(Ending)).lblOpen, "OnClick", EventArgs.Empty))
    End Sub

    ''' <summary>
    ''' Stops opened in the main window stay its rows when the start table opens a file after them.
    ''' </summary>
    <Fact>
    Public Sub OpenedStopsStayWhenTheStartTableOpensAFile()
        Dim Name As String = Path.Combine(myUserAppDataPath, PathLogFiles, Path.GetRandomFileName().Substring(0, 8))
        Dim Header = Enumerable.Repeat(", ", 8)
        File.WriteAllLines(Name & "_Stop.csv", Header.Concat({"N.,Stoptime", "1,10:00:00.00", "2,10:00:01.00"}))
        File.WriteAllLines(Name & "_Start.csv", Header.Concat({"N.,Starttime", "1,10:00:00", "2,10:01:00", "3,10:02:00"}))
        Dim Up As New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)
        AnswerOpen(Path.GetFileName(Name) & "_Stop")
        Raise(Main.btnOpen.Button1, "OnMouseUp", Up)
        Using Table As New frmStartTable
            Table.Show()
            AnswerOpen(Path.GetFileName(Name) & "_Start")
            Raise(Table.btnOpen.Button1, "OnMouseUp", Up)
            Assert.Equal(3, Table.scrTable.GetSize)
        End Using
        PressStop()
        manager.SetString("lstPrecision", "1/100")
        File.Delete(Name & "_Stop.csv")
        File.Delete(Name & "_Start.csv")
        Assert.Equal({"1", "2", "3"}, Rows.Select(Function(r) r.lblNumber.Text))
    End Sub

    ''' <summary>
    ''' The rows stopped before come back when the program starts again on the same data folder.
    ''' </summary>
    <Fact>
    Public Sub NewStartRestoresTheRowsFromTheBackup()
        PressStop()
        PressStop()
        Dim Stopped = Main.scrTable.values.Cast(Of clsLogline).Select(Function(l) l.Number & " " & l.StopTime).ToList()
        Using Restarted As New frmMain
            Restarted.Show()
            Assert.Equal(Stopped, Restarted.scrTable.values.Cast(Of clsLogline).Select(Function(l) l.Number & " " & l.StopTime))
            Assert.Equal({"1", "2"}, Restarted.scrTable.items.Cast(Of layItemNormal).Select(Function(r) r.lblNumber.Text))
        End Using
    End Sub

    ''' <summary>
    ''' Settings: Atomtime, with the time server at 127.0.0.1, where the test's SNTP responder runs
    ''' 2 s ahead of the PC: the clock offset and the next stop follow it. Once the responder is gone,
    ''' the next check gets no time and the offset is 0 again.
    ''' </summary>
    <Fact>
    Public Sub AtomicTimeFromTheTimeServerCorrectsTheClock()
        Dim OldServer As String = manager.GetString("lstTimeServer")
        manager.SetString("lstTimeServer", "Loopback — 127.0.0.1")
        Using Server As New UdpClient(New IPEndPoint(IPAddress.Loopback, 123))
            Dim Responder As New Threading.Thread(
                Sub()
                    Try
                        Do
                            Dim Client As IPEndPoint = Nothing
                            Dim Request() As Byte = Server.Receive(Client)
                            Dim Reply(47) As Byte
                            Reply(0) = &H24
                            Reply(1) = 1
                            Array.Copy(Request, 40, Reply, 24, 8)
                            Dim Seconds As Double = (DateTime.UtcNow.AddSeconds(2) - New DateTime(1900, 1, 1)).TotalSeconds
                            Dim Stamp() As Byte = BitConverter.GetBytes(CULng(Seconds * 4294967296.0))
                            Array.Reverse(Stamp)
                            Stamp.CopyTo(Reply, 32)
                            Stamp.CopyTo(Reply, 40)
                            Server.Send(Reply, 48, Client)
                        Loop
                    Catch ex As SocketException
                    End Try
                End Sub) With {.IsBackground = True}
            Responder.Start()
            WhenShown.Answer(Of InputComboBox)(Sub(f)
                                                   f.cbx.SelectedItem = language.Value("Atomtime")
                                                   f.btnOK.PerformClick()
                                               End Sub)
            PreferenceScreenTests.Settings(Main, Sub(f) WhenShown.Click(PreferenceScreenTests.Find(f, language.Value("prefClockSynchModus"))))
            Assert.InRange(lngTimer, -2100L, -1900L)
            ' Resizing the window keeps the running sync.
            Main.Width += 1
            Main.Width -= 1
            PressStop()
            Dim Stopped As Long = Main.scrTable.values.Cast(Of clsLogline).Last.StopTime
            Assert.InRange(Stopped - Date.Now.Ticks \ TimeSpan.TicksPerMillisecond, 1800L, 2100L)
        End Using
        Dim Gone As Boolean = WaitFor(Function() lngTimer = 0, 10)
        manager.SetString("lstClockSynchModus", language.Value("Manuell"))
        manager.SetString("lstTimeServer", OldServer)
        PreferenceScreenTests.Settings(Main, Sub(f)
                                             End Sub)
        Assert.True(Gone)
    End Sub
End Class
