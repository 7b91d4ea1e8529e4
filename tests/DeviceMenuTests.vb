''' <summary>
''' The device, Help and Impressum menus of frmMain, called as its menu calls them (CallByName on
''' the item's name).
''' </summary>
<Collection("Forms")>
Public Class DeviceMenuTests
    Private ReadOnly Main As frmMain

    Public Sub New()
        TestApp.Init()
        Main = Global.C4Timekeeper.My.MyProject.Forms.frmMain
        If Not Main.Visible Then Main.Show()
    End Sub

    ''' <summary>
    ''' Sync mode GPS, menu BT GPS: Cancel in the device dialog connects nothing; after OK the
    ''' receiver's clock runs 3 s ahead, so the main clock's offset lngTimer becomes about -3000.
    ''' </summary>
    <Fact>
    Public Sub BtGpsReceiverSetsTheClockOffset()
        Dim OldMode As String = manager.GetString("lstClockSynchModus")
        manager.SetString("lstClockSynchModus", "GPS")
        Environment.SetEnvironmentVariable("C4T_GPS_OFFSET_MS", "3000")
        ' The device dialog is the open form with an OK button.
        Dim Answer = Sub(Result As DialogResult)
                         Dim Tmr As New Timer With {.Interval = 100}
                         AddHandler Tmr.Tick, Sub()
                                                  Dim Dialog = Application.OpenForms.OfType(Of Form).FirstOrDefault(Function(f) f.AcceptButton IsNot Nothing)
                                                  If Dialog Is Nothing Then Return
                                                  Tmr.Stop()
                                                  Dialog.DialogResult = Result
                                              End Sub
                         Tmr.Start()
                     End Sub
        ' Cancel in the device dialog connects nothing.
        Answer(DialogResult.Cancel)
        CallByName(Main, "mnuBtDevice_Click", CallType.Method)
        Dim Cancelled As Boolean = Main.BtGps.IsConnected
        Answer(DialogResult.OK)
        CallByName(Main, "mnuBtDevice_Click", CallType.Method)
        Dim Until As Date = Date.Now.AddSeconds(5)
        While Math.Abs(lngTimer + 3000) > 200 AndAlso Date.Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        manager.SetString("lstClockSynchModus", OldMode)
        Environment.SetEnvironmentVariable("C4T_GPS_OFFSET_MS", Nothing)
        Dim Offset As Long = lngTimer
        lngTimer = 0
        Assert.False(Cancelled)
        Assert.True(Main.BtGps.IsConnected)
        Assert.InRange(Offset, -3200L, -2800L)
    End Sub

    ''' <summary>
    ''' A receiver that connects to the Bluetooth GPS listener is read until it leaves, which ends the
    ''' connection with its event; StopListener then ends the listener's wait for the next one.
    ''' </summary>
    <Fact>
    Public Sub IncomingReceiverIsReadUntilItLeavesAndStopListenerEndsTheWait()
        Dim Bt As New clsBlueGps
        Dim Seen As New List(Of String)
        AddHandler Bt.Locationchanged, Sub(l) Seen.Add("position")
        AddHandler Bt.ShowBlueGPSInfo, Sub(Connected) Seen.Add("connected " & Connected)
        Dim Lsnr As Object = GetType(clsBlueGps).GetField("_lsnr", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Bt)
        Dim Tcp As TcpListener = Lsnr.GetType.GetField("_tcp", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Lsnr)
        Using Receiver As New TcpClient
            Receiver.Connect(CType(Tcp.LocalEndpoint, IPEndPoint))
            Dim Line() As Byte = Encoding.ASCII.GetBytes("$GNRMC,101530.00,A,4629.8340,N,01121.2730,E,12.5,271.3,140624,,,A*71" & vbCrLf)
            Receiver.GetStream.Write(Line, 0, Line.Length)
        End Using
        WaitFor(Function() Seen.Count >= 2, 5)
        Bt.StopListener()
        ' The wait that StopListener ends fails on the listener's own thread, after this returns.
        Threading.Thread.Sleep(1000)
        Assert.Equal({"position", "connected False"}, Seen)
    End Sub

    ''' <summary>
    ''' Without a sensor kit, menu USB button ends in its not-found toast; a trigger line from the
    ''' kit ("b"), fed to the reader its serial port fills, records a stop in the main table.
    ''' </summary>
    <Fact>
    Public Sub UsbButtonNotFoundAndATriggerRecordsAStop()
        CallByName(Main, "mnuUsbDevice_Click", CallType.Method)
        Assert.Contains(Application.OpenForms.OfType(Of ToastMessageShow)(),
                        Function(t) t.lblMessage.Text = language.Value("strUSBDeviceNotFound"))
        Assert.False(Main.Usb.IsConnected)
        Dim Rows As Integer = Main.scrTable.GetSize
        Dim Reader As clsAsynctext = GetType(clsFelUsb).GetField("_asynctext", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Main.Usb)
        Reader.UsbData(Encoding.ASCII.GetBytes("b" & vbLf))
        Assert.Equal(Rows + 1, Main.scrTable.GetSize)
    End Sub

    ''' <summary>
    ''' Menu Help and Impressum open their page in a dialog with its title and Ok; Ok closes it.
    ''' (Mono's WebBrowser does not give the page back as DocumentText.)
    ''' </summary>
    <Fact>
    Public Sub HelpAndImpressumOpenTheirDialogUntilOk()
        Dim Seen As New List(Of String)
        For Each Item As String In {"mnuHelp", "mnuImpressum"}
            WhenShown.Answer(Of CustomDialog)(Sub(d)
                                                  Seen.AddRange({d.Text, d.btnYes.Text, d.pnlViewHolder.Controls(0).GetType.Name})
                                                  d.btnYes.PerformClick()
                                                  Seen.Add(d.DialogResult.ToString())
                                                  ' Closes a dialog that Ok left open, so the test fails instead of hanging.
                                                  d.Close()
                                              End Sub)
            CallByName(Main, Item & "_Click", CallType.Method)
        Next
        Assert.Equal({language.Value("strHelp"), "Ok", "WebBrowser", "Yes", "Impressum", "Ok", "WebBrowser", "Yes"}, Seen)
    End Sub
End Class
