' Runs the licence and in-app billing flows, with a local licence server process on port 80 and
' also without one. LicenseServerFixture starts that process once for all LicenseTests and kills
' it after them; the offline tests have no fixture. Tests that drive billing install a Windows
' Forms synchronization context and answer the dialogs that appear from a Forms timer or WhenShown
' while the call under test runs. All classes here share the Forms collection, so they do not run
' alongside the other form tests.
Imports System.Threading

''' <summary>
''' Starts the licence server stand-in on port 80 for the tests of a class and stops it after them;
''' a stand-in that already serves port 80 is used as it is (it keeps no state).
''' The hosts file must point www.license-server.example and www.google.com at 127.0.0.1 (README).
''' </summary>
Public Class LicenseServerFixture
    Implements IDisposable
    Private ReadOnly Server As Process

    Public Sub New()
        ' When IsInternetConnected reports a connection, no process is started and Server stays
        ' Nothing, which Dispose checks.
        If IsInternetConnected() Then Return
        Dim Exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LicenseServer.exe")
        Server = Process.Start(New ProcessStartInfo("mono", """" & Exe & """ 80") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' ReadLine blocks until the process prints, so the tests start only after it reports that
        ' it is listening. Any other first line, or none, aborts the fixture.
        Dim Line As String = Server.StandardOutput.ReadLine()
        If Line <> "listening on port 80" Then Throw New InvalidOperationException("licence server stand-in did not start: " & Line)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Kills only a process this fixture started.
        If Server IsNot Nothing Then Server.Kill()
    End Sub
End Class

<Collection("Forms")>
Public Class LicenseTests
    Implements IClassFixture(Of LicenseServerFixture), IDisposable
    ''' <summary>
    ''' xUnit builds a new instance for each test, so this captures the context before every test,
    ''' and Dispose puts it back after NewInAppBilling has replaced it.
    ''' </summary>
    Private ReadOnly OldContext As SynchronizationContext = SynchronizationContext.Current

    Public Sub Dispose() Implements IDisposable.Dispose
        SynchronizationContext.SetSynchronizationContext(OldContext)
    End Sub

    ''' <summary>
    ''' The program's state as frmMain_Load leaves it, with the HTTP jobs finishing on this thread.
    ''' </summary>
    Private Shared Function NewInAppBilling() As clsInAppBilling
        TestApp.Init()
        ' The context is installed before the constructor runs, so anything clsInAppBilling starts
        ' there already sees it.
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Return New clsInAppBilling
    End Function

    <Fact>
    Public Sub LicenceFileRoundTrip()
        Dim Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(Dir)
        Dim Row As New clsMap
        Row.Put("appname", "C4Timekeeper")
        Row.Put("user_uid", "anna@example.org")
        Row.Put("lizenzkey", "3F0A1-9C2E4-0B7D5-A1163")
        Row.Put("product", "1month")
        Row.Put("lizenzend", "86400000")
        Dim Written As New clsLicense
        ' One clsLicense writes test.lic in a fresh temporary folder and a separate one reads it,
        ' so the values read cannot come from the writer's fields.
        Written.MapToLizenzfile(Row, IO.Path.Combine(Dir, "test.lic"))

        Dim Read As New clsLicense
        Read.LoadLicense(IO.Path.Combine(Dir, "test.lic"))
        Assert.Equal("C4Timekeeper", Read.Appname)
        Assert.Equal("anna@example.org", Read.User_uid)
        Assert.Equal("3F0A1-9C2E4-0B7D5-A1163", Read.Lizenzkey)
        Assert.Equal("1month", Read.Product)
        ' lizenzend is stored as the text 86400000 and is read back as a Long of the same value.
        Assert.Equal(86400000L, Read.Lizenzend)

        ' Without a file every value is empty, which sends clsInAppBilling to Activatelicense.
        Read.LoadLicense(IO.Path.Combine(Dir, "missing.lic"))
        Assert.Equal("", Read.Appname)
        Assert.Equal(0L, Read.Lizenzend)
    End Sub

    <Fact>
    Public Sub RestoreIsRefused()
        Dim InApp As clsInAppBilling = NewInAppBilling()
        Dim Refused As Boolean
        Dim Closer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler Closer.Tick, Sub()
                                    ' ToArray copies the open forms first, because closing one
                                    ' inside the loop changes Application.OpenForms.
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        If TypeOf f Is CustomDialog Then
                                            ' Fills the restore form's key box and answers Yes.
                                            ' The key is expected to be refused, which shows as a
                                            ' form titled strProductNotRestored that a later tick
                                            ' flags and closes.
                                            CType(f.Controls.Find("clsRestoreProdukt", True)(0), clsRestoreProdukt).txtLizenzkey.Text = "3F0A19C2E40B7D5A1163"
                                            f.DialogResult = DialogResult.Yes
                                        ElseIf f.Text = Starter.language.Value("strProductNotRestored") Then
                                            Refused = True
                                            f.Close()
                                        End If
                                    Next
                                End Sub
        Closer.Start()
        InApp.RestoreTransactions()
        Assert.True(WaitFor(Function() Refused, 10))
        Closer.Stop()
        Assert.False(InApp.IsLicensevalid)
    End Sub

    ''' <summary>
    ''' The menu's In-app billing shows the stand-in's prices; Send e-mail hands the order to xdg-open,
    ''' here a link to touch, which leaves the mailto: link as a file in the current folder.
    ''' </summary>
    <Fact>
    Public Sub BuyFromTheMenuMailsTheOrder()
        TestApp.Init()
        SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        Dim Main As frmMain = Global.C4Timekeeper.My.MyProject.Forms.frmMain
        If Not Main.Visible Then Main.Show()
        Dim Dir As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        IO.Directory.CreateDirectory(Dir)
        ' A symlink named xdg-open that points at touch makes opening the mailto link create an
        ' empty file named after that link.
        Process.Start("ln", "-s /usr/bin/touch " & IO.Path.Combine(Dir, "xdg-open")).WaitForExit()
        Dim OldPath As String = Environment.GetEnvironmentVariable("PATH"), OldDir As String = Environment.CurrentDirectory
        Dim Prices As String = ""
        WhenShown.Answer(Of CustomDialog)(Sub(d)
                                              Dim Order As clsBilling = d.pnlViewHolder.Controls(0)
                                              Prices = Order.rbtBillingId1.Text & Order.rbtBillingId2.Text & Order.rbtBillingId3.Text
                                              Order.rbtBillingId3.Checked = True
                                              Order.UserEMail = "anna@example.org"
                                              d.btnYes.PerformClick()
                                          End Sub)
        Try
            ' Putting the folder first on PATH finds the symlinked xdg-open before any other, and
            ' the current folder decides where touch writes. Both settings are restored in
            ' Finally, even if the wait fails.
            Environment.SetEnvironmentVariable("PATH", Dir & ":" & OldPath)
            Environment.CurrentDirectory = Dir
            Main.mnuInAppBilling_Click()
            Assert.True(WaitFor(Function() IO.Directory.GetFiles(Dir, "mailto*").Length > 0, 10))
        Finally
            Environment.SetEnvironmentVariable("PATH", OldPath)
            Environment.CurrentDirectory = OldDir
        End Try
        Assert.Contains("19.99", Prices)
        Assert.Contains("11.99", Prices)
        Assert.Contains("2.99", Prices)
        ' The file name is the whole link: its recipient, the escaped name of the third product
        ' that was checked, and the e-mail set in the dialog with @ encoded as %40.
        Dim Mail As String = IO.Path.GetFileName(IO.Directory.GetFiles(Dir, "mailto*")(0))
        Assert.StartsWith("mailto:orders@licensing.example?", Mail)
        Assert.Contains(Uri.EscapeDataString(Starter.language.Value("strInAppBillingId3")), Mail)
        Assert.Contains("anna%40example.org", Mail)
        ' Sending the order does not by itself make the licence valid.
        Assert.False(Main.InApp.IsLicensevalid)
    End Sub
End Class

''' <summary>
''' frmMain's licence state without the licence server: no stand-in is started here, and the
''' no-internet test sends the program's requests to a proxy that refuses them, as if offline.
''' </summary>
<Collection("Forms")>
Public Class LicenseOfflineTests
    Private ReadOnly Main As frmMain

    Public Sub New()
        TestApp.Init()
        Main = Global.C4Timekeeper.My.MyProject.Forms.frmMain
        If Not Main.Visible Then Main.Show()
    End Sub

    <Fact>
    Public Sub TitleShowsTheLiteVersion()
        ' With no licence, the title ends with a dash and the lite-version text.
        Assert.EndsWith(" - " & Starter.language.Value("strLiteVersion"), Main.ToolBar1.Titel)
    End Sub

    <Fact>
    Public Sub BuyWithoutInternetShowsTheNoInternetMessage()
        Dim Shown As Boolean
        Dim Closer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler Closer.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
                                        If f.Text = Starter.language.Value("strNoInternet") Then
                                            Shown = True
                                            f.Close()
                                        End If
                                    Next
                                End Sub
        ' A default proxy that refuses connections makes requests that use it fail as if offline;
        ' the old proxy is put back in Finally.
        Dim OldProxy As IWebProxy = WebRequest.DefaultWebProxy
        WebRequest.DefaultWebProxy = New WebProxy("http://127.0.0.1:9")
        ' The timer starts before the call because the call may not return until the no-internet
        ' message is closed; a Forms timer still ticks inside that message's modal loop.
        Closer.Start()
        Try
            Main.mnuInAppBilling_Click()
        Finally
            Closer.Stop()
            WebRequest.DefaultWebProxy = OldProxy
        End Try
        Assert.True(Shown)
    End Sub
End Class
