' Keeps a table of start times for competitors who start at a fixed 30 or 60 second spacing, and
' shows a running clock. Each press of the stop button appends an entry to lstLogStartTable and a
' matching row to scrTable, and each row carries its clsLogline as the row's value. Every change
' rewrites a backup file and marks the table as unsaved. Saving writes a CSV and, on success,
' clears the table and the backup, while closing offers to save unsaved entries first.
Imports System.Drawing.Drawing2D

Public Class frmStartTable

    ''' <summary>
    ''' Holds the entries in table order, and row indexes in scrTable are used as indexes into this
    ''' list.
    ''' </summary>
    Private lstLogStartTable As New List(Of clsLogline)
    ''' <summary>
    ''' True after any change since the last restore, save or clear, and drives the save prompt on
    ''' closing.
    ''' </summary>
    Private IsFileChanged As Boolean
    ''' <summary>
    ''' When true, RestoreStartTable treats the entries as unsaved and shows the restore message.
    ''' </summary>
    Private IsStartTableFromBackup As Boolean
    ''' <summary>
    ''' Created once in Load and reused by lblStartTime_Click for each edit.
    ''' </summary>
    Private Keyboard As frmKeyboard

    Private Sub frmStartTable_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        GpsTimer.Enabled = False
    End Sub

    Private Sub frmStartTable_Load(sender As Object, e As EventArgs) Handles Me.Load

        Text = My.Application.Info.ProductName

        ToolBar1.Titel = language.Value("strStartTable")
        ToolBar1.SubTitel = ""
        ToolBar1.UpIndicator = clsToolBar.IndicatorType.Indicator_Back

        ToolBar1.AddBarButton(&HF014, "mnuDeleteAll", True)

        ToolBar1.BackColor = frmMain.BackColorDark
        Keyboard = New frmKeyboard

        ' Only a stored "60" selects 60 s, and any other stored value or none gives 30 s.
        If manager.GetString("rbtnStartinterval") = "60" Then
            rbtn60.Checked = True
        Else
            rbtn30.Checked = True
        End If

        GpsTimer.Enabled = True


    End Sub

    Private Sub frmStartTable_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Rows are rebuilt here only if the list already holds entries when the form first
        ' appears.
        If lstLogStartTable.Count > 0 Then RestoreStartTable()
    End Sub

    Private Sub ToolBar1_NavigationItemClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBar1.NavigationItemClick

        ' The prompt appears only when there are entries and they changed. The form closes with
        ' Cancel whether or not the user saves and whether the save worked.
        If lstLogStartTable.Count > 0 And IsFileChanged = True Then
            If MsgBox(language.Value("FileNotSaved"), vbQuestion Or vbYesNo Or vbMsgBoxSetForeground, Nothing) = vbYes Then
                Call SaveLapAsCSVFile()
            End If
        End If
        Me.DialogResult = DialogResult.Cancel
        Me.Close()

    End Sub

    Private Sub ToolBar1_ToolBarClick(ByVal sender As Object, ByVal e As EventArgs) Handles ToolBar1.ToolBarClick
        ' Buttons are dispatched by their Tag, so the bar button tagged "mnuDeleteAll" reaches
        ' mnuDeleteAll_Click by late binding, which needs that method to stay non-private.
        Dim strTag As String = CStr(CType(sender, Control).Tag)
        CallByName(Me, strTag & "_Click", CallType.Method)
    End Sub

    Private Sub GpsTimer_Tick(sender As Object, e As EventArgs) Handles GpsTimer.Tick
        ' Ticks / TicksPerMillisecond gives milliseconds, so the clock shows the time elapsed since
        ' lngTimer.
        Dim lngDiffTime As Long = (Date.Now.Ticks / TimeSpan.TicksPerMillisecond) - lngTimer
        lblClock.Text = getConvertTickTo_HHmmss(lngDiffTime)
    End Sub

    Private Sub RestoreStartTable()
        scrTable.Clear()
        If lstLogStartTable.Count > 0 Then
            For i As Integer = 0 To lstLogStartTable.Count - 1
                Dim Logline As clsLogline = lstLogStartTable(i)
                AddLineToTableScrollView(Logline)
            Next
            scrTable.ScrollToItem(scrTable.GetSize)
            ' A table from the backup counts as unsaved, and one opened from a saved file counts
            ' as saved.
            IsFileChanged = IsStartTableFromBackup
            If IsStartTableFromBackup Then
                Dim Toast As New ToastMessageShow(language.Value("LastStatusRestored"), "")
                Toast.Show()
            End If
        End If
    End Sub

    Private Sub btnOpen_Click(sender As Object, e As EventArgs) Handles btnOpen.Click
        frmShowSavedLaps.OpenMode = 2
        Dim result As DialogResult = frmShowSavedLaps.ShowDialog()

        If result = Windows.Forms.DialogResult.OK Then
            lstLogStartTable = frmShowSavedLaps.lstLoglineReturn
            RestoreStartTable()
        End If
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        If scrTable.GetSize > 0 Then
            If MsgBox(language.Value("SaveData2"), vbYesNo + vbMsgBoxSetForeground, language.Value("SaveData")) = vbYes Then
                ' A failed save keeps the entries and the backup.
                If SaveLapAsCSVFile() Then DeleteAll()
            End If
        End If
    End Sub

    Private Sub lblEdit_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim layitem As layItemNormal = CType(CType(sender, Label).Parent, layItemNormal)

        Dim input As String = InputBox(language.Value("UserNumber"), language.Value("EditChange"), layitem.lblNumber.Text)
        ' Blank or whitespace input leaves the number unchanged. The change goes to both the label
        ' and the row's clsLogline so the backup and CSV match the screen.
        If input.Trim.Length <> 0 Then
            layitem.lblNumber.Text = input.Trim
            CType(scrTable.GetValue(scrTable.GetItemFromView(layitem)), clsLogline).Number = input.Trim
            CreateUpdateBackup()
        End If

    End Sub

    Private Sub lblDelete_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim layitem As layItemNormal = CType(CType(sender, Label).Parent, layItemNormal)
        ' A cyan clicked row means group delete, which removes the clicked row and then every
        ' other cyan row.
        Dim IsMultipleDelete As Boolean = CType(scrTable.GetValue(scrTable.GetItemFromView(layitem)), clsLogline).color = Color.Cyan
        Dim ans As Integer
        If IsMultipleDelete Then
            ans = MsgBox(language.Value("msgSicher"), vbQuestion + vbYesNo, language.Value("DeleteAll"))
        Else
            ans = MsgBox(language.Value("msgSicher"), vbQuestion + vbYesNo, language.Value("Delete"))
        End If

        If ans = vbYes Then
            scrTable.RemoveAt(scrTable.GetItemFromView(layitem))
            lstLogStartTable.RemoveAt(layitem.Tag)
            If IsMultipleDelete = True Then
                ' The loop runs backwards so removing an entry does not shift the indexes still to
                ' be checked.
                For i As Integer = scrTable.GetSize - 1 To 0 Step -1
                    If CType(scrTable.GetValue(i), clsLogline).color = Color.Cyan Then
                        lstLogStartTable.RemoveAt(i)
                        scrTable.RemoveAt(i)
                    End If
                Next

            End If
            CreateUpdateBackup()

        End If

    End Sub

    Sub mnuDeleteAll_Click()
        If lstLogStartTable.Count > 0 Then
            If MsgBox(language.Value("msgSicher"), vbQuestion + vbYesNo, language.Value("DeleteAllItem")) = vbYes Then
                DeleteAll()
            End If
        End If
    End Sub

    Private Sub DeleteAll()
        lstLogStartTable.Clear()
        scrTable.Clear()
        ' Removing the backup keeps the cleared entries from coming back on a later restore.
        If IO.File.Exists(myUserAppDataPath & "\" & BackupPath & "\BackupStartTable.tmp") Then IO.File.Delete(myUserAppDataPath & "\" & BackupPath & "\BackupStartTable.tmp")
        IsFileChanged = False
    End Sub

    Private Sub pnlLine_MouseDoubleClick(ByVal sender As Object, ByVal e As EventArgs)
        ' Marking rows cyan for group delete works only in the normal stop mode.
        If IsStopmodusNormal Then
            Dim layitem As layItemNormal = CType(CType(sender, Label).Parent, layItemNormal)
            Dim Logline As clsLogline = CType(scrTable.GetValue(scrTable.GetItemFromView(layitem)), clsLogline)

            ' The colour is set on both the row and its clsLogline, because lblDelete_Click reads
            ' the mark from the clsLogline.
            If Logline.color = Color.Cyan Then
                layitem.color = Color.White
                Logline.color = Color.White
            Else
                layitem.color = Color.Cyan
                Logline.color = Color.Cyan
            End If
        End If
    End Sub

    Private Sub btnStop_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnStop.Click
        Dim Logline As New clsLogline
        Dim StarttimeTick As Long
        Dim StartInterval As Long = 60 * 1000 '60 Sekunden
        If rbtn30.Checked Then
            ' 60 000 ms halves to 30 000 ms for the 30 s spacing.
            StartInterval /= 2
        End If

        If lstLogStartTable.Count = 0 Then
            ' The first start time is the current time cut down to the whole interval, in
            ' milliseconds, plus one interval. StartInterval * TicksPerMillisecond ticks make one
            ' interval. At 10:15:42 this gives 10:16:00 with 60 s or with 30 s.
            StarttimeTick = Date.Now.Ticks \ (StartInterval * TimeSpan.TicksPerMillisecond)
            StarttimeTick = StarttimeTick * StartInterval + StartInterval
        Else
            ' Later entries follow the last one by one interval and ignore the current time, so
            ' after 10:16:00 a 30 s table gives 10:16:30 even when that moment has passed.
            StarttimeTick = lstLogStartTable(lstLogStartTable.Count - 1).StartTime + StartInterval
        End If


        ' Without a valid licence the table stops at five entries. The check comes before anything
        ' is added, so the computed start time is dropped.
        If Not frmMain.InApp.IsLicensevalid AndAlso lstLogStartTable.Count >= 5 Then
            Dim Toast As New ToastMessageShow(language.Value("LiteVersion"), "")
            Toast.Show()
            Exit Sub
        End If

        ' One above the highest number in the list, so a number freed by a delete is not given
        ' twice.
        Logline.Number = lstLogStartTable.Select(Function(l) Val(l.Number)).DefaultIfEmpty(0).Max() + 1
        Logline.StartTime = StarttimeTick
        Logline.color = Color.White

        lstLogStartTable.Add(Logline)

        AddLineToTableScrollView(Logline)
        scrTable.ScrollToItem(scrTable.items.Count)

        CreateUpdateBackup()
    End Sub

    Private Sub CreateUpdateBackup()
        ' The whole list is rewritten on every change, so the backup always matches the table.
        SaveBackupFile(lstLogStartTable, myUserAppDataPath & "\" & BackupPath & "\" & "BackupStartTable.tmp")
        IsFileChanged = True
    End Sub


    Private Sub AddLineToTableScrollView(ByVal Logline As clsLogline)
        Dim layitem As New layItemNormal

        ' Each row gets its own handlers. They find their entry back through GetItemFromView and
        ' GetValue on the value passed to scrTable.Add below.
        AddHandler layitem.lblEdit.Click, AddressOf lblEdit_Click
        AddHandler layitem.lblDelete.Click, AddressOf lblDelete_Click
        AddHandler layitem.lblNumber.MouseDoubleClick, AddressOf pnlLine_MouseDoubleClick
        AddHandler layitem.lblStartTime.MouseDoubleClick, AddressOf pnlLine_MouseDoubleClick
        AddHandler layitem.lblStartTime.Click, AddressOf lblStartTime_Click

        layitem.Width = scrTable.Width - 25 * mAllg.Scale
        layitem.color = Color.White
        layitem.Height = 50

        layitem.lblNumber.Text = Logline.Number
        layitem.lblStartTime.Text = getConvertTickTo_HHmmss(Logline.StartTime)
        ' The start-time font is fitted to the widest time text, and the number label then takes
        ' the same font so both columns match.
        TextResizer(layitem.lblStartTime, "00:00:00", mAllg.Scale)

        layitem.lblNumber.Font = layitem.lblStartTime.Font
        scrTable.Add(layitem, layitem.Height, Logline)
    End Sub

    Private Sub rbtn30_CheckedChanged(sender As Object, e As EventArgs) Handles rbtn30.CheckedChanged
        ' The chosen spacing is stored for the next time the form loads.
        manager.SetString("rbtnStartinterval", "30")
    End Sub

    Private Sub rbtn60_CheckedChanged(sender As Object, e As EventArgs) Handles rbtn60.CheckedChanged
        manager.SetString("rbtnStartinterval", "60")
    End Sub
    Private Function SaveLapAsCSVFile() As Boolean
        Dim csvLines As New List(Of String)
        ' The name is the save moment as date_time followed by "_Start", so each save gets a new
        ' file instead of replacing an old one.
        Dim strFileName As String = Date.Now.ToString("yyyyMMdd_HHmmss") & "_" & "Start"
        Dim Logline As clsLogline

        ' A fixed header block of user, race and device lines comes before the "N.,Starttime"
        ' column line and one row per entry.
        csvLines.Add("=================================, ")
        csvLines.Add(language.Value("UserName") & " , ")
        csvLines.Add(language.Value("RaceName") & " , ")
        csvLines.Add("---------------------------------, ")
        csvLines.Add(language.Value("Model") & " " & Environment.MachineName & ", ")
        csvLines.Add(language.Value("Manufacturer") & " " & GetManufacturer() & ", ")
        csvLines.Add("MAC-Adress: " & MacAddress() & ", ")
        csvLines.Add("=================================, ")

        csvLines.Add("N.,Starttime")

        For i As Integer = 0 To lstLogStartTable.Count - 1
            Logline = lstLogStartTable(i)
            csvLines.Add(Logline.Number & "," & getConvertTickTo_HHmmss(Logline.StartTime))

        Next

        ' On any write error the message is shown and False is returned, so btnSave_Click keeps
        ' the entries and the backup.
        Try
            System.IO.File.WriteAllLines(myUserAppDataPath & "\" & PathLogFiles & "\" & strFileName & ".csv", csvLines)
            MsgBox(language.Value("strFileSaved"), vbOKOnly + vbInformation)
        Catch ex As Exception
            MsgBox(ex.Message, vbCritical)
            Return False
        End Try
        Return True
    End Function

    Private Sub lblStartTime_Click(ByVal sender As Object, ByVal e As EventArgs)
        Dim lbl As Label = CType(sender, Label)
        Dim layitem As layItemNormal = CType(lbl.Parent, layItemNormal)
        Dim Logline As clsLogline = CType(scrTable.GetValue(scrTable.GetItemFromView(layitem)), clsLogline)

        ' The keyboard opens with the row's current time text, and its result becomes both the
        ' stored start time and the label text.
        Keyboard.Inputtyp = 0
        Keyboard.Value = lbl.Text
        Dim result As DialogResult = Keyboard.ShowDialog
        If result = DialogResult.OK Then
            Logline.StartTime = Keyboard.Value
            lbl.Text = getConvertTickTo_HHmmss(Keyboard.Value)
            CreateUpdateBackup()
        End If
    End Sub


End Class
