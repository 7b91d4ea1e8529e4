''' <summary>
''' Builds a start table in which each row is a clsLogline holding a number, a start time and a
''' target time, and rows of one competitor share a UserId. The rows are held twice, in
''' lstLogStartTableExtra and as the values of the scrTable view. The add, delete and duplicate
''' paths change both and then call ColorAll, which recolors the rows by user and writes the whole
''' list to the backup file through CreateUpdateBackup. Toolbar buttons and context menu items reach
''' their handlers by name through CallByName, and the menu learns its row from the Tag set on mouse
''' down. Saving writes a CSV file, and after a successful save from the save button the table and
''' the backup are cleared.
''' </summary>
Public Class frmStartTableExtra


    ''' <summary>
    ''' Rows in display order, the same objects that scrTable returns from GetValue; the delete-user
    ''' loop removes the same index from both, so the two must stay aligned.
    ''' </summary>
    Dim lstLogStartTableExtra As New List(Of clsLogline)

    ''' <summary>
    ''' Set by every CreateUpdateBackup, cleared by DeleteAll; leaving through the navigation button
    ''' offers a save only while it is set and rows exist.
    ''' </summary>
    Dim IsFileChanged As Boolean
    ''' <summary>
    ''' When set, RestoreStartTable keeps the restored table marked as changed and shows a toast
    ''' about the restored state.
    ''' </summary>
    Dim IsStartTableFromBackup As Boolean

    ''' <summary>
    ''' One input dialog, created on load and reused for every start and target time edit.
    ''' </summary>
    Dim Keyboard As frmKeyboard

    Private Sub frmStartTableExtra_Closed(sender As Object, e As EventArgs) Handles Me.Closed

        ' Stops the clock display that Load started.
        GpsTimer.Enabled = False

    End Sub

    Private Sub frmStartTableExtra_Load(sender As Object, e As EventArgs) Handles Me.Load

        Me.Text = My.Application.Info.ProductName

        ToolBar1.Titel = language.Value("strStartTable")
        ToolBar1.SubTitel = ""
        ToolBar1.UpIndicator = clsToolBar.IndicatorType.Indicator_Back
        ' The button's tag "mnuDeleteAll" is turned into the call mnuDeleteAll_Click by
        ' ToolBar1_ToolBarClick.
        ToolBar1.AddBarButton(&HF014, "mnuDeleteAll", True)

        ToolBar1.BackColor = frmMain.BackColorDark

        cxtMenu.Items.Clear()

        ' The Name decides which handler runs, not the variable name.
        Dim mnuDeleteItem As New ToolStripMenuItem With {
                    .Text = language.Value("strDeleteItem"),
                    .Name = "mnuDeleteItem"
                }
        Dim mnuDuplicateUser As New ToolStripMenuItem With {
                                    .Text = language.Value("strDuplicateUser"),
                                    .Name = "mnuDuplicateUser"
                        }
        Dim mnuRenameUser As New ToolStripMenuItem With {
                            .Text = language.Value("strRenameUser"),
                            .Name = "mnuRenameUser"
                }
        Dim mnuDeleteUser As New ToolStripMenuItem With {
                    .Text = language.Value("strDeleteUser"),
                    .Name = "mnuDeleteUser"
                }

        cxtMenu.Items.Add(mnuDeleteItem)
        cxtMenu.Items.Add(mnuDuplicateUser)
        cxtMenu.Items.Add(mnuRenameUser)
        cxtMenu.Items.Add(mnuDeleteUser)

        ' Created once here because btnStartTime_Click sets its fields and shows it again for each
        ' edit.
        Keyboard = New frmKeyboard

        ' Any stored value other than "60", including no value, selects the 30 second interval.
        If manager.GetString("rbtnStartinterval") = "60" Then
            rbtn60.Checked = True
        Else
            rbtn30.Checked = True
        End If

        GpsTimer.Enabled = True

    End Sub

    Private Sub frmStartTableExtra_Shown(sender As Object, e As EventArgs) Handles Me.Shown

        ' Runs only when rows are already in the list by the time the form is shown.
        If lstLogStartTableExtra.Count > 0 Then
            RestoreStartTable()
        End If

    End Sub

    Private Sub ToolBar1_NavigationItemClick(sender As Object, e As EventArgs) Handles ToolBar1.NavigationItemClick

        ' Whatever the answer, the form closes with Cancel; unsaved rows are then only kept in the
        ' backup file.
        If lstLogStartTableExtra.Count > 0 And IsFileChanged Then
            If MsgBox(language.Value("FileNotSaved"), vbQuestion + vbYesNo + vbMsgBoxSetForeground) = vbYes Then
                SaveLapAsCSVFile()
            End If
        End If

        DialogResult = DialogResult.Cancel
        Close()

    End Sub

    Private Sub ToolBar1_ToolBarClick(sender As Object, e As EventArgs) Handles ToolBar1.ToolBarClick
        Dim Cmd As String = CType(sender, Control).Tag
        ' The sender's Tag plus "_Click" must exactly match a method name on this form, or the
        ' late-bound call fails at run time.
        CallByName(Me, Cmd & "_Click", CallType.Method)
    End Sub

    Private Sub GpsTimer_Tick(sender As Object, e As EventArgs) Handles GpsTimer.Tick

        ' Milliseconds elapsed since lngTimer, which is kept outside this form in the same unit.
        Dim lngTimerRun As Long = (Date.Now.Ticks / TimeSpan.TicksPerMillisecond - lngTimer)

        lblClock.Text = getConvertTickTo_HHmmss(lngTimerRun)

    End Sub

    ''' <summary>
    ''' Rebuilds the view from the list. Colors alternate between the first two entries of lstColor
    ''' each time Number changes from one row to the next. Example: numbers 1,1,2,3,3 give colors
    ''' 0,0,1,0,0.
    ''' </summary>
    Private Sub RestoreStartTable()

        scrTable.Clear()

        If lstLogStartTableExtra.Count > 0 Then

            Dim intToggleColor As Integer = 0
            Dim LastNumber As String = lstLogStartTableExtra.Item(0).Number

            For i As Integer = 0 To lstLogStartTableExtra.Count - 1

                Dim Logline As clsLogline = lstLogStartTableExtra.Item(i)

                ' The toggle compares only neighbouring rows, so a number that comes back after
                ' another one gets the other color again.
                If LastNumber <> Logline.Number Then
                    If intToggleColor = 0 Then
                        intToggleColor = 1
                    Else
                        intToggleColor = 0
                    End If
                    LastNumber = Logline.Number
                End If

                Logline.color = lstColor.Item(intToggleColor)

                AddLineToTableScrollView(Logline)

            Next

            ' Scrolls to the end so the newest row is visible.
            scrTable.ScrollToItem(scrTable.GetSize)

            IsFileChanged = IsStartTableFromBackup

            If IsStartTableFromBackup Then
                Dim Toast As New ToastMessageShow(language.Value("LastStatusRestored"), "")
                Toast.Show()
            End If

        End If

    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click

        frmShowSavedLaps.OpenMode = 0

        If frmShowSavedLaps.ShowDialog() = DialogResult.OK Then
            ' The list is replaced by the rows returned from the dialog, and the view is then
            ' rebuilt from them.
            lstLogStartTableExtra = frmShowSavedLaps.lstLoglineReturn
            RestoreStartTable()
        End If

    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click

        If scrTable.GetSize > 0 Then
            If MsgBox(language.Value("SaveData2"), vbMsgBoxSetForeground + vbYesNo, language.Value("SaveData")) = vbYes Then
                ' A failed save keeps the rows and the backup.
                If SaveLapAsCSVFile() Then DeleteAll()
            End If
        End If

    End Sub

    Private Sub lblEdit_Click(sender As Object, e As EventArgs)

        ' The label sits two levels inside the row control, so its grandparent is the row.
        Dim layitem As layItemStartExtra = CType(CType(sender, Label).Parent.Parent, layItemStartExtra)

        Dim sNrNeu As String = InputBox(language.Value("UserNumber"), language.Value("EditChange"), layitem.lblNumber.Text)
        ' Blank input, including Cancel, keeps the number. The labels and the Number of every row of
        ' this user change together, so the backup and the saved file keep the new number.
        If sNrNeu.Trim.Length <> 0 Then
            Dim UserId As Integer = CType(scrTable.GetValue(scrTable.GetItemFromView(layitem)), clsLogline).UserId
            For i As Integer = 0 To scrTable.GetSize - 1
                If CType(scrTable.GetValue(i), clsLogline).UserId = UserId Then
                    CType(scrTable.items(i), layItemStartExtra).lblNumber.Text = sNrNeu.Trim
                    CType(scrTable.GetValue(i), clsLogline).Number = sNrNeu.Trim
                End If
            Next
            CreateUpdateBackup()
        End If

    End Sub

    Private Sub lblDelete_Click(sender As Object, e As EventArgs)

        Dim layitem As layItemNormal = CType(CType(sender, Label).Parent, layItemNormal)

        Dim mstyle As MsgBoxStyle
        Dim title As String
        ' A Cyan row counts as part of a group. After the clicked row is removed, every remaining
        ' Cyan row is removed as well, walking backward so that removals do not shift indexes
        ' still to be visited.
        Dim IsMultipleDelete As Boolean = (CType(scrTable.GetValue(scrTable.GetItemFromView(layitem)), clsLogline).color = Color.Cyan)

        If IsMultipleDelete Then
            mstyle = MsgBoxStyle.Question + MsgBoxStyle.YesNo
            title = language.Value("DeleteAll")
        Else
            mstyle = MsgBoxStyle.Question + MsgBoxStyle.YesNo
            title = language.Value("Delete")
        End If

        Dim Ret As Integer = MsgBox(language.Value("msgSicher"), mstyle, title)

        If Ret = vbYes Then

            scrTable.RemoveAt(scrTable.GetItemFromView(layitem))
            lstLogStartTableExtra.RemoveAt(layitem.Tag)


            If IsMultipleDelete Then

                For i As Integer = scrTable.GetSize - 1 To 0 Step -1

                    If CType(scrTable.GetValue(i), clsLogline).color = Color.Cyan Then

                        lstLogStartTableExtra.RemoveAt(i)
                        scrTable.RemoveAt(i)

                    End If

                Next
            End If

        End If

    End Sub

    ''' <summary>
    ''' Has no parameters because it is reached through CallByName from the toolbar.
    ''' </summary>
    Sub mnuDeleteAll_Click()

        If lstLogStartTableExtra.Count > 0 Then
            If MsgBox(language.Value("msgSicher"), vbQuestion + vbYesNo, language.Value("DeleteAllItem")) = vbYes Then
                DeleteAll()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Clears the list, the view and the backup file together, so a later restore finds nothing to
    ''' reload.
    ''' </summary>
    Private Sub DeleteAll()

        lstLogStartTableExtra.Clear()
        scrTable.Clear()
        If IO.File.Exists(myUserAppDataPath & "\" & BackupPath & "\" & "BackupStartTable.tmp") Then
            IO.File.Delete(myUserAppDataPath & "\" & BackupPath & "\" & "BackupStartTable.tmp")
        End If
        IsFileChanged = False

    End Sub

    Private Sub btnAddUser_Click(sender As Object, e As EventArgs) Handles btnAddUser.Click

        AddUserOrTime(True)
        ' A time row needs a user to copy from, so adding a time becomes possible only once a user
        ' exists.
        btnAddTime.Enabled = True

    End Sub

    Private Sub btnAddTime_Click(sender As Object, e As EventArgs) Handles btnAddTime.Click

        AddUserOrTime(False)

    End Sub

    ''' <summary>
    ''' AddUser True starts a new competitor one interval after the last row. False adds another row
    ''' for the last competitor with the same number, UserId and start time. Example with 30 s: if
    ''' the last row starts at 10:16:00, a new user gets 10:16:30 and a new time row gets 10:16:00.
    ''' </summary>
    Private Sub AddUserOrTime(ByVal AddUser As Boolean)

        Dim Logline As New clsLogline

        Dim lngTimerRun As Long
        Dim StartInterval As Long = NextInterval()

        If lstLogStartTableExtra.Count = 0 Then
            ' Whole intervals since the DateTime epoch.
            lngTimerRun = (Date.Now.Ticks \ (TimeSpan.TicksPerMillisecond * StartInterval))
            ' Converts back to milliseconds on the interval, then adds one interval. Example: at
            ' 10:15:42 with 30 s, the first row starts at 10:16:00.
            lngTimerRun = (lngTimerRun * StartInterval) + StartInterval
        Else

            ' Start time of the last row plus one interval; times are milliseconds.
            lngTimerRun = lstLogStartTableExtra.Item(lstLogStartTableExtra.Count - 1).StartTime + StartInterval

        End If

        ' Without a valid license, at most five rows can be added; the sixth attempt only shows a
        ' toast.
        If Not frmMain.InApp.IsLicensevalid AndAlso lstLogStartTableExtra.Count >= 5 Then
            Dim Toast As New ToastMessageShow(language.Value("LiteVersion"), "")
            Toast.Show()
            Exit Sub
        End If

        ' On an empty table the first row is always number "1" with UserId 1, whichever button was
        ' used.
        Dim NumberString As String = "1"
        Dim lngTimerRunLastLogLine As Long = lngTimerRun
        Dim UserId = 1

        If lstLogStartTableExtra.Count > 0 Then

            Dim lastLogline As clsLogline = lstLogStartTableExtra.Item(lstLogStartTableExtra.Count - 1)

            If AddUser Then
                lngTimerRunLastLogLine = lngTimerRun
                UserId = getNewUserId()
                ' The number shown for a new user is its UserId as text.
                NumberString = UserId
            Else
                NumberString = lastLogline.Number
                lngTimerRunLastLogLine = lastLogline.StartTime
                UserId = lastLogline.UserId
            End If

        End If

        Logline.Number = NumberString
        Logline.StartTime = lngTimerRunLastLogLine
        Logline.UserId = UserId

        lstLogStartTableExtra.Add(Logline)
        AddLineToTableScrollView(Logline)
        ' Scrolls to the end so the added row is visible.
        scrTable.ScrollToItem(scrTable.items.Count)
        ColorAll()

    End Sub

    ''' <summary>
    ''' Walks the view in order and alternates between the first two entries of lstColor whenever
    ''' UserId differs from the row before. Example: UserIds 1,1,2,3 give colors 0,0,1,0. It also
    ''' sets each row's BackColor.
    ''' </summary>
    Private Sub ColorAll()

        Dim LastUserId As Integer
        Dim sLogline As clsLogline

        Dim intToggleColor As Integer = 0

        If scrTable.GetSize > 0 Then

            ' The first row sets the starting user, so the first block of rows always gets the
            ' color at index 0.
            sLogline = scrTable.GetValue(0)
            LastUserId = sLogline.UserId

            For i As Integer = 0 To scrTable.GetSize - 1

                sLogline = scrTable.GetValue(i)

                If LastUserId <> sLogline.UserId Then
                    If intToggleColor = 0 Then
                        intToggleColor = 1
                    Else
                        intToggleColor = 0
                    End If
                    LastUserId = sLogline.UserId
                End If

                sLogline.color = lstColor.Item(intToggleColor)

                scrTable.items(i).BackColor = sLogline.color

            Next

        End If

        ' Adding, deleting and duplicating all end here, so the backup file and IsFileChanged
        ' follow those changes, also when the last row was deleted.
        CreateUpdateBackup()

    End Sub

    ''' <summary>
    ''' Writes the complete list, not only the changed row, to the fixed backup file.
    ''' </summary>
    Private Sub CreateUpdateBackup()

        SaveBackupFile(lstLogStartTableExtra, myUserAppDataPath & "\" & BackupPath & "\" & "BackupStartTable.tmp")
        IsFileChanged = True

    End Sub

    ''' <summary>
    ''' Builds one row control and adds it to the view with the logline as its value. Both time
    ''' buttons share one handler, which tells them apart by their Tag.
    ''' </summary>
    Private Sub AddLineToTableScrollView(Logline As clsLogline)

        Dim layitem As New layItemStartExtra
        AddHandler layitem.lblEdit.Click, AddressOf lblEdit_Click
        AddHandler layitem.btnStartTime.Click, AddressOf btnStartTime_Click
        AddHandler layitem.btnTargetTime.Click, AddressOf btnStartTime_Click
        AddHandler layitem.lblMenu.MouseDown, AddressOf lblMenu_MouseDown

        layitem.color = Logline.color
        ' The row's Tag holds the logline.
        layitem.Tag = Logline

        layitem.lblMenu.ContextMenuStrip = cxtMenu

        ' The width leaves a scaled margin of 25 for the scroll bar.
        layitem.Width = scrTable.Width - 25 * mAllg.Scale
        layitem.Height = 50

        layitem.lblNumber.Text = Logline.Number
        layitem.btnStartTime.Text = getConvertTickTo_HHmmss(Logline.StartTime)
        layitem.btnTargetTime.Text = getConvertTickTo_HHmmss(Logline.TargetTime)

        scrTable.Add(layitem, layitem.Height, Logline)

    End Sub

    Private Sub rbtn30_CheckedChanged(sender As Object, e As EventArgs) Handles rbtn30.CheckedChanged
        ' The choice is stored here and read back by Load; NextInterval only looks at
        ' rbtn30.Checked.
        manager.SetString("rbtnStartinterval", "30")
    End Sub

    Private Sub rbtn60_CheckedChanged(sender As Object, e As EventArgs) Handles rbtn60.CheckedChanged
        manager.SetString("rbtnStartinterval", "60")
    End Sub

    ''' <summary>
    ''' Copies a row for a duplicated user: number "#", the start time moved one interval later, the
    ''' same target time and a new UserId.
    ''' </summary>
    Private Function NewLogline(ByVal Logline As clsLogline) As clsLogline

        Dim Logline_New As New clsLogline
        Logline_New.Number = "#"
        Logline_New.StartTime = Logline.StartTime + NextInterval()
        Logline_New.TargetTime = Logline.TargetTime
        Logline_New.UserId = getNewUserId()

        Return Logline_New

    End Function

    ''' <summary>
    ''' Highest UserId in the view plus one, so 1 for an empty view. Example: UserIds 1,3,2 give 4.
    ''' </summary>
    Private Function getNewUserId() As Integer

        Dim NewUserId As Integer = 0

        For i As Integer = 0 To scrTable.GetSize - 1

            Dim Logline As clsLogline = scrTable.GetValue(i)
            If NewUserId < Logline.UserId Then
                NewUserId = Logline.UserId
            End If

        Next

        Return NewUserId + 1

    End Function

    ''' <summary>
    ''' 60000 ms, halved to 30000 ms when the 30 second option is checked.
    ''' </summary>
    Private Function NextInterval() As Long

        Dim StandardInterval As Long = 1 * 60 * 1000
        If rbtn30.Checked Then
            StandardInterval = StandardInterval / 2 'milliseconds
        End If

        Return StandardInterval

    End Function

    Private Function SaveLapAsCSVFile() As Boolean

        Dim StrArrLog As New List(Of String)

        ' Example name: 20240105_143000_StartX.csv, built from the save time.
        Dim sFileName As String = DateTime.Now.ToString("yyyyMMdd_HHmmss") & "_StartX"
        Dim Logline As clsLogline

        ' Six extra commas give each header line seven fields, matching the seven columns of the
        ' data header.
        Dim DelimiterString As String = ", , , , , , "
        StrArrLog.Add("=================================" + DelimiterString)
        StrArrLog.Add(language.Value("UserName") + DelimiterString)
        StrArrLog.Add(language.Value("RaceName") + DelimiterString)
        StrArrLog.Add("---------------------------------" + DelimiterString)
        StrArrLog.Add(language.Value("Model") + " " + Environment.MachineName + DelimiterString)
        StrArrLog.Add(language.Value("Manufacturer") + " " + GetManufacturer() + DelimiterString)

        StrArrLog.Add("MAC-Adress: " & MacAddress() & DelimiterString)
        StrArrLog.Add("=================================" + DelimiterString)

        StrArrLog.Add("N.,Starttime,TargetTime,IdealTime,StopTime,Difference,UserId")

        For i As Integer = 0 To lstLogStartTableExtra.Count - 1

            Logline = lstLogStartTableExtra.Item(i)

            StrArrLog.Add(Logline.Number & "," &
                          getConvertTickTo_HHmmss(Logline.StartTime) & "," &
                          getConvertTickTo_HHmmss(Logline.TargetTime) & "," &
                          getConvertTickTo_HHmmss(Logline.IdealTime) & "," &
                          getConvertTickTo_HHmmss(Logline.StopTime) & "," &
                          getConvertTickTo_HHmmss(Logline.difference) & "," &
                          Logline.UserId)

        Next

        Try
            ' Returns False after showing the error, so callers keep the rows.
            IO.File.WriteAllLines(myUserAppDataPath & "\" & PathLogFiles & "\" & sFileName & ".csv", StrArrLog)
            MsgBox(language.Value("strFileSaved"), MsgBoxStyle.Information)
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
        Return True

    End Function

    ''' <summary>
    ''' Handles both time buttons of a row. The Tag picks the input type passed to the keyboard
    ''' dialog, 0 for a start time and 6 for a target time, and the dialog starts from the current
    ''' text.
    ''' </summary>
    Private Sub btnStartTime_Click(sender As Object, e As EventArgs)

        Dim lbl As Label = CType(sender, Label)
        Dim layitem As layItemStartExtra = CType(lbl.Parent.Parent, layItemStartExtra)

        Dim Logline As clsLogline = CType(scrTable.GetValue(scrTable.GetItemFromView(layitem)), clsLogline)

        Dim STYPE As Integer

        Select Case lbl.Tag
            Case "btnStartTime"
                STYPE = 0
            Case "btnTargetTime"
                STYPE = 6
                Keyboard.TimerfromStart = language.Value("TimeFromStartTime")
        End Select

        Keyboard.Inputtyp = STYPE
        Keyboard.Value = lbl.Text

        If Keyboard.ShowDialog = Windows.Forms.DialogResult.OK Then

            Dim EnteredTime As Long

            Select Case STYPE

                Case 0

                    ' A new start time here does not recompute IdealTime or later rows.
                    EnteredTime = Keyboard.Value

                    Logline.StartTime = Keyboard.Value
                    lbl.Text = getConvertTickTo_HHmmss(EnteredTime)

                Case 6

                    EnteredTime = Keyboard.Value

                    ' When the time is entered as time since start, the target times of this
                    ' user's earlier rows are subtracted. Example: earlier targets of 5 and 4
                    ' minutes and an entry of 12 minutes store 3 minutes.
                    If Keyboard.cbxTimerfromStart.Checked Then
                        EnteredTime = EnteredTime - getTotalTargetTime(Logline.UserId, scrTable.GetItemFromView(layitem))
                        ' A result of zero or less is rejected with a toast and changes nothing,
                        ' not even the backup.
                        If EnteredTime <= 0 Then
                            Dim Toast As New ToastMessageShow(language.Value("InputErrors"), "")
                            Toast.Show()
                            Exit Sub
                        End If
                    End If

                    Logline.TargetTime = EnteredTime
                    ' The ideal time is the row's start time plus its own target time.
                    Logline.IdealTime = Logline.StartTime + EnteredTime

                    lbl.Text = getConvertTickTo_HHmmss(EnteredTime)

            End Select
            CreateUpdateBackup()

        End If

    End Sub

    ''' <summary>
    ''' Sums TargetTime over rows of this user that come before index; the function's implicit
    ''' return value starts at 0, so no earlier row gives 0.
    ''' </summary>
    Private Function getTotalTargetTime(ByVal userid As Integer, ByVal index As Integer) As Long
        For i As Integer = 0 To scrTable.GetSize - 1
            Dim sLogline As clsLogline = scrTable.GetValue(i)
            If sLogline.UserId = userid And i < index Then
                getTotalTargetTime += sLogline.TargetTime
            End If
        Next
    End Function

    Private Sub mnuSend_Clicked(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub mnuDelete_Clicked(ByVal sender As Object, ByVal e As EventArgs)


    End Sub

    Private Sub lblMenu_MouseDown(sender As Object, e As MouseEventArgs)

        Dim Lbl As Label = CType(sender, Label)

        ' Stores the clicked row on the menu so cxtMenu_ItemClicked can pass it on.
        Lbl.ContextMenuStrip.Tag = Lbl.Parent.Parent

        cxtMenu.Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub cxtMenu_ItemClicked(sender As Object, e As System.Windows.Forms.ToolStripItemClickedEventArgs) Handles cxtMenu.ItemClicked

        Dim layitem As layItemStartExtra = CType(TryCast(sender, System.Windows.Forms.ContextMenuStrip).Tag, layItemStartExtra)

        Dim Cmd As String = e.ClickedItem.Name

        cxtMenu.Close()

        ' The item's Name plus "_Clicked" picks the handler, which receives the row control.
        CallByName(Me, Cmd & "_Clicked", CallType.Method, layitem)

    End Sub

    Sub mnuDeleteItem_Clicked(ByVal pnlLine As layItemStartExtra)

        If MsgBox(language.Value("msgSicher"), vbMsgBoxSetForeground + vbYesNo + vbQuestion) = vbYes Then

            ' Removes the logline by reference from the list and by position from the view.
            lstLogStartTableExtra.Remove(CType(scrTable.GetValue(scrTable.GetItemFromView(pnlLine)), clsLogline))
            scrTable.RemoveAt(scrTable.GetItemFromView(pnlLine))
            If scrTable.GetSize() = 0 Then
                ' An empty table has no user to copy, so adding a time is disabled again.
                btnAddTime.Enabled = False
            End If
            ColorAll()

        End If

    End Sub

    ''' <summary>
    ''' Adds a copy of every row of the clicked user at the end of the table. The copies are added
    ''' only after the scan, so getNewUserId returns the same value for each copy and they share one
    ''' new UserId.
    ''' </summary>
    Sub mnuDuplicateUser_Clicked(ByVal pnlLine As layItemStartExtra)

        Dim Logline As clsLogline = CType(scrTable.GetValue(scrTable.GetItemFromView(pnlLine)), clsLogline)

        Dim lstUser As New List(Of clsLogline)

        For i As Integer = 0 To scrTable.GetSize - 1
            Dim TmpLogline As clsLogline = scrTable.GetValue(i)
            If TmpLogline.UserId = Logline.UserId Then
                lstUser.Add(NewLogline(TmpLogline))
            End If
        Next

        If lstUser.Count > 0 Then

            Dim Anzahl As Integer = lstUser.Count - 1

            For i As Integer = 0 To lstUser.Count - 1

                Dim Logline_Neu As clsLogline = lstUser.Item(i)
                ' Marks each copy's place in the group. Example: three rows give "0/2", "1/2" and
                ' "2/2".
                Logline_Neu.Sektor = i & "/" & Anzahl
                lstLogStartTableExtra.Add(Logline_Neu)
                AddLineToTableScrollView(Logline_Neu)
                scrTable.ScrollToItem(scrTable.GetSize)

            Next

        End If

        ColorAll()

    End Sub

    Sub mnuRenameUser_Clicked(ByVal pnlLine As layItemStartExtra)

        ' Passes the row's own edit label so lblEdit_Click finds the row through its parents.
        lblEdit_Click(pnlLine.lblEdit, Nothing)

    End Sub

    Sub mnuDeleteUser_Clicked(ByVal pnlLine As layItemStartExtra)

        Dim Logline As clsLogline = CType(scrTable.GetValue(scrTable.GetItemFromView(pnlLine)), clsLogline)

        If MsgBox(language.Value("msgSicher"), vbMsgBoxSetForeground + vbYesNo + vbQuestion, language.Value("strDeleteUser")) = vbYes Then

            ' Walks backward so removing a row does not shift rows still to be checked; the same
            ' index is removed from the list and from the view.
            For i As Integer = scrTable.GetSize - 1 To 0 Step -1
                If CType(scrTable.GetValue(i), clsLogline).UserId = Logline.UserId Then
                    lstLogStartTableExtra.RemoveAt(i)
                    scrTable.RemoveAt(i)
                End If
            Next

            If scrTable.GetSize = 0 Then
                btnAddTime.Enabled = False
            End If

            ColorAll()

        End If

    End Sub

End Class
