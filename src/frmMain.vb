' Runs the main stopwatch screen. Each stop from the on-screen button or a USB button becomes a
' clsLogline in lstLogMain and a row in scrTable, and each change is written to Backup.tmp, which
' frmMain_Load reads back on the next start. In normal stop mode each stop appends a numbered
' line. In extra mode the stop time goes into the one activated row, and its difference against
' that row's ideal time is shown. Shown and stored times are corrected by the shared offset
' lngTimer, which comes from the atom time service, from GPS fixes or from manual synchronisation.
' Menu and toolbar clicks reach the mnu..._Click methods by name through CallByName, and saving as
' CSV clears the list, the table and the backup.
Imports System.IO
Imports System.Threading
Imports System.Data.SQLite
Imports InTheHand
Imports System
Imports System.Device
Imports System.Net.NetworkInformation

Public Class frmMain
    ''' <summary>
    ''' Side menu built by InitMenu. Its ItemClick events carry the clicked panel, whose Tag names
    ''' the handler to call.
    ''' </summary>
    Private WithEvents MyMenu As clsMenu
    ''' <summary>
    ''' Lock-out after a stop in milliseconds, taken from the delaytime setting given in seconds.
    ''' For example "2" gives 2000, and 0 means no lock-out.
    ''' </summary>
    Dim lgdelaytime As Long
    ''' <summary>
    ''' Gate for stops. While it is False, btnStop_Click and DataFromUSBDevice ignore new stops, and
    ''' delaytime_Tick sets it back to True.
    ''' </summary>
    Dim IsExternKeyUp As Boolean = True
    ''' <summary>
    ''' Set to True whenever the backup is rewritten and to False when everything is deleted.
    ''' </summary>
    Dim IsFileChanged As Boolean

    ''' <summary>
    ''' The four device and time objects are created in frmMain_Resize. UpdateSetting and
    ''' UpdateClockSynchModus call into them, so they must exist before those methods run.
    ''' </summary>
    Public WithEvents Usb As clsFelUsb
    Public WithEvents BtGps As clsBlueGps
    Public WithEvents Gps As clsGps
    Public WithEvents Atomtime As clsAtomtime
    ''' <summary>
    ''' Becomes True once the atom time service has delivered a non-zero time. UpdateClockSynchModus
    ''' warns about a missing connection only while it is False.
    ''' </summary>
    Public IsAtomTimeSet As Boolean = False
    Public LiteLimitTimer As System.Windows.Forms.Timer
    Public LiteLimitTime As Long

    Public WithEvents InApp As clsInAppBilling
    Public WithEvents InfoMsgbox As CustomDialog

    ''' <summary>
    ''' Log lines in display order. Row i of scrTable holds lstLogMain(i) as its value, and the
    ''' index-based deletion below removes the same index from both.
    ''' </summary>
    Dim lstLogMain As New List(Of clsLogline)

    ''' <summary>
    ''' Light and dark shades for the menu title gradient; the dark one also colours the toolbar.
    ''' </summary>
    Public BackColorLite As Color = Color.FromArgb(152, 188, 208)
    Public BackColorDark As Color = Color.FromArgb(96, 125, 139)
    ''' <summary>
    ''' One keyboard form, created on load and reused for every start time change.
    ''' </summary>
    Dim Keyboard As frmKeyboard

    ''' <summary>
    ''' Order matters here. UpdateSetting sets Precision and the measurement flag before a restored
    ''' backup is turned into rows by RestoreAppStatus.
    ''' </summary>
    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.ProductName
        KeepAlive(True)

        ' The context menu is rebuilt from scratch. Its two entries are told apart in
        ' mnuItem_ItemClicked by their Name, so those names must match the cases there.
        cxtMenu.Items.Clear()

        Dim myTitel As New ToolStripLabel With {.Text = language.Value("ChangeStarttime"),
                                                  .Name = "Title",
                                                  .Font = New Font(DefaultFont, FontStyle.Bold)}
        Dim mySep As New ToolStripSeparator
        Dim mnuThisItem As New ToolStripMenuItem With {.Text = language.Value("ThisStarttime"),
                                                       .Name = "ThisStarttime"}
        Dim mnuAllTheItems As New ToolStripMenuItem With {.Text = language.Value("AllStarttimes"),
                                                          .Name = "AllStarttimes"}
        cxtMenu.Items.Add(myTitel)
        cxtMenu.Items.Add(mySep)
        cxtMenu.Items.Add(mnuThisItem)
        cxtMenu.Items.Add(mnuAllTheItems)

        ' The Bluetooth image is a square that fits both the gap between btnStop and btnOpen less
        ' 10 and half the status bar height. For example, a 60 gap and an 80 high bar give 40 by
        ' 40, placed 5 to the right of btnStop and bottom-aligned with it.
        imgBluetoothButton.Width = Math.Min(btnOpen.Left - btnStop.Right - 10, pnlStatusleiste.Height / 2)
        imgBluetoothButton.Height = imgBluetoothButton.Width
        imgBluetoothButton.Left = btnStop.Right + 5
        imgBluetoothButton.Top = btnStop.Bottom - imgBluetoothButton.Height

        CalcScale(Toolbar1.Height)
        Toolbar1.BackColor = BackColorDark
        VersionName = My.Application.Info.Version.ToString
        VersionCode = 1
        InitMenu()

        GpsTimer.Enabled = True
        Keyboard = New frmKeyboard
        ' InApp must exist before ShowAppname and before any stop, because both read its licence
        ' state.
        InApp = New clsInAppBilling
        Call ShowAppname()

        UpdateSetting()
        IsFileChanged = False
        ' A leftover backup exists only if the last session neither saved nor deleted its lines,
        ' so those lines are loaded and redrawn.
        If File.Exists(Starter.myUserAppDataPath & "\" & Starter.BackupPath & "\Backup.tmp") Then
            lstLogMain = OpenBackupFile(Starter.myUserAppDataPath & "\" & Starter.BackupPath & "\Backup.tmp")
            RestoreAppStatus()
        End If
        IsMainFormVisible = True
    End Sub

    Private Sub frmMain_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        Call InitStarter()
        ' The device and sync objects are made on the first resize only, so a later resize keeps
        ' their connections and the running sync.
        If Usb IsNot Nothing Then Exit Sub
        Atomtime = New clsAtomtime
        Gps = New clsGps
        Usb = New clsFelUsb
        BtGps = New clsBlueGps
    End Sub

    ''' <summary>
    ''' The time is taken before the gate check, so StopTime holds the latest press even when the
    ''' press itself is ignored during the lock-out.
    ''' </summary>
    Private Sub btnStop_Click(sender As Object, e As EventArgs) Handles btnStop.Click
        StopTime = B4xDatetimeNow()
        If IsExternKeyUp = True Then
            SavLapToScrollView()
            ' With a delay, further stops are dropped until delaytime_Tick reopens the gate. With
            ' zero delay the gate stays open.
            If lgdelaytime > 0 Then
                IsExternKeyUp = False
                delaytime.Interval = lgdelaytime
                delaytime.Enabled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Fires once per lock-out: it reopens the gate and stops itself.
    ''' </summary>
    Private Sub delaytime_Tick(sender As Object, e As EventArgs) Handles delaytime.Tick
        IsExternKeyUp = True
        delaytime.Enabled = False
    End Sub

    ''' <summary>
    ''' Nothing happens with an empty table. A Yes result saves under a timestamp name and a Cancel
    ''' result asks for a name first; any other result does nothing.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim mySaveMsgBox As clsMsgBox
        Dim myMsgboxResult As DialogResult
        If scrTable.GetSize = 0 Then Exit Sub
        mySaveMsgBox = New clsMsgBox(language.Value("SaveOrSaveAsData2"),
                                     language.Value("SaveData"),
                                     language.Value("Save"),
                                     language.Value("strCancel"),
                                     language.Value("SaveAs"))
        myMsgboxResult = mySaveMsgBox.ShowDialog()
        If myMsgboxResult = DialogResult.Yes Then
            Call SaveLapAsCSVFile("")
        ElseIf myMsgboxResult = DialogResult.Cancel Then
            Dim myFilename As String
            myFilename = InputBox(language.Value("strInputFileName"),
                                  language.Value("SaveAs"))
            ' InputBox returns "" on cancel, and SaveLapAsCSVFile then falls back to the timestamp
            ' name. Slashes and backslashes are replaced because they would be read as folders.
            Call SaveLapAsCSVFile(myFilename.Replace("/", "_").Replace("\", "_").Trim)
        End If
    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        ' OpenMode is 1 here and 0 in mnuStartTableExtraOpen_Click. A confirmed choice replaces
        ' the list, and the table is rebuilt in the mode of the loaded lines.
        frmShowSavedLaps.OpenMode = 1
        If frmShowSavedLaps.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lstLogMain = frmShowSavedLaps.lstLoglineReturn
            Call UpdateSetting()
            Call RestoreAppStatus()
        End If
    End Sub

    ''' <summary>
    ''' Turns one stop into a log line or an extra-mode entry. The backup is rewritten in every case
    ''' except the lite-limit stop.
    ''' </summary>
    Private Sub SavLapToScrollView()
        Dim Logline As New clsLogline
        '# Stopmodus NORMAL
        If IsStopmodusNormal Then
            ' Without a valid licence, no line is added once the list holds five. The next stop
            ' shows a toast and returns before the backup.
            If InApp.IsLicensevalid = False And lstLogMain.Count >= 5 Then
                Dim LiteLimit As New ToastMessageShow(language.Value("LiteVersion"), "")
                LiteLimit.Show()
                Exit Sub
            End If
            Logline.Number = lstLogMain.Count + 1
            ' Taken from the clock now, not from StopTime: milliseconds of DateTime.Now, minus the
            ' offset lngTimer, plus lngSecGpsToFunk. The clock label shows the same value without
            ' lngSecGpsToFunk.
            Logline.StopTime = DateTime.Now.Ticks / TimeSpan.TicksPerMillisecond - lngTimer + lngSecGpsToFunk
            Logline.color = Color.White
            lstLogMain.Add(Logline)
            Call AddLineToTableScrollView(Logline)
        Else
            '# Stopmodus EXTRA
            Call AddItemStopmodusExtra()
        End If
        Call CreateUpdateBackup()
    End Sub

    ''' <summary>
    ''' Rewrites Backup.tmp with the whole list, so the file follows every change that calls this.
    ''' </summary>
    Private Sub CreateUpdateBackup()
        Call SaveBackupFile(lstLogMain, Starter.myUserAppDataPath & "\" & Starter.BackupPath & "\Backup.tmp")
        IsFileChanged = True
    End Sub

    ''' <summary>
    ''' Rebuilds the table from lstLogMain, after a restart or after opening saved laps. The mode is
    ''' not stored separately; it is read from the first line, where a UserId above 0 means extra
    ''' mode.
    ''' </summary>
    Private Sub RestoreAppStatus()
        Dim GroupNr As Integer = 0
        Dim LastNumber As String = ""

        scrTable.Clear()
        Call ChangeTableHaeder()
        If lstLogMain.Count > 0 Then
            '# Stopmodus ist mit der 1. Eintrag identisch
            LastNumber = lstLogMain(0).Number
            If lstLogMain(0).UserId > 0 Then
                IsStopmodusNormal = False
            Else
                IsStopmodusNormal = True
            End If
            ' The header is laid out again because the mode read above may differ from the one
            ' used for the first layout.
            Call ChangeTableHaeder()

            ' Consecutive lines with the same Number share a colour, and the colour index flips
            ' between 0 and 1 when the number changes. Numbers 1,1,2,3,3 get indices 0,0,1,0,0.
            For i = 0 To lstLogMain.Count - 1
                Dim myLog As clsLogline = lstLogMain(i)
                If LastNumber <> myLog.Number Then
                    If GroupNr = 0 Then
                        GroupNr = 1
                    Else
                        GroupNr = 0
                    End If
                    LastNumber = myLog.Number
                End If
                myLog.color = lstColor(GroupNr)
                Call AddLineToTableScrollView(myLog)
            Next
        Else
            IsStopmodusNormal = True
        End If
    End Sub

    ''' <summary>
    ''' Normal rows are added inside ItemStopmodusNormal and the view then scrolls to the end. Extra
    ''' rows are built here and added with a fixed height of 214.
    ''' </summary>
    Private Sub AddLineToTableScrollView(Logline As clsLogline)
        If IsStopmodusNormal Then
            Call ItemStopmodusNormal(Logline)

            scrTable.ScrollToItem(scrTable.items.Count)
        Else
            scrTable.Add(ItemStopmodusExtra(Logline), 214, Logline)
        End If
    End Sub

    ''' <summary>
    ''' In extra mode the stop goes into the activated row instead of a new line. Without an
    ''' activated row only a message is shown.
    ''' </summary>
    Private Sub AddItemStopmodusExtra()
        Dim index As Integer

        index = GetCheckedItem()
        If index = -1 Then
            MsgBox(language.Value("PleaseActivateItem"),
                   MsgBoxStyle.MsgBoxSetForeground,
                   language.Value("ItemNotActive"))
        Else
            ' The row control is the parent of the panel stored at that index, the same lookup
            ' ChangeStarttime_Clicked uses.
            Dim myLayItem As layItemExtra = CType(scrTable.GetPanel(index).Parent, layItemExtra)
            Dim myLog As clsLogline = CType(scrTable.GetValue(index), clsLogline)
            myLog.StopTime = StopTime
            myLayItem.lblStoptime.Text = getConvertTickTo_HHmmssms(myLog.StopTime, Precision)

            ' Subtracts GetTicksToDay() and the ideal time from the stop time. For example, 1000 -
            ' 200 - 700 gives 100, shown in the non-negative colour, while 1000 - 200 - 900 gives
            ' -100, shown in red.
            myLog.difference = myLog.StopTime - GetTicksToDay() - myLog.IdealTime
            myLayItem.lblDifference.Text = getConvertTickTo_HHmmssms(myLog.difference, Precision)
            Dim aColor As Color
            If myLog.difference >= 0 Then
                aColor = Color.FromArgb(0, 128, 0)
            Else
                aColor = Color.Red
            End If
            myLayItem.lblDifference.ForeColor = aColor
        End If
    End Sub

    ''' <summary>
    ''' Builds a normal-mode row, wires its edit, delete and double-click handlers, and adds it with
    ''' the log line as its value.
    ''' </summary>
    Private Sub ItemStopmodusNormal(Logline As clsLogline)
        Dim pnl As New layItemNormal
        AddHandler pnl.lblEdit.Click, AddressOf lblEdit_Click
        AddHandler pnl.lblDelete.Click, AddressOf lblDelete_Click
        AddHandler pnl.lblNumber.MouseDoubleClick, AddressOf pnlLine_MouseDoubleClick
        AddHandler pnl.lblStartTime.MouseDoubleClick, AddressOf pnlLine_MouseDoubleClick
        pnl.Width = scrTable.Width - 25 * mAllg.Scale
        pnl.color = Color.White
        pnl.Height = 50
        pnl.lblNumber.Text = Logline.Number
        pnl.lblStartTime.Text = getConvertTickTo_HHmmssms(Logline.StopTime, Precision)
        ' The stop time label is sized to fit the text "00:00:00.000", and the number label takes
        ' the same font so both columns match.
        Call TextResizer(pnl.lblStartTime, "00:00:00.000", mAllg.Scale)
        pnl.lblNumber.Font = pnl.lblStartTime.Font

        scrTable.Add(pnl, pnl.Height, Logline)
    End Sub

    ''' <summary>
    ''' Builds an extra-mode row without adding it. Both the row Tag and, once added, the table
    ''' value hold the log line.
    ''' </summary>
    Private Function ItemStopmodusExtra(Logline As clsLogline) As layItemExtra
        Dim pnl As New layItemExtra
        pnl.Width = scrTable.Width - 25 * mAllg.Scale
        pnl.BackColor = Logline.color
        pnl.Tag = Logline

        AddHandler pnl.imgActiv.Click, AddressOf imgActiv_Click
        AddHandler pnl.lblCxtmenu.MouseDown, AddressOf lblCxtmenu_MouseDown
        pnl.lblCxtmenu.ContextMenuStrip = cxtMenu

        ' Sized with a leading minus so a negative difference still fits. All time labels then
        ' share a regular-style copy of that font.
        Call TextResizer(pnl.lblStarttime, "-00:00:00.000", 1)

        Dim myFont As New Font(pnl.lblStarttime.Font.FontFamily, pnl.lblStarttime.Font.Size, FontStyle.Regular)

        Logline.InitView(pnl.imgActiv)

        pnl.lblNumber.Text = Logline.Number
        pnl.lblNumber.Font = New Font(myFont.FontFamily, myFont.Size * 1.2)
        pnl.lblStarttime.Text = getConvertTickTo_HHmmss(Logline.StartTime)
        pnl.lblStarttime.Font = myFont
        ' Zero values leave the label text untouched, so an unset time is not written as a
        ' formatted zero.
        If Logline.TargetTime <> 0 Then pnl.lblTargetTime.Text = getConvertTickTo_HHmmss(Logline.TargetTime)
        pnl.lblTargetTime.Font = myFont
        If Logline.IdealTime <> 0 Then pnl.lblIdealTime.Text = getConvertTickTo_HHmmss(Logline.IdealTime)
        pnl.lblIdealTime.Font = myFont
        If Logline.StopTime <> 0 Then pnl.lblStoptime.Text = getConvertTickTo_HHmmssms(Logline.StopTime, Precision)
        pnl.lblStoptime.Font = myFont
        If Logline.difference <> 0 Then pnl.lblDifference.Text = getConvertTickTo_HHmmssms(Logline.difference, Precision)
        pnl.lblDifference.Font = myFont
        pnl.lblSektor.Text = Logline.Sektor

        ' The other labels scale from the shared size. A 10 point base gives 12 for the number, 15
        ' for the menu mark and 7 for the column captions. The Integer conversion rounds, so an 11
        ' point base gives 8-point captions.
        pnl.lblCxtmenu.Font = New Font(pnl.lblCxtmenu.Font.FontFamily, myFont.Size * 1.5)
        Dim gr As Integer = myFont.Size * 0.7
        pnl.lblCol1.Font = New Font(myFont.FontFamily, gr)
        pnl.lblCol2.Font = New Font(myFont.FontFamily, gr)
        pnl.lblCol3.Font = New Font(myFont.FontFamily, gr)
        pnl.lblCol4.Font = New Font(myFont.FontFamily, gr)
        pnl.lblCol5.Font = New Font(myFont.FontFamily, gr)

        Dim aColor As Color
        If Logline.difference >= 0 Then
            aColor = Color.FromArgb(0, 128, 0)
        Else
            aColor = Color.Red
        End If
        pnl.lblDifference.ForeColor = aColor

        Return pnl
    End Function

    ''' <summary>
    ''' Returns the index of the first activated row, or -1 when no row is activated or the table is
    ''' empty.
    ''' </summary>
    Private Function GetCheckedItem() As Integer
        For i = 0 To scrTable.GetSize - 1
            Dim Logline As clsLogline = CType(scrTable.GetValue(i), clsLogline)
            If Logline.getActivated() = True Then
                Return i
            End If
        Next i
        Return -1
    End Function

    ''' <summary>
    ''' The picture box sits one container below the row, so two Parent steps reach the row.
    ''' </summary>
    Private Sub imgActiv_Click(sender As Object, e As EventArgs)
        Dim layItem As layItemExtra = CType(CType(sender, PictureBox).Parent.Parent, layItemExtra)
        Dim Lgline As clsLogline = CType(scrTable.GetValue(scrTable.GetItemFromView(layItem)), clsLogline)
        Lgline.setActivated(True)
        ' In extra mode every row is deactivated and then this one is activated again, so at most
        ' one row is active for GetCheckedItem to find.
        If IsStopmodusNormal = False Then
            Call SetAktiveRadioButton(Lgline)
        End If
    End Sub

    Private Sub SetAktiveRadioButton(Lgline As clsLogline)
        For i = 0 To scrTable.GetSize - 1
            Dim Logline As clsLogline = CType(scrTable.GetValue(i), clsLogline)
            Logline.setActivated(False)
        Next i
        Lgline.setActivated(True)
    End Sub

    ''' <summary>
    ''' Edits the number of a normal row. Blank input, including a cancelled InputBox that returns
    ''' an empty string, changes nothing. Otherwise the label, the log line and the backup are
    ''' updated.
    ''' </summary>
    Private Sub lblEdit_Click(sender As Object, e As EventArgs)
        Dim layItem As layItemNormal = CType(CType(sender, Label).Parent, layItemNormal)
        Dim NewUserNr As String = InputBox(language.Value("UserNumber"),
                                           language.Value("EditChange"),
                                           layItem.lblNumber.Text)
        If NewUserNr.Trim.Length <> 0 Then
            layItem.lblNumber.Text = NewUserNr.Trim
            CType(scrTable.GetValue(scrTable.GetItemFromView(layItem)), clsLogline).Number = NewUserNr.Trim
            Call CreateUpdateBackup()
        End If
    End Sub

    Private Sub lblDelete_Click(sender As Object, e As EventArgs)
        Dim layItem As layItemNormal = CType(CType(sender, Label).Parent, layItemNormal)
        Dim myLog As clsLogline = CType(scrTable.GetValue(scrTable.GetItemFromView(layItem)), clsLogline)
        ' Whether the delete covers a group is decided from the clicked row's cyan mark before
        ' anything is removed.
        Dim IsMultipleDelete As Boolean = (myLog.color = Color.Cyan)
        Dim answer As Integer
        If IsMultipleDelete = True Then
            answer = MsgBox(language.Value("msgSicher"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, language.Value("DeleteAll"))
        Else
            answer = MsgBox(language.Value("msgSicher"), MsgBoxStyle.Question + MsgBoxStyle.YesNo, language.Value("Delete"))
        End If

        If answer = vbYes Then
            scrTable.RemoveAt(scrTable.GetItemFromView(layItem))
            lstLogMain.RemoveAt(layItem.Tag)
            If IsMultipleDelete = True Then
                ' Runs backwards so RemoveAt does not shift the rows still to be checked. Each hit
                ' removes the same index from lstLogMain and scrTable, which keeps the two in step
                ' only while they share one order.
                For i = scrTable.GetSize - 1 To 0 Step -1
                    Dim lg As clsLogline = CType(scrTable.GetValue(i), clsLogline)
                    If lg.color = Color.Cyan Then
                        lstLogMain.RemoveAt(i)
                        scrTable.RemoveAt(i)
                    End If
                Next
            End If
            Call CreateUpdateBackup()
        End If
    End Sub

    ''' <summary>
    ''' Shows the corrected time of day: current milliseconds minus lngTimer. A zero offset shows
    ''' the local clock.
    ''' </summary>
    Private Sub GpsTimer_Tick(sender As Object, e As EventArgs) Handles GpsTimer.Tick
        Dim myTimer As Long = DateTime.Now.Ticks / TimeSpan.TicksPerMillisecond - lngTimer
        lblClock.Text = getConvertTickTo_HHmmss(myTimer)
    End Sub

    ''' <summary>
    ''' Places the side menu at the toolbar's top-left corner, 80 percent of the form width,
    ''' reaching to 20 short of the form height below the toolbar top.
    ''' </summary>
    Private Sub InitMenu()
        MyMenu = New clsMenu()
        Me.Controls.Add(MyMenu)
        MyMenu.Location = New Point(Toolbar1.Left, Toolbar1.Top)
        MyMenu.Width = Me.Width * 0.8
        MyMenu.Height = Me.Height - Toolbar1.Top - 20
        MyMenu.TitleGradient(BackColorLite, BackColorDark)
        MyMenu.Titel = My.Application.Info.ProductName & vbCrLf &
            "Version " & My.Application.Info.Version.ToString & vbCrLf &
            My.Application.Info.Copyright & vbCrLf &
            My.Application.Info.CompanyName

        ' Each item name has "_Click" appended and is then called as a method, so every name here
        ' must match an mnu..._Click Sub. Those Subs are not Private because CallByName binds late
        ' and finds only public members.
        MyMenu.AddMenuText(language.Value("Settings"), "mnuSettings", &HF013, Color.White, Color.White, False)
        MyMenu.AddMenuText(language.Value("Synchronize"), "mnuSincronize", &HF017, Color.White, Color.White, False)
        MyMenu.AddSeparator()
        MyMenu.AddMenuText(language.Value("strStartTable"), "mnuStartTable", &HF03A, Color.White, Color.White, False)
        MyMenu.AddSeparator()
        MyMenu.AddMenuText(language.Value("strStartTableExtra"), "mnuStartTableExtra", &HF022, Color.White, Color.White, False)
        MyMenu.AddMenuText(language.Value("strStartTableExtraOpen"), "mnuStartTableExtraOpen", &HF115, Color.White, Color.White, False)
        MyMenu.AddSeparator()
        MyMenu.AddMenuItem(language.Value("strBtGpsMouse"), "mnuBtDevice", My.Resources.GPS_Bluetooth, Color.White)
        MyMenu.AddMenuItem(language.Value("strUSBGpsMouse"), "mnuUSBGPSMouse", My.Resources.GPS_USB, Color.White)
        MyMenu.AddMenuText(language.Value("strUsbButton"), "mnuUsbDevice", &HE1E0, Color.White, Color.White, True)
        MyMenu.AddSeparator()
        MyMenu.AddMenuText(language.Value("strInAppBilling"), "mnuInAppBilling", &HF291, Color.White, Color.White, False)
        MyMenu.AddMenuText(language.Value("strRestoreTransactions"), "mnuRestoreTransactions", &HF021, Color.White, Color.White, False)
        MyMenu.AddMenuText(language.Value("strHelp"), "mnuHelp", &HF29C, Color.White, Color.White, False)
        MyMenu.AddSeparator()
        MyMenu.AddMenuText("Impressum", "mnuImpressum", Asc("§"), Color.White, Color.White, False)
        MyMenu.AddMenuText("Info", "mnuInfo", &HF05A, Color.White, Color.White, False)
        ToolBar1.lbltitel.Text = Me.Text
        ToolBar1.UpIndicator = clsToolBar.IndicatorType.Indicator_Menu
        ' The bar button name is dispatched the same way and reaches mnuDeleteAll_Click.
        ToolBar1.AddBarButton(&HF014, "mnuDeleteAll", True)
    End Sub

    ''' <summary>
    ''' Dispatches by name: a panel Tag of "mnuHelp" calls mnuHelp_Click. A name without a matching
    ''' method makes CallByName throw.
    ''' </summary>
    Private Sub MyMenu_ItemClick(sender As Object, e As EventArgs) Handles MyMenu.ItemClick
        Dim ControlName As String = CType(sender, Panel).Tag
        CallByName(Me, ControlName & "_Click", CallType.Method)
    End Sub

    Private Sub ToolBar1_ToolBarClick(sender As Object, e As EventArgs) Handles ToolBar1.ToolBarClick
        Dim ButtonName As String = CType(sender, Control).Tag
        ' An open menu is closed first, and DoEvents lets that close be processed before the
        ' handler runs, since the handler may open a modal dialog.
        If MyMenu.IsVisible Then
            MyMenu.Close()
            Application.DoEvents()
        End If
        CallByName(Me, ButtonName & "_Click", CallType.Method)
    End Sub

    Private Sub ToolBar1_NavigationItemClick(sender As Object, e As EventArgs) Handles ToolBar1.NavigationItemClick
        MyMenu.ShowMenu()
    End Sub

    ''' <summary>
    ''' New preferences are applied only when the dialog is confirmed.
    ''' </summary>
    Sub mnuSettings_Click()
        If frmPreferenceScreen.ShowDialog() = Windows.Forms.DialogResult.OK Then
            UpdateSetting()
        End If
    End Sub

    ''' <summary>
    ''' After a confirmed manual synchronisation, lngTimer changes sign and the mode is stored as
    ''' the translated "Manuell". The next UpdateClockSynchModus then takes its last branch and,
    ''' with IsManuelTimeSet True, shows no input-time toast.
    ''' </summary>
    Sub mnuSincronize_Click()
        If frmSincronize.ShowDialog() = Windows.Forms.DialogResult.OK Then
            IsManuelTimeSet = True
            lngTimer = lngTimer * -1
            manager.SetString("lstClockSynchModus", language.Value("Manuell"))
            imgGPSStatus.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Opacity 0 makes the main form invisible while the modal start table is open; it is shown
    ''' again when that table closes.
    ''' </summary>
    Sub mnuStartTable_Click()
        Dim frm As New frmStartTable
        Opacity = 0
        frm.ShowDialog()
        Opacity = 1
    End Sub

    Sub mnuStartTableExtra_Click()
        Dim frm As New frmStartTableExtra
        Opacity = 0
        frm.ShowDialog()
        Opacity = 1
    End Sub


    ''' <summary>
    ''' Works like btnOpen_Click but with OpenMode 0. A confirmed choice replaces lstLogMain and
    ''' rebuilds the table.
    ''' </summary>
    Sub mnuStartTableExtraOpen_Click()
        frmShowSavedLaps.OpenMode = 0
        If frmShowSavedLaps.ShowDialog() = Windows.Forms.DialogResult.OK Then
            lstLogMain = frmShowSavedLaps.lstLoglineReturn
            Call UpdateSetting()
            Call RestoreAppStatus()
        End If
    End Sub

    ''' <summary>
    ''' Shows a built-in HTML resource in a web browser control inside a dialog sized by the scale
    ''' factor.
    ''' </summary>
    Sub mnuImpressum_Click()
        Dim WebB As New WebBrowser
        WebB.DocumentText = My.Resources.impressum
        Dim Impressum As New CustomDialog("Impressum", WebB, "Ok", "", "")
        Impressum.Size = New Size(600 * mAllg.Scale, 500 * mAllg.Scale)
        Impressum.ShowDialog()

    End Sub

    ''' <summary>
    ''' Picks the help text by language code prefix. For example "it-CH" gives the Italian text, and
    ''' any language other than German or Italian gives English.
    ''' </summary>
    Sub mnuHelp_Click()
        Dim strFilecontent As String
        If language.Current.StartsWith("de") Then
            strFilecontent = My.Resources.hilfe_de
        ElseIf language.Current.StartsWith("it") Then
            strFilecontent = My.Resources.hilfe_it
        Else
            strFilecontent = My.Resources.hilfe_en
        End If

        Dim WebB As New WebBrowser
        WebB.DocumentText = strFilecontent
        Dim Hilfe As New CustomDialog(language.Value("strHelp"), WebB, "Ok", "", "")
        Hilfe.Size = New Size(700 * mAllg.Scale, 700 * mAllg.Scale)
        Hilfe.ShowDialog()
    End Sub

    ''' <summary>
    ''' The licensed variant adds the licence end date and licence key to the info text.
    ''' </summary>
    Sub mnuInfo_Click()
        If InApp.IsLicensevalid Then
            MsgBox(My.Application.Info.ProductName & vbCrLf &
                                "Version " & VersionName & vbCrLf &
                                language.Value("strLicenseValidUpTo") & " " & InApp.LicenseValidUpTo & vbCrLf &
                                language.Value("strLicensekey") & ":" & vbCrLf &
                                InApp.lizenz.Lizenzkey & vbCrLf & vbCrLf &
                                My.Application.Info.Copyright & vbCrLf &
                                My.Application.Info.CompanyName & vbCrLf &
                                Support & vbCrLf &
                                Homepage,
                       MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "INFO")
        Else
            MsgBox(My.Application.Info.ProductName & vbCrLf &
                                "Version " & VersionName & vbCrLf & vbCrLf &
                                My.Application.Info.Copyright & vbCrLf &
                                My.Application.Info.CompanyName & vbCrLf &
                                Support & vbCrLf &
                                Homepage,
                       MsgBoxStyle.Information + MsgBoxStyle.MsgBoxSetForeground, "INFO")
        End If
    End Sub

    ''' <summary>
    ''' Connects the USB GPS device unless it is already connected, in which case only a toast
    ''' appears.
    ''' </summary>
    Sub mnuUSBGPSMouse_Click()
        If Gps.IsConnected Then
            Dim mnuToastMessageAlert As New ToastMessageShow(language.Value("strUSBButtonIsConnected"), "")
            mnuToastMessageAlert.Show()
            Exit Sub
        End If
        Gps.ConnectUSBDevice()
    End Sub

    ''' <summary>
    ''' Four outcomes: already connected, device selection, Bluetooth present but not enabled, or no
    ''' Bluetooth interface. Each shows its own toast except device selection.
    ''' </summary>
    Sub mnuBtDevice_Click()
        If BtGps.IsConnected Then
            Dim mnuToastMessageAlert As New ToastMessageShow(language.Value("strBluetoothButtonIsConnected"), "")
            mnuToastMessageAlert.Show()
        Else
            If BtGps.IsEnabled Then
                BtGps.SelectBluetooth()
            Else
                If BtGps.InterfaceAvailable Then
                    Dim mnuToastMessageAlert As New ToastMessageShow(language.Value("strBluetoothNoFound"), "")
                    mnuToastMessageAlert.Show()
                Else
                    Dim mnuToastMessageAlert As New ToastMessageShow(language.Value("NoBluetoothAvailable"), "")
                    mnuToastMessageAlert.Show()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Connects the USB button device; an already connected device only gets a toast.
    ''' </summary>
    Sub mnuUsbDevice_Click()
        If Usb.IsConnected Then
            Dim mnuToastMessageAlert As New ToastMessageShow(language.Value("strUSBButtonIsConnected"), "")
            mnuToastMessageAlert.Show()
            Exit Sub
        End If
        Usb.ConnectUSBDevice()
    End Sub

    ''' <summary>
    ''' A valid licence is reported first, and OK still goes on to the price request.
    ''' </summary>
    Sub mnuInAppBilling_Click()
        If InApp.IsLicensevalid Then
            Dim Anwort As MsgBoxResult = MsgBox(language.Value("strLicenseIsValid"),
                           MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.OkCancel + MsgBoxStyle.Information,
                           "Info")
            If Anwort = MsgBoxResult.Ok Then
                Call GetProductsInformation()
            End If
        Else
            Call GetProductsInformation()
        End If
    End Sub

    ''' <summary>
    ''' Restoring is offered only without a valid licence, and the request runs only after a Yes.
    ''' </summary>
    Sub mnuRestoreTransactions_Click()
        If InApp.IsLicensevalid Then
            MsgBox(language.Value("strRestorationNotNecessary"),
                           MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information,
                           "Info")
        Else
            Dim Anwort As MsgBoxResult = MsgBox(language.Value("strCheckRestoreTransactions") & vbCrLf & language.Value("strStartCheck"),
                       MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.YesNo + MsgBoxStyle.Question,
                       language.Value("strRestoreTransactions"))
            If Anwort = MsgBoxResult.Yes Then
                InApp.RestoreTransactions()
            End If
        End If
    End Sub

    ''' <summary>
    ''' An empty list ends here without a question; otherwise the deletion needs a Yes.
    ''' </summary>
    Sub mnuDeleteAll_Click()
        If lstLogMain.Count = 0 Then Exit Sub
        Dim Anwort As MsgBoxResult = MsgBox(language.Value("msgSicher"),
                       MsgBoxStyle.YesNo + MsgBoxStyle.Question,
                       language.Value("DeleteAllItem"))
        If Anwort = MsgBoxResult.Yes Then
            Call DeleteAll()
        End If
    End Sub

    ''' <summary>
    ''' Clears the list and table, returns to normal mode, and removes Backup.tmp so the next start
    ''' does not restore the cleared lines.
    ''' </summary>
    Private Sub DeleteAll()
        lstLogMain.Clear()
        scrTable.Clear()
        IsStopmodusNormal = True
        Call ChangeTableHaeder()
        If File.Exists(Starter.myUserAppDataPath & "\" & Starter.BackupPath & "\Backup.tmp") Then
            File.Delete(Starter.myUserAppDataPath & "\" & Starter.BackupPath & "\Backup.tmp")
        End If
        IsFileChanged = False
    End Sub

    Private Sub ChangeTableHaeder()
        If IsStopmodusNormal Then
            pnlTableHaeder.Visible = True
            ' The scroll panel is shrunk only while it still sits at the header top, as in the
            ' extra layout, so repeated calls in normal mode do not shrink it again. For example,
            ' a 500 high table with a 40 high header gives 453.
            If pnlScrollview.Top = pnlTableHaeder.Top Then
                pnlScrollview.Height = pnlTable.Height - pnlTableHaeder.Height - 7
            End If
            pnlScrollview.Top = pnlTableHaeder.Height
            scrTable.SpaceHeight = 1
            scrTable.Padding = 0
            scrTable.BackColor = Color.Black
        Else
            ' Extra mode hides the header. The scroll panel takes the header's place and nearly
            ' the full table height, with spacing and padding of 5 between the larger rows.
            pnlTableHaeder.Visible = False
            pnlScrollview.Height = pnlTable.Height - 10
            pnlScrollview.Top = pnlTableHaeder.Top
            scrTable.SpaceHeight = 5
            scrTable.Padding = 5
            scrTable.BackColor = Color.FromArgb(217, 215, 222)

        End If
    End Sub

    ''' <summary>
    ''' Toggles the cyan mark on a normal row and its log line. lblDelete_Click deletes all cyan
    ''' lines together.
    ''' </summary>
    Private Sub pnlLine_MouseDoubleClick(sender As Object, e As EventArgs)
        If IsStopmodusNormal = False Then Exit Sub
        Dim layLine As layItemNormal = CType(CType(sender, Label).Parent, layItemNormal)
        Dim myLog As clsLogline = scrTable.GetValue(scrTable.GetItemFromView(layLine))
        If myLog.color = Color.Cyan Then
            layLine.color = Color.White
            myLog.color = Color.White
        Else
            layLine.color = Color.Cyan
            myLog.color = Color.Cyan
        End If
    End Sub

    ''' <summary>
    ''' Same flow as mnuBtDevice_Click, run against bluetooth instead of BtGps.
    ''' </summary>
    Sub mnuBtButton_Click()
        If bluetooth.IsConnected Then
            Dim mnuToastMessageAlert As New ToastMessageShow(language.Value("strBluetoothButtonIsConnected"), "")
            mnuToastMessageAlert.Show()
        Else
            If bluetooth.IsEnabled Then
                bluetooth.SelectBluetooth()
            Else
                If bluetooth.InterfaceAvailable Then
                    Dim mnuToastMessageAlert As New ToastMessageShow(language.Value("strBluetoothNoFound"), "")
                    mnuToastMessageAlert.Show()
                Else
                    Dim mnuToastMessageAlert As New ToastMessageShow(language.Value("NoBluetoothAvailable"), "")
                    mnuToastMessageAlert.Show()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reads the stored preferences into shared fields, then refreshes the device icons and the
    ''' clock synchronisation.
    ''' </summary>
    Private Sub UpdateSetting()
        If manager.GetString("rbtMeasurement") = "GPS" Then
            IsMeasurementGps = True
        Else
            IsMeasurementGps = False
        End If

        ' Maps the precision setting to the code passed to the time formatters: "60/1" gives -1,
        ' "1/1" 0, "1/10" 1, "1/100" 2, "1/1000" 3, and anything else 2.
        Select Case manager.GetString("lstPrecision")
            Case "60/1"
                Precision = -1
            Case "1/1"
                Precision = 0
            Case "1/10"
                Precision = 1
            Case "1/100"
                Precision = 2
            Case "1/1000"
                Precision = 3
            Case Else
                Precision = 2
        End Select

        ' Only one device icon is refreshed, checked in the order USB button, Bluetooth GPS, USB
        ' GPS. ShowMessage False keeps the refresh silent, and with nothing connected the button
        ' image is hidden.
        If Usb.IsConnected Then
            Usb_ShowUSBInfo(False)
        ElseIf BtGps.IsConnected Then
            BtGps_ShowBlueGPSInfo(False)
        ElseIf Gps.IsConnected Then
            Gps_ShowUSBGpsInfo(False)
        Else
            imgBluetoothButton.Image = My.Resources.no_known_connection
            imgBluetoothButton.Visible = False
        End If

        ' An empty delay setting is stored as 0 first, so the multiplication below reads a number.
        If manager.GetString("delaytime") = "" Then manager.SetString("delaytime", 0)
        lgdelaytime = manager.GetString("delaytime") * 1000

        Call UpdateClockSynchModus()
    End Sub

    ''' <summary>
    ''' Applies the clock synchronisation mode. The atom and GPS setups run only when the mode
    ''' differs from OldClockSynchModus; the last branch runs on every call.
    ''' </summary>
    Private Sub UpdateClockSynchModus()
        Select Case manager.GetString("lstClockSynchModus")
            ' The setting holds translated text for atom time and manual mode but the literal
            ' "GPS", so the cases compare against those same forms.
            Case language.Value("Atomtime")
                If Not OldClockSynchModus.ToLower.Contains("atom") Then
                    Call InfoMsgboxClose()
                    ' Each switch of source resets the offset to 0 until the new source delivers a
                    ' time.
                    lngTimer = 0

                    imgGPSStatus.Visible = True
                    imgGPSStatus.Image = My.Resources.atomzeit_off
                    Atomtime.Start()
                    IsManuelTimeSet = False
                    ' Warns only when there is no internet and no atom time has been received yet.
                    If IsInternetConnected() = False And IsAtomTimeSet = False Then
                        imgGPSStatus.Image = My.Resources.atomzeit_off
                        MsgBox(language.Value("NoTimeServer") & vbCrLf &
                               language.Value("ActivateMobile"),
                               MsgBoxStyle.Information, language.Value("ERROR"))
                    End If
                End If

            Case "GPS"
                If OldClockSynchModus <> "GPS" Then
                    Atomtime.Stop_Atomtime()
                    IsManuelTimeSet = False

                    imgGPSStatus.Visible = True
                    lngTimer = 0
                    ' With a GPS device connected, the sync hint stays open until ShowGpsStatus
                    ' sees seven or more satellites and a non-zero offset.
                    If BtGps.IsConnected Or Gps.IsConnected Then
                        Call InfoMsgboxShow()
                        imgGPSStatus.Image = My.Resources.stat_sys_gps_off
                    Else
                        imgGPSStatus.Image = My.Resources.stat_sys_gps_no
                        Dim mnuToastMessageAlert As New ToastMessageShow(language.Value("strNoGPSDeviceConnected"), "")
                        mnuToastMessageAlert.Show()
                    End If
                End If
            ' Manual or unknown mode: the status icon is hidden, atom time is stopped, and the
            ' user is prompted to enter the time unless a manual time has already been set.
            Case Else
                Call InfoMsgboxClose()
                imgGPSStatus.Visible = False
                If IsManuelTimeSet = False Then
                    Dim mnuToastMessageAlert As New ToastMessageShow(language.Value("InputTime"), "")
                    mnuToastMessageAlert.Show()
                End If
                Atomtime.Stop_Atomtime()
        End Select
        ' Stored for the next call, which makes the setup branches above run once per change.
        OldClockSynchModus = manager.GetString("lstClockSynchModus")
    End Sub

    ''' <summary>
    ''' Writes the list as CSV to the log folder, then clears everything. A declined overwrite or a
    ''' write error leaves the data in place.
    ''' </summary>
    Private Sub SaveLapAsCSVFile(filename As String)
        Dim lstWriteLines As New List(Of String)
        Dim tmpFileName As String = DateTime.Now.ToString("yyyyMMdd_HHmmss")
        Dim strHeaderInfo As String
        Dim line As String
        Dim lstLine As clsLogline

        ' The name is the given one or else the timestamp, with _Stop or _StopX added by mode. For
        ' example "Race1" in extra mode gives Race1_StopX.csv.
        If IsStopmodusNormal Then
            If filename = "" Then
                tmpFileName = tmpFileName & "_Stop"
            Else
                tmpFileName = filename & "_Stop"
            End If
            strHeaderInfo = "N.,Stoptime"
            ' Padding that gives the header lines as many commas as the data lines: one for the
            ' two normal columns, six for the seven extra columns.
            line = ", "
        Else
            If filename = "" Then
                tmpFileName = tmpFileName & "_StopX"
            Else
                tmpFileName = filename & "_StopX"
            End If

            strHeaderInfo = "N.,Starttime,TargetTime,IdealTime,Stoptime,Difference,UserId"
            line = ", , , , , , "
        End If

        lstWriteLines.Add("=================================" & line)
        lstWriteLines.Add(language.Value("UserName") & " " & manager.GetString("txtName") & line)
        lstWriteLines.Add(language.Value("RaceName") & " " & manager.GetString("txtRace") & line)
        lstWriteLines.Add("---------------------------------" & line)
        lstWriteLines.Add(language.Value("Model") & " " & Environment.MachineName & line)
        lstWriteLines.Add(language.Value("Manufacturer") & " " & GetManufacturer() & line)
        lstWriteLines.Add("MAC-Adress: " & MacAddress() & line)
        lstWriteLines.Add("=================================" & line)
        lstWriteLines.Add(strHeaderInfo)

        If IsStopmodusNormal Then
            For i = 0 To lstLogMain.Count - 1
                lstLine = lstLogMain(i)
                lstWriteLines.Add(lstLine.Number & "," & getConvertTickTo_HHmmssms(lstLine.StopTime, Precision))
            Next
        Else
            For i = 0 To lstLogMain.Count - 1
                lstLine = lstLogMain(i)
                lstWriteLines.Add(lstLine.Number & "," & getConvertTickTo_HHmmss(lstLine.StartTime) & "," &
                                  getConvertTickTo_HHmmss(lstLine.TargetTime) & "," &
                                  getConvertTickTo_HHmmss(lstLine.IdealTime) & "," &
                                  getConvertTickTo_HHmmssms(lstLine.StopTime, Precision) & "," &
                                  getConvertTickTo_HHmmssms(lstLine.difference, Precision) & "," &
                                  lstLine.UserId)
            Next
        End If

        ' An existing file with the same name is overwritten only after a Yes.
        If File.Exists(Starter.myUserAppDataPath & "\" & Starter.PathLogFiles & "\" & tmpFileName & ".csv") Then
            If MsgBox("'" + filename + "' " + language.Value("strFileExist"),
                      MsgBoxStyle.Question + MsgBoxStyle.Critical + MsgBoxStyle.YesNo,
                      language.Value("SaveAs")) = MsgBoxResult.No Then Exit Sub
        End If

        Try
            Call File.WriteAllLines(Starter.myUserAppDataPath & "\" & Starter.PathLogFiles & "\" & tmpFileName & ".csv", lstWriteLines)
            MsgBox(language.Value("strFileSaved"), MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            ' A failed save keeps the list, the table and the backup.
            Exit Sub
        End Try

        ' Reached only after a successful write.
        Call DeleteAll()
    End Sub

    ''' <summary>
    ''' Stores the row, which is the label's grandparent, on the menu Tag so mnuItem_ItemClicked
    ''' knows which row was clicked, then opens the menu at the mouse position.
    ''' </summary>
    Private Sub lblCxtmenu_MouseDown(sender As Object, e As MouseEventArgs)
        Dim lbl As Label = sender
        lbl.ContextMenuStrip.Tag = lbl.Parent.Parent
        cxtMenu.Show(CType(sender, Control), e.Location)
    End Sub

    ''' <summary>
    ''' The title label and the separator have names that match no case, so clicking them only
    ''' closes the menu.
    ''' </summary>
    Private Sub mnuItem_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cxtMenu.ItemClicked
        Dim pnlLine As layItemExtra = DirectCast(TryCast(sender, ContextMenuStrip).Tag, layItemExtra)
        Dim MenuItemName As String = e.ClickedItem.Name
        cxtMenu.Close()
        Select Case MenuItemName
            Case "ThisStarttime"
                CallByName(Me, "ChangeStarttime_Clicked", CallType.Method, pnlLine, False)
            Case "AllStarttimes"
                CallByName(Me, "ChangeStarttime_Clicked", CallType.Method, pnlLine, True)
        End Select
    End Sub

    ''' <summary>
    ''' Asks for a new start time, preset with the current one. With AllStarttimes, every row whose
    ''' Number equals the clicked row's is changed; otherwise only that row. Both paths move the
    ''' ideal time by the same amount and write the backup.
    ''' </summary>
    Sub ChangeStarttime_Clicked(ByRef pnlLine As layItemExtra, AllStarttimes As Boolean)
        Dim Log As clsLogline = scrTable.GetValue(scrTable.GetItemFromView(pnlLine))
        Keyboard.Inputtyp = 0
        Keyboard.Value = pnlLine.lblStarttime.Text
        If Keyboard.ShowDialog = Windows.Forms.DialogResult.OK Then
            If AllStarttimes Then
                For i = 0 To scrTable.GetSize - 1
                    Dim layLine As layItemExtra = CType(scrTable.GetPanel(i).Parent, layItemExtra)
                    Dim myLine As clsLogline = scrTable.GetValue(i)
                    If Log.Number = myLine.Number Then
                        ' The ideal time moves with the start time and keeps the targets of the
                        ' earlier laps added in. For example, start 10:00:00 moved to 10:01:00
                        ' moves the second lap's ideal 10:05:00 to 10:06:00.
                        myLine.IdealTime = myLine.IdealTime + Keyboard.Value - myLine.StartTime
                        myLine.StartTime = Keyboard.Value
                        layLine.lblStarttime.Text = getConvertTickTo_HHmmss(Keyboard.Value)
                        layLine.lblIdealTime.Text = getConvertTickTo_HHmmss(myLine.IdealTime)
                    End If
                Next
            Else
                Log.IdealTime = Log.IdealTime + Keyboard.Value - Log.StartTime
                Log.StartTime = Keyboard.Value
                pnlLine.lblStarttime.Text = getConvertTickTo_HHmmss(Keyboard.Value)
                pnlLine.lblIdealTime.Text = getConvertTickTo_HHmmss(Log.IdealTime)
            End If
            Call CreateUpdateBackup()
        End If
    End Sub

    ''' <summary>
    ''' A non-zero atom time becomes the offset, and the quality picks the icon: below 2 the 25
    ''' icon, 2 or 3 the 50 icon, 4 and up the 100 icon. Zero resets the offset and the flag.
    ''' </summary>
    Private Sub spsntp_Results(NtPTime As Long, quality As Integer) Handles Atomtime.Results
        If NtPTime <> 0 Then
            lngTimer = NtPTime
            If quality < 2 Then
                imgGPSStatus.Image = My.Resources.atomzeit_on_25
            ElseIf quality < 4 Then
                imgGPSStatus.Image = My.Resources.atomzeit_on_50
            Else
                imgGPSStatus.Image = My.Resources.atomzeit_on_100
            End If
            IsAtomTimeSet = True
        Else
            lngTimer = 0
            imgGPSStatus.Image = My.Resources.atomzeit_off
            IsAtomTimeSet = False
        End If
    End Sub

    ''' <summary>
    ''' Shows a non-modal synchronisation hint: at most one at a time, and none while IsCronoRunning
    ''' is set.
    ''' </summary>
    Sub InfoMsgboxShow()
        If IsMsgboxVisible = False And IsCronoRunning = False Then
            IsMsgboxVisible = True
            Dim mymsg As New Label
            If manager.GetString("lstClockSynchModus") = "GPS" Then
                mymsg.Text = language.Value("strInfoSynchronGPStime")
            Else
                mymsg.Text = language.Value("strInfoSynchronAtomtime")
            End If

            mymsg.Font = New Font(mymsg.Font.FontFamily, 12)
            mymsg.TextAlign = ContentAlignment.MiddleCenter
            mymsg.AutoSize = False
            InfoMsgbox = New CustomDialog(language.Value("strTimeSynchronization"), mymsg, "OK", "", "")
            InfoMsgbox.Size = New Size(400 * mAllg.Scale, 250 * mAllg.Scale)
            InfoMsgbox.StartPosition = FormStartPosition.Manual
            ' Centred on the main form. A form at left 100 and 800 wide with a 400 wide box puts
            ' the box at left 300.
            InfoMsgbox.Location = New Point(Me.Left + (Me.Width - InfoMsgbox.Width) / 2, Me.Top + (Me.Height - InfoMsgbox.Height) / 2)
            InfoMsgbox.Show()
        End If
    End Sub

    ''' <summary>
    ''' Closes the hint only while it is marked visible, so a call with no hint open does nothing.
    ''' </summary>
    Sub InfoMsgboxClose()
        If IsMsgboxVisible = True Then
            InfoMsgbox.Close()
            IsMsgboxVisible = False
        End If
    End Sub

    ''' <summary>
    ''' Resets the flag when the hint is closed by hand, so a later InfoMsgboxShow can open a new
    ''' one.
    ''' </summary>
    Private Sub InfoMsgbox_Closed(sender As Object, e As EventArgs) Handles InfoMsgbox.Closed
        IsMsgboxVisible = False
    End Sub

    ''' <summary>
    ''' In GPS measurement mode the icon shows whether the Bluetooth GPS is connected; otherwise it
    ''' shows the neutral icon. The toast appears only when ShowMessage is True.
    ''' </summary>
    Public Sub BtGps_ShowBlueGPSInfo(ShowMessage As Boolean) Handles BtGps.ShowBlueGPSInfo
        If IsMeasurementGps And BtGps.IsConnected Then
            imgGPSStatus.Image = My.Resources.satellite_bt_connected
        ElseIf IsMeasurementGps And BtGps.IsConnected = False Then
            imgGPSStatus.Image = My.Resources.satellite_bt_notconnected
        Else
            imgGPSStatus.Image = My.Resources.no_known_connection
        End If
        If ShowMessage Then
            Dim mnuToastMessageAlert As New ToastMessageShow(language.Value("strBluetoothButtonConnected"), "")
            mnuToastMessageAlert.Show()
        End If
    End Sub

    ''' <summary>
    ''' Same icon logic as BtGps_ShowBlueGPSInfo, for the USB GPS.
    ''' </summary>
    Private Sub Gps_ShowUSBGpsInfo(ShowMessage As Boolean) Handles Gps.ShowUSBGpsInfo
        If IsMeasurementGps And Gps.IsConnected Then
            imgGPSStatus.Image = My.Resources.satellite_usb_connected
        ElseIf IsMeasurementGps And Gps.IsConnected = False Then
            imgGPSStatus.Image = My.Resources.satellite_usb_notconnected
        Else
            imgGPSStatus.Image = My.Resources.no_known_connection
        End If
        If ShowMessage Then
            Dim mnuToastMessageAlert As New ToastMessageShow(language.Value("strUSBButtonConnected"), "")
            mnuToastMessageAlert.Show()
        End If
    End Sub

    ''' <summary>
    ''' Shows the USB button image in its enabled or disabled form and makes it visible in both
    ''' cases.
    ''' </summary>
    Private Sub Usb_ShowUSBInfo(ShowMessage As Boolean) Handles Usb.ShowUSBInfo
        If Usb.IsConnected Then
            imgBluetoothButton.Image = My.Resources.usb_button_enabled
        Else
            imgBluetoothButton.Image = My.Resources.usb_button_disabled
        End If
        imgBluetoothButton.Visible = True

        If ShowMessage Then
            Dim mnuToastMessageAlert As New ToastMessageShow(language.Value("strUSBButtonConnected"), "")
            mnuToastMessageAlert.Show()
        End If
    End Sub

    ''' <summary>
    ''' Handles satellite reports from both GPS sources, only in GPS sync mode. The number of
    ''' satellites used in the fix is kept in SatUsedInFix for Gps_Locationchanged.
    ''' </summary>
    Private Sub Gps_GpsStatus(Satellites As List(Of GPSSatellite)) Handles Gps.GpsStatus, BtGps.GpsStatus
        Dim tmpSatUsedInFix As Integer = 0
        If manager.GetString("lstClockSynchModus") = "GPS" Then
            For i = 0 To Satellites.Count - 1
                If Satellites(i).UsedInFix Then
                    tmpSatUsedInFix = tmpSatUsedInFix + 1
                End If
            Next
            SatUsedInFix = tmpSatUsedInFix
            ShowGpsStatus(tmpSatUsedInFix)
        End If
    End Sub

    ''' <summary>
    ''' Picks the icon by satellites in fix: below 3 off, 3 to 6 half. At 7 or more the icon is
    ''' full, and the sync hint is closed, only once an offset exists.
    ''' </summary>
    Private Sub ShowGpsStatus(Satellites As Integer)
        If manager.GetString("lstClockSynchModus") = "GPS" Then
            If Satellites < 3 Then
                imgGPSStatus.Image = My.Resources.stat_sys_gps_off
            ElseIf Satellites < 7 Then
                imgGPSStatus.Image = My.Resources.stat_sys_gps_on_50
            ElseIf Satellites >= 7 Then
                If lngTimer <> 0 Then
                    imgGPSStatus.Image = My.Resources.stat_sys_gps_on_100
                    Call InfoMsgboxClose()
                Else
                    imgGPSStatus.Image = My.Resources.stat_sys_gps_on_50
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the offset from a GPS fix that has a time and at least seven satellites, but not while
    ''' a timing run is going on. The offset is (local ticks minus GPS time) divided by ticks per
    ''' millisecond. A local clock 1500 ms ahead gives 1500, and the clock label then shows GPS
    ''' time.
    ''' </summary>
    Private Sub Gps_Locationchanged(location1 As Location) Handles Gps.Locationchanged, BtGps.Locationchanged
        If manager.GetString("lstClockSynchModus") = "GPS" Then
            If location1.Time > 0 And SatUsedInFix >= 7 Then
                If IsCronoRunning = False Then lngTimer = (DateTime.Now.Ticks - location1.Time) / TimeSpan.TicksPerMillisecond
            End If
        End If
    End Sub

    Public Delegate Sub CallFromUSBDevice(StartTime As Long)
    ''' <summary>
    ''' Me.Invoke runs DataFromUSBDevice on the form's thread, where controls may be changed, and
    ''' waits until it returns.
    ''' </summary>
    Private Sub Usb_CallFromUSBDevice(StartTime As Long) Handles Usb.CallFromUSBDevice
        Dim myUsbCall As New CallFromUSBDevice(AddressOf DataFromUSBDevice)
        Me.Invoke(myUsbCall, StartTime)
    End Sub

    ''' <summary>
    ''' Takes the stop time from the device. The gate is closed before saving, so a second device
    ''' call during the save is ignored; with no delay it is reopened right after.
    ''' </summary>
    Private Sub DataFromUSBDevice(StartTime As Long)
        If IsExternKeyUp Then
            IsExternKeyUp = False
            StopTime = StartTime
            SavLapToScrollView()
            If lgdelaytime > 0 Then
                delaytime.Interval = lgdelaytime
                delaytime.Enabled = True
            Else
                IsExternKeyUp = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Needs internet. Requests the three products as one comma-separated list, and the prices come
    ''' back through the RequestProductsInformation event.
    ''' </summary>
    Private Sub GetProductsInformation()
        If IsInternetConnected() Then
            InApp.GetProductsInformation(InApp.Product_1year & "," & InApp.Product_6month & "," & InApp.Product_1month)
        Else
            MsgBox(language.Value("strInAppBillingError"),
                              MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question,
                              language.Value("strNoInternet"))
        End If
    End Sub

    Private Sub InApp_RequestProductsInformation(LocalizedPrice As clsMap) Handles InApp.RequestProductsInformation
        ShowInAppBilling(LocalizedPrice)
    End Sub

    ''' <summary>
    ''' Builds the licence order form with one option per product and its localized price. The first
    ''' option is preselected, and a Yes result opens a prepared mail with the form's text.
    ''' </summary>
    Private Sub ShowInAppBilling(LocalizedPrice As clsMap)
        Dim CEmail As New clsBilling
        CEmail.rbtBillingId1.Text = language.Value("strInAppBillingId1") _
                                    & vbCrLf & language.Value("strPrice") _
                                     & LocalizedPrice.GetKey(InApp.Product_1year) & " €"
        CEmail.rbtBillingId1.Tag = language.Value("strInAppBillingId1")
        CEmail.lblInfo1.Text = language.Value("strInAppBillingId1Info")

        CEmail.rbtBillingId2.Text = language.Value("strInAppBillingId2") _
                                    & vbCrLf & language.Value("strPrice") _
                                     & LocalizedPrice.GetKey(InApp.Product_6month) & " €"
        CEmail.rbtBillingId2.Tag = language.Value("strInAppBillingId2")
        CEmail.lblInfo2.Text = language.Value("strInAppBillingId2Info")

        CEmail.rbtBillingId3.Text = language.Value("strInAppBillingId3") _
                                    & vbCrLf & language.Value("strPrice") _
                                     & LocalizedPrice.GetKey(InApp.Product_1month) & " €"
        CEmail.rbtBillingId3.Tag = language.Value("strInAppBillingId3")
        CEmail.lblInfo3.Text = language.Value("strInAppBillingId3Info")
        CEmail.lblLicenseNote.Text = language.Value("strLicenseNote")

        CEmail.UserEMail = InApp.lizenz.User_uid
        CEmail.rbtBillingId1.Checked = True

        Dim frm As New CustomDialog(language.Value("strInAppBilling"), CEmail, language.Value("EMailSend"), language.Value("strCancel"), "")
        frm.Size = New Size(650 * mAllg.Scale, 550 * mAllg.Scale)
        Dim result As DialogResult = frm.ShowDialog()
        If result = Windows.Forms.DialogResult.Yes Then
            Dim myEMail As New clsMailto
            myEMail.MailTo("orders@licensing.example", language.Value("strInAppBilling"), CEmail.EMailText)
        End If

    End Sub

    ''' <summary>
    ''' An expired "lizenzend" ends here. Otherwise the user must type the e-mail stored as
    ''' user_uid, compared case-insensitively. A match adds the device name and updates the licence,
    ''' a mismatch closes the main form, and cancel does nothing.
    ''' </summary>
    Private Sub InApp_LicenseConfirmation(Lizenz As clsMap) Handles InApp.LicenseConfirmation
        If Lizenz.ContainsKey("lizenzend") Then
            Dim lizenzend As Double = Lizenz.GetKey("lizenzend")
            If B4xDatetimeNow() > lizenzend Then
                Exit Sub
            End If
        End If

        Dim EMailCheck As New clsInputDefault
        EMailCheck.lblInfo.Text = language.Value("strCheckEmailAddress")
        EMailCheck.txtInput.Text = ""
        EMailCheck.txtInput.Font = New Font(EMailCheck.txtInput.Font.FontFamily, EMailCheck.txtInput.Font.Size * mAllg.Scale)
        Dim frm As New CustomDialog(language.Value("strLicenseCheck"), EMailCheck, "OK", language.Value("strCancel"), "")
        frm.Size = New Size(300 * mAllg.Scale, 220 * mAllg.Scale)
        Dim result As DialogResult = frm.ShowDialog()
        If result = Windows.Forms.DialogResult.Yes Then
            Dim valUid As String = Lizenz.GetKey("user_uid")
            If EMailCheck.txtInput.Text.ToLower = valUid.ToLower Then
                Lizenz.Put("devicename", MacAddress())
                InApp.UpdateUserLizenz(Lizenz)
            Else
                MsgBox(language.Value("strEmailAddressIsWrong"), MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Critical + MsgBoxStyle.Question)
                Me.Close()
            End If

        End If
    End Sub

    ''' <summary>
    ''' Refreshes the title when licence information arrives.
    ''' </summary>
    Private Sub InApp_LicenseInfo() Handles InApp.LicenseInfo
        Call ShowAppname()
    End Sub

    Private Sub ShowAppname()
        ' The title carries the licence state: the end of a valid licence, else the lite mark.
        If InApp.IsLicensevalid Then
            ToolBar1.Titel = My.Application.Info.ProductName & " - " & language.Value("strLicenseValidUpTo") & " " & InApp.LicenseValidUpTo
        Else
            ToolBar1.Titel = My.Application.Info.ProductName & " - " & language.Value("strLiteVersion")
        End If
    End Sub

End Class
