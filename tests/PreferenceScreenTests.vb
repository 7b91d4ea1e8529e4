Imports System.IO
Imports System.Reflection

''' <summary>
''' The settings screen frmPreferenceScreen and the clsPM* rows it is built from.
''' </summary>
Public Class PreferenceScreenTests
    Shared Sub New()
        TestApp.Init()
    End Sub

    Private Shared Function AllControls(ctl As Control) As List(Of Control)
        Dim lst As New List(Of Control)
        For Each c As Control In ctl.Controls
            lst.Add(c)
            lst.AddRange(AllControls(c))
        Next
        Return lst
    End Function

    Friend Shared Function Find(frm As Form, Text As String) As Control
        Return AllControls(frm).Find(Function(c) c.Text = Text)
    End Function

    ''' <summary>
    ''' Runs act once a form of type T is open (also inside another modal dialog).
    ''' </summary>
    Private Shared Sub WhenOpen(Of T As Form)(act As Action(Of T))
        Dim tmr As New Timer With {.Interval = 100}
        AddHandler tmr.Tick, Sub()
                                 Dim frm = Application.OpenForms.OfType(Of T).FirstOrDefault
                                 If frm Is Nothing OrElse Not frm.Visible Then Exit Sub
                                 tmr.Stop()
                                 act(frm)
                             End Sub
        tmr.Start()
    End Sub

    Private Shared Sub ClickOn(ctl As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, {EventArgs.Empty})
    End Sub

    <Fact>
    Public Sub OpensWithStoredValuesAndReturnsOK()
        manager.SetString("lstPrecision", "1/1000")
        manager.SetString("txtName", "Anna")
        manager.SetString("lstClockSynchModus", language.Value("Manuell"))
        Dim seen As New List(Of Boolean)
        Dim frm As New frmPreferenceScreen
        WhenOpen(Of frmPreferenceScreen)(Sub(f)
                                             seen.Add(Find(f, "1/1000") IsNot Nothing)
                                             seen.Add(Find(f, "Anna") IsNot Nothing)
                                             seen.Add(Find(f, language.Value("prefTimeServer")).Enabled)
                                             f.Close()
                                         End Sub)
        Assert.Equal(DialogResult.OK, frm.ShowDialog())
        Assert.Equal({True, True, False}, seen)
    End Sub

    ''' <summary>
    ''' Sensor rows follow rbtMeasurement, the time server follows lstClockSynchModus, and what the
    ''' rows write is in pm.dat for the next start.
    ''' </summary>
    <Fact>
    Public Sub RowsWriteValuesAndEnableDependents()
        manager.SetString("rbtMeasurement", "Sensor")
        manager.SetString("lstClockSynchModus", language.Value("Manuell"))
        Dim seen As New List(Of Boolean)
        Dim frm As New frmPreferenceScreen
        WhenOpen(Of InputComboBox)(Sub(f)
                                       f.SelectedIndex = 0
                                       f.DialogResult = DialogResult.OK
                                   End Sub)
        WhenOpen(Of frmPreferenceScreen)(Sub(f)
                                             Dim rbtn = AllControls(f).OfType(Of RadioButton)
                                             Dim sensors As Control = Find(f, language.Value("prefSensorQuantity"))
                                             seen.Add(sensors.Enabled)
                                             rbtn.First(Function(r) r.Text = "GPS").PerformClick()
                                             seen.Add(sensors.Enabled)
                                             rbtn.First(Function(r) r.Text = "Sensor").PerformClick()
                                             seen.Add(sensors.Enabled)
                                             seen.Add(Find(f, language.Value("prefTimeServer")).Enabled)
                                             ClickOn(Find(f, language.Value("prefClockSynchModus")))
                                             seen.Add(Find(f, language.Value("prefTimeServer")).Enabled)
                                             AllControls(f).OfType(Of TrackBar).First.Value = 2
                                             f.Close()
                                         End Sub)
        frm.ShowDialog()
        Assert.Equal({True, False, True, False, True}, seen)
        Dim pm As New clsPreferenceManager(myUserAppDataPath, PathConfic)
        Assert.Equal("Sensor", pm.GetString("rbtMeasurement"))
        Assert.Equal(language.Value("Atomtime"), pm.GetString("lstClockSynchModus"))
        Assert.Equal("2", pm.GetString("delaytime"))
        pm.SetString("lstClockSynchModus", language.Value("Manuell"))
        pm.SetString("delaytime", "0")
    End Sub

    ''' <summary>
    ''' A check box row shows its default while nothing is stored; once a click has stored the other
    ''' state, the row shows what is stored.
    ''' </summary>
    <Fact>
    Public Sub CheckBoxRowShowsItsDefaultUntilAValueIsStored()
        Dim row As New clsPMCheckBox
        row.Initialize("chkTestDefault", "Check", "on", "off", True, "", "", False)
        Dim item As layCheckBox = row.pnl.Controls(0)
        Assert.True(item.cbx.Checked)
        Assert.Equal("on", item.lblValue.Text)
        ClickOn(row.pnl)
        Assert.Equal("False", manager.GetString("chkTestDefault"))
        Dim again As New clsPMCheckBox
        again.Initialize("chkTestDefault", "Check", "on", "off", True, "", "", False)
        Assert.False(DirectCast(again.pnl.Controls(0), layCheckBox).cbx.Checked)
    End Sub

    ''' <summary>
    ''' Releases the mouse over ctl, which raises clsButton.Click and the tool bar's back arrow.
    ''' </summary>
    Private Shared Sub MouseUp(ctl As Control)
        GetType(Control).GetMethod("OnMouseUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, {New MouseEventArgs(MouseButtons.Left, 1, 0, 0, 0)})
    End Sub

    ''' <summary>
    ''' Opens the settings from frmMain's menu and leaves them by the back arrow; act runs on the
    ''' open screen first.
    ''' </summary>
    Friend Shared Sub Settings(Main As frmMain, act As Action(Of frmPreferenceScreen))
        WhenOpen(Of frmPreferenceScreen)(Sub(f)
                                             act(f)
                                             MouseUp(f.ToolBar1.lblUpIndicator)
                                         End Sub)
        CallByName(Main, "mnuSettings_Click", CallType.Method)
    End Sub

    ''' <summary>
    ''' Settings from the menu, as the user sets them: precision 1/1000 in the list dialog and a
    ''' delay of 2 s. frmMain applies them on return: the next stop shows milliseconds and a second
    ''' stop within 2 s is refused.
    ''' </summary>
    <Fact>
    Public Sub MenuSettingsRuleTheNextStops()
        Dim Main As frmMain = Global.C4Timekeeper.My.MyProject.Forms.frmMain
        If Not Main.Visible Then Main.Show()
        ' The table in normal mode, as frmMain shows it unless an extra file was opened.
        IsStopmodusNormal = True
        manager.SetString("lstPrecision", "1/100")
        WhenOpen(Of InputComboBox)(Sub(f)
                                       f.cbx.SelectedItem = "1/1000"
                                       f.btnOK.PerformClick()
                                   End Sub)
        Settings(Main, Sub(f)
                           ClickOn(Find(f, language.Value("prefPrecision")))
                           AllControls(f).OfType(Of TrackBar).First.Value = 2
                       End Sub)
        Dim Rows As Integer = Main.scrTable.GetSize
        MouseUp(Main.btnStop.Button1)
        MouseUp(Main.btnStop.Button1)
        Dim Row As layItemNormal = Main.scrTable.items(Rows)
        Dim Shown As String = Row.lblStartTime.Text

        ' The defaults back in frmMain the same way, for the tests after this one.
        manager.SetString("lstPrecision", "1/100")
        manager.SetString("delaytime", "0")
        Settings(Main, Sub(f)
                       End Sub)
        ' The lock-out of the refused stop runs out before the next test stops.
        While Main.delaytime.Enabled
            Application.DoEvents()
        End While
        Assert.Matches("^\d\d:\d\d:\d\d\.\d{3}$", Shown)
        Assert.Equal(Rows + 1, Main.scrTable.GetSize)
    End Sub
End Class
