' Lists saved CSV files from the log folder under the user's app-data path, filtered by the
' caller-set OpenMode, and either loads one into lstLoglineReturn or runs a per-file action. Load
' builds the context menu and the file-name filter for the mode, then goShowSavedLaps fills
' clvSavedLaps with one row control per file, keeping each file's FileInfo as that row's value.
' Clicking a row's open label parses the file into clsLogline objects, numbers the entries of each
' Number in Sektor and closes with OK so the caller can read lstLoglineReturn. Menu items reach
' public methods by name: mouse-down stores the row in the menu's Tag, and ItemClicked calls the
' item's Name plus "_Clicked".
Imports System.IO
Imports System.Linq
Imports Microsoft.VisualBasic.Information
Imports Microsoft.VisualBasic.Interaction

Imports System.Runtime.InteropServices

Public Class frmShowSavedLaps
    ''' <summary>
    ''' Must be set before the form loads; the handled values are 0 (list with the _StartX.csv
    ''' suffix), 1 (saved laps) and 2 (list with the _Start.csv suffix), and they choose the title,
    ''' the file filter and the menu items.
    ''' </summary>
    Public OpenMode As Integer
    ''' <summary>
    ''' Filled only when a file is opened; the caller reads it after this form returns OK.
    ''' </summary>
    Public lstLoglineReturn As List(Of clsLogline) = New List(Of clsLogline)
    ''' <summary>
    ''' Used as an exact suffix in modes 0 and 2 and as a substring in mode 1, always compared in
    ''' lower case.
    ''' </summary>
    Private ext As String
    ''' <summary>
    ''' Gives the id of the process that owns a window handle; killExcelInstanceById uses it with
    ''' Excel's window handle.
    ''' </summary>
    Private Declare Function GetWindowThreadProcessId Lib "user32" (ByVal hWnd As IntPtr, ByRef lpdwProcessId As IntPtr) As Integer
    Private Sub frmShowSavedLaps_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.ProductName
        cxtMenu.Items.Clear()
        ' Mode 0 gets no Edit item. Each item's Name must match a public method named Name plus
        ' "_Clicked", because cxtMenu_ItemClicked dispatches by name.
        If OpenMode = 0 Then
            ' Create Title Label
            Dim lblTitle = New ToolStripLabel() With {
          .Text = "Option",
          .Name = "Title",
          .Font = New Font(Control.DefaultFont, FontStyle.Bold)
        }

            ' Create Menu Items
            Dim mnuSend As New ToolStripMenuItem With {
          .Text = language.Value("SendViaEmail"),
          .Name = "mnuSend"
        }
            Dim mnuDelete As New ToolStripMenuItem With {
          .Text = language.Value("Delete"),
          .Name = "mnuDelete"
        }

            ' Add Items to Menu
            cxtMenu.Items.Add(lblTitle)
            cxtMenu.Items.Add(New ToolStripSeparator)
            cxtMenu.Items.Add(mnuSend)

            cxtMenu.Items.Add(mnuDelete)
        Else
            ' Create Title Label
            Dim lblTitle = New ToolStripLabel() With {
          .Text = "Option",
          .Name = "Title",
          .Font = New Font(Control.DefaultFont, FontStyle.Bold)
        }

            ' Create Menu Items
            Dim mnuEdit As New ToolStripMenuItem With {
          .Text = language.Value("Edit"),
          .Name = "mnuEdit"
        }

            Dim mnuSend As New ToolStripMenuItem With {
          .Text = language.Value("SendViaEmail"),
          .Name = "mnuSend"
        }
            Dim mnuDelete As New ToolStripMenuItem With {
          .Text = language.Value("Delete"),
          .Name = "mnuDelete"
        }

            ' Add Items to Menu
            cxtMenu.Items.Add(lblTitle)
            cxtMenu.Items.Add(New ToolStripSeparator)
            cxtMenu.Items.Add(mnuEdit)
            cxtMenu.Items.Add(mnuSend)
            cxtMenu.Items.Add(mnuDelete)
        End If

        ' Only mode 1 appends the Excel item, after the items shared with the other modes.
        Select Case OpenMode
            Case 0 'öffne aus Liste StartTable
                ToolBar1.Titel = language.Value("listStartTableExtra")
                ext = "_StartX.csv"

            Case 1 'öffne gespeicherte Rundendaten
                ToolBar1.Titel = language.Value("Savedlaps")
                ext = "_Stop"

                ' Add Items to Menu
                cxtMenu.Items.Add(New ToolStripSeparator)
                Dim mnuToExcel As New ToolStripMenuItem With {.Text = language.Value("OpenWhitExcel"), .Name = "mnuOpenWhitExcel"}
                cxtMenu.Items.Add(mnuToExcel)
            Case 2 'öffne aus Liste StartTable
                ToolBar1.Titel = language.Value("listStartTable")
                ext = "_Start.csv"

        End Select
        ToolBar1.BackColor = frmMain.BackColorDark
        pnlStatusleiste.BackColor = frmMain.BackColorDark
        btnDeletAll.Text = language.Value("DeletAll")

        goShowSavedLaps()
    End Sub
    ''' <summary>
    ''' Closing through the toolbar returns Cancel and leaves lstLoglineReturn as it was.
    ''' </summary>
    Private Sub ToolBar1_NavigationItemClick(sender As Object, e As EventArgs) Handles ToolBar1.NavigationItemClick
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Mode 1 keeps any name containing "_stop", so "_StopX" files are listed too. A name is shown
    ''' only if it also ends in lower-case ".csv", so "Race_Stop.CSV" passes the mode-1 filter but
    ''' gets no row.
    ''' </summary>
    Private Sub goShowSavedLaps()
        'öffne Directory
        Dim Path As String = myUserAppDataPath & "\" & PathLogFiles
        Dim di As New IO.DirectoryInfo(Path)
        Dim lstFiles As List(Of IO.FileInfo) = New List(Of IO.FileInfo)

        'lade gespeicherte Daten aus Directory
        Dim aryFi As IO.FileInfo() = di.GetFiles()
        Dim fi As IO.FileInfo
        For Each fi In aryFi
            'hier kann ein Filter gesetzt werden;
            Select Case OpenMode
                Case 0, 2
                    If Not fi.Name.ToLower.EndsWith(ext.ToLower) Then Continue For
                    lstFiles.Add(fi)
                Case 1 'saved Laps
                    If fi.Name.ToLower.Contains(ext.ToLower) Then
                        lstFiles.Add(fi)
                    End If
            End Select
        Next

        ' The list is rebuilt from scratch. The toast appears only when no file passed the filter,
        ' not when matching files all fail the ".csv" check.
        clvSavedLaps.Clear()
        If lstFiles.Count > 0 Then
            'sortieren
            lstFiles = lstFiles.OrderBy(Function(s) s.Name).ToList

            Dim strFilename As String
            For i = 0 To lstFiles.Count - 1
                strFilename = lstFiles(i).Name
                If strFilename.EndsWith(".csv") Then
                    ' Replace removes every ".csv" in the name, not just the ending, so the shown
                    ' text is only a label; the row's FileInfo stays the real reference.
                    strFilename = strFilename.Replace(".csv", "")
                    clvSavedLaps.Add(CreateLapListItem(strFilename), 50, lstFiles(i))
                End If
            Next
        Else
            'Kein Datensatz
            Dim toast = New ToastMessageShow(language.Value("NoLapSaved"), "")
            toast.Show()
        End If

    End Sub
    ''' <summary>
    ''' Every row shares the one cxtMenu, and its open and menu labels are wired to this form's
    ''' handlers.
    ''' </summary>
    Private Function CreateLapListItem(ByVal Text As String) As layItemSavedLap
        Dim container = New layItemSavedLap
        AddHandler container.lblOpen.Click, AddressOf lblOpen_Click
        AddHandler container.lblMenu.MouseDown, AddressOf lblMenu_MouseDown

        container.lblMenu.ContextMenuStrip = cxtMenu

        ' Leaves 25 scaled pixels of the list width free. The height of 50 matches the 50 passed
        ' to clvSavedLaps.Add.
        container.Width = Math.Round(clvSavedLaps.Width - 25 * mAllg.Scale)
        container.BackColor = Color.White
        container.Height = 50
        container.lblFilename.Text = Text
        TextResizer(container.lblFilename, "XyZ", mAllg.Scale)

        Return container
    End Function


    ''' <summary>
    ''' The clicked label's parent's parent is the row container, and its index in clvSavedLaps
    ''' yields the FileInfo to read.
    ''' </summary>
    Private Sub lblOpen_Click(sender As Object, e As EventArgs)
        'Eine Datei in der Liste
        Dim container As layItemSavedLap = CType(CType(sender, Label).Parent.Parent, layItemSavedLap)

        Dim aryRows() As String = File.ReadAllLines(CType(clvSavedLaps.GetValue(clvSavedLaps.GetItemFromView(container)), FileInfo).FullName)

        ' A new list for each file: the form that opened the last one keeps it as its table.
        lstLoglineReturn = New List(Of clsLogline)

        Dim log As clsLogline
        Dim aryCol() As String
        Dim tmpTime As Long = 0
        Dim tmpNumber As String = "0"

        'prüfe modus Normal oder Stop
        If aryRows.Length > 0 Then
            ' This sets the shared IsStopmodusNormal flag: an X variant in the name selects the
            ' extended column layout. A file with no lines leaves the flag as it was.
            If container.lblFilename.Text.Contains("_StopX") Or container.lblFilename.Text.Contains("_StartX") Then
                'IsStopmodusNormal als False gibt vor ob das Filewatching angehalten wird
                IsStopmodusNormal = False
            Else
                'IsStopmodusNormal als False gibt vor ob das Filewatching angehalten wird
                IsStopmodusNormal = True
            End If
        End If

        ' The first nine lines are skipped as header, so a file with ten or fewer lines yields an
        ' empty list.
        For I As Integer = 9 To aryRows.Length - 1
            aryCol = aryRows(I).Split(",")
            log = New clsLogline
            log.Number = aryCol(0)

            ' Normal layout has one time in column 1. It becomes StopTime if the name contains
            ' "_Stop", otherwise StartTime.
            If IsStopmodusNormal Then
                If container.lblFilename.Text.Contains("_Stop") Then
                    log.StopTime = getConvertTimeStringToLong(aryCol(1))
                Else
                    log.StartTime = getConvertTimeStringToLong(aryCol(1))
                End If
                'setzte precision korrekt
                Select Case aryCol(1).Length
                    Case 5
                        manager.SetString("lstPrecision", "60/1")
                    Case 8
                        manager.SetString("lstPrecision", "1/1")
                    Case 10
                        manager.SetString("lstPrecision", "1/10")
                    Case 11
                        manager.SetString("lstPrecision", "1/100")
                    Case 12
                        manager.SetString("lstPrecision", "1/1000")
                    Case Else
                        manager.SetString("lstPrecision", "1/100")
                End Select

            Else
                ' Extended layout reads start from column 1, target from 2, stop from 4,
                ' difference from 5 and user id from 6. Column 3 is not read.
                log.StartTime = getConvertTimeStringToLong(aryCol(1))
                log.TargetTime = getConvertTimeStringToLong(aryCol(2))

                ' Consecutive rows with the same Number keep adding to the running target sum. A
                ' new Number resets the sum to zero.
                If tmpNumber = log.Number Then
                Else
                    tmpNumber = log.Number
                    tmpTime = 0
                End If
                ' For example, two rows of number 7 with targets 60 and 65 get IdealTime of their
                ' own StartTime plus 60, then plus 125.
                tmpTime += log.TargetTime
                log.IdealTime = tmpTime + log.StartTime

                log.StopTime = getConvertTimeStringToLong(aryCol(4))
                log.difference = getConvertTimeStringToLong(aryCol(5))

                log.UserId = aryCol(6)
                log.color = Color.White
            End If
            lstLoglineReturn.Add(log)
        Next

        'sorting
        'suche die Anzahl der Rundungen auf autor startnummer
        Dim intCountID As Integer
        Dim tmpCountID As Integer
        If lstLoglineReturn.Count > 0 Then
            For i = 0 To lstLoglineReturn.Count - 1

                ' Counts every entry with this Number across the whole list, not just neighbouring
                ' rows.
                intCountID = getNumberCount(lstLoglineReturn(i))

                tmpCountID = 1
                Dim Id As String = lstLoglineReturn(i).Number
                ' All entries with this Number are labelled in list order as "k/n". For example,
                ' three rows of number 7 become 1/3, 2/3 and 3/3.
                For j = 0 To lstLoglineReturn.Count - 1
                    If Id = lstLoglineReturn(j).Number Then
                        lstLoglineReturn(j).Sektor = tmpCountID.ToString & "/" & intCountID.ToString
                        tmpCountID = tmpCountID + 1
                    End If
                Next
                ' The loop's own step adds the last one, so i lands on the row after the group.
                If intCountID > 1 Then
                    ' For example, with numbers A, A, A, B: i is 0 and the count is 3, so i
                    ' becomes 2, and Next moves it to 3, which is B.
                    i = i + intCountID - 1
                End If
            Next
        End If

        ' OK tells the caller that lstLoglineReturn holds the opened file.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' The result includes the passed line itself, so it is at least 1 for any entry taken from the
    ''' list.
    ''' </summary>
    Private Function getNumberCount(ByVal line As clsLogline) As Integer
        Dim i As Integer = 0
        For Each element As clsLogline In lstLoglineReturn
            If element.Number = line.Number Then
                i = i + 1
            End If
        Next
        Return i
    End Function

    Private Sub btnDeletAll_Click(sender As Object, e As EventArgs) Handles btnDeletAll.Click
        If clvSavedLaps.GetSize = 0 Then Exit Sub
        If MsgBox(language.Value("DeletAllAsk"), MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.MsgBoxSetForeground, language.Value("DeletAll")) = MsgBoxResult.Yes Then
            Dim fi As IO.FileInfo
            ' Runs from last to first so that RemoveAt does not shift rows that have not been
            ' visited yet. Rows whose file no longer exists stay in the list.
            For i = clvSavedLaps.GetSize - 1 To 0 Step -1
                fi = CType(clvSavedLaps.GetValue(i), IO.FileInfo)
                If IO.File.Exists(fi.FullName) Then
                    IO.File.Delete(fi.FullName)
                    clvSavedLaps.RemoveAt(i)
                End If
            Next
        End If
    End Sub

    Private Sub lblMenu_MouseDown(sender As Object, e As MouseEventArgs)
        Dim lbl As Label = CType(sender, Label)
        ' Stores the row so cxtMenu_ItemClicked knows which file the chosen action applies to. It
        ' must happen before the menu is shown.
        lbl.ContextMenuStrip.Tag = lbl.Parent.Parent
        cxtMenu.Show(CType(sender, Control), e.Location)
    End Sub
    Private Sub cxtMenu_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles cxtMenu.ItemClicked
        Dim container As layItemSavedLap = CType(TryCast(sender, ContextMenuStrip).Tag, layItemSavedLap)
        Dim strMethode = e.ClickedItem.Name
        cxtMenu.Close()
        ' The bold title and the separators have no handler and do nothing.
        If TypeOf e.ClickedItem IsNot ToolStripMenuItem Then Exit Sub
        ' For example, the item "mnuSend" calls mnuSend_Clicked(container). Renaming an item or
        ' its method breaks the link without a compile error.
        CallByName(Me, strMethode & "_Clicked", CallType.Method, container)
    End Sub
    ''' <summary>
    ''' Opens the details form for the row's file. On OK it stores the FileInfo that form hands back
    ''' and relabels the row from that file's name.
    ''' </summary>
    Public Sub mnuEdit_Clicked(ByRef pnl As layItemSavedLap)
        Dim index As Integer = clvSavedLaps.GetItemFromView(pnl)
        Dim fi As FileInfo = CType(clvSavedLaps.GetValue(index), FileInfo)

        Dim f As New frmracedetails
        f.File = fi
        Select Case f.ShowDialog
            Case Windows.Forms.DialogResult.OK
                fi = f.File
                clvSavedLaps.Setvalue(index, f.File)
                pnl.lblFilename.Text = fi.Name.Replace(".csv", "")
            Case Else
        End Select
    End Sub

    ''' <summary>
    ''' In modes other than 0, the file must have a race and a user from getRaceProperty before it
    ''' can be sent. The mail body comes from ConvertCsvToText, and the file itself is attached.
    ''' </summary>
    Public Sub mnuSend_Clicked(ByRef pnl As layItemSavedLap)
        Dim fi As FileInfo = CType(clvSavedLaps.GetValue(clvSavedLaps.GetItemFromView(pnl)), FileInfo)
        Dim data = getRaceProperty(fi)
        If OpenMode <> 0 And (data.txtRace = "" Or data.txtUser = "") Then
            MsgBox(language.Value("msgErrorSendFile"), vbQuestion + MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, language.Value("FileNotComplete"))
            Exit Sub
        End If

        If MsgBox(language.Value("strNoteSendInfo"), MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.Information + MsgBoxStyle.OkCancel _
                  , language.Value("SendViaEmail")) = MsgBoxResult.Ok Then

            Dim f As New SendEmail
            f.SendEmailWithAttachment("empfaenger@example.com",
                                      language.Value("EMailText"),
                                      ConvertCsvToText(fi.FullName),
                                      fi.FullName)
        End If

    End Sub

    Public Sub mnuDelete_Clicked(ByRef pnl As layItemSavedLap)
        ' The index is found before the prompt. The row is removed first and the file deleted
        ' after it.
        Dim index As Integer = clvSavedLaps.GetItemFromView(pnl)
        Dim fi As FileInfo = CType(clvSavedLaps.GetValue(clvSavedLaps.GetItemFromView(pnl)), FileInfo)

        If MsgBox(language.Value("Filewilldeleted"), vbQuestion + MsgBoxStyle.MsgBoxSetForeground + MsgBoxStyle.YesNo _
                  , language.Value("msgSicher")) = MsgBoxResult.Yes Then
            clvSavedLaps.RemoveAt(index)
            File.Delete(fi.FullName)
        End If
    End Sub
    ''' <summary>
    ''' Copies the CSV into a new Excel workbook cell by cell and then shows Excel to the user.
    ''' </summary>
    Public Sub mnuOpenWhitExcel_Clicked(ByRef pnl As layItemSavedLap)
        Dim fi As FileInfo = CType(clvSavedLaps.GetValue(clvSavedLaps.GetItemFromView(pnl)), FileInfo)

        '1. Überprüfen, ob Excel installiert ist...
        If ExcelExists() = False Then
            MsgBox(language.Value("NoExcelFound"), MsgBoxStyle.Critical + MsgBoxStyle.MsgBoxSetForeground, "Problem")
            Exit Sub
        End If
        '2. Excel starten...
        Dim objExcelApp As Microsoft.Office.Interop.Excel.Application = CType(CreateObject("Excel.Application"), Microsoft.Office.Interop.Excel.Application)

        '3. Eine neue Arbeitsmappe erzeugen...
        Dim activeWorksheet As Microsoft.Office.Interop.Excel.Worksheet = objExcelApp.Workbooks.Add.Worksheets(1)
        objExcelApp.Caption = pnl.lblFilename.Text
        'hier spalte einlesen und zeilen aufreihen....

        Dim aryLines() As String = File.ReadAllLines(fi.FullName)
        Dim aryCols() As String
        aryCols = Split(aryLines.First, ",")
        ' The column count of the first line is used for every row. Cells are addressed by a
        ' single letter from Chr(65 + j), so only columns A to Z can be reached.
        Dim colDim As Integer = aryCols.Length

        For I As Integer = 0 To aryLines.Length - 1
            aryCols = Split(aryLines(I), ",")

            'Die 0. Spalte ist im Excel als Text zu formatieren, ansonsten weden vorangestellte Gleichheitszeichen als Formel interprtiert
            If aryCols(0).StartsWith("=") Then
                aryCols(0) = "'" + aryCols(0)
            End If

            ' A line containing "Stoptime" is treated as a heading row and written bold and
            ' centred.
            If aryLines(I).Contains("Stoptime") Then
                For j As Integer = 0 To colDim - 1
                    activeWorksheet(Chr(65 + j) & I + 1).Value = aryCols(j)
                    activeWorksheet(Chr(65 + j) & I + 1).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                    activeWorksheet(Chr(65 + j) & I + 1).Font.Bold = True
                Next
            Else
                'format Time
                For j As Integer = 0 To colDim - 1
                    ' Time formatting goes to every column except the first and the last. With
                    ' only two columns, it goes to column B.
                    If (j > 0 And (colDim > 2 And Not j = colDim - 1) Or colDim = 2 And j > 0) Then
                        activeWorksheet(Chr(65 + j) & (I + 1).ToString).NumberFormat = "HH:mm:ss.000"
                        activeWorksheet(Chr(65 + j) & (I + 1).ToString).ColumnWidth = 15
                        activeWorksheet(Chr(65 + j) & I + 1).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                    End If
                    ' A first column containing ":" is split at the colon. For example, "Nr:12"
                    ' puts "Nr:" in A and "12" in B. j is then advanced so B is not overwritten,
                    ' which means the file's own second column is not written for that row.
                    If (j = 0 And aryCols(j).Contains(":")) Then
                        activeWorksheet(Chr(65 + j) & (I + 1).ToString).Value = aryCols(j).Substring(0, aryCols(j).IndexOf(":") + 1)
                        activeWorksheet(Chr(65 + j + 1) & (I + 1).ToString).Value = aryCols(j).Substring(aryCols(j).IndexOf(":") + 1)
                        j = j + 1
                    Else
                        activeWorksheet(Chr(65 + j) & (I + 1).ToString).Value = aryCols(j)
                        activeWorksheet(Chr(65 + j) & I + 1).HorizontalAlignment = Microsoft.Office.Interop.Excel.Constants.xlCenter
                    End If
                Next
            End If

        Next

        ' Excel is left running and visible once all cells are filled.
        objExcelApp.Visible = True


    End Sub
    ''' <summary>
    ''' Finds the process that owns the Excel main window and kills it, ending that Excel instance
    ''' however its COM references stand.
    ''' </summary>
    Private Sub killExcelInstanceById(ByRef xlsApp As Microsoft.Office.Interop.Excel.Application)
        Dim id As IntPtr
        GetWindowThreadProcessId(New IntPtr(xlsApp.Hwnd), id)
        Dim p = Process.GetProcessById(id.ToInt32)
        p.Kill()
    End Sub
    ''' <summary>
    ''' A full Excel instance is started only to prove that it can be created, and it is released
    ''' right away when it is a COM object.
    ''' </summary>
    Public Function ExcelExists() As Boolean
        Dim ob As Object

        Try
            ob = CreateObject("Excel.Application")
        Catch ex As Exception
            ' Any failure to create the object, such as an unregistered ProgID, counts as Excel
            ' being absent.
            Return False
        End Try
        If Marshal.IsComObject(ob) Then Marshal.FinalReleaseComObject(ob)
        Return True
    End Function
End Class
