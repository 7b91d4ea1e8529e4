''' <summary>
''' Settings screen. It builds its categories from clsPMCategory and stacks them in a scrolling
''' panel. Every row saves its own value in pm.dat through mPMAllg.manager, so the form only returns
''' OK when it is left and the caller reads the settings again.
''' </summary>
Public Class frmPreferenceScreen

    ''' <summary>
    ''' Runs on every opening, so the rows always show what is stored now.
    ''' </summary>
    Private Sub frmPreferenceScreen_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Text = My.Application.Info.ProductName
        ToolBar1.Titel = language.Value("Settings")
        BuildScreen()
    End Sub

    ''' <summary>
    ''' However the form is closed, the settings are already stored, so it always answers OK.
    ''' </summary>
    Private Sub frmPreferenceScreen_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub ToolBar1_NavigationItemClick(sender As Object, e As EventArgs) Handles ToolBar1.NavigationItemClick
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sets the layout globals from the panel width, then places each category below the one
    ''' before, each as high as its Height().
    ''' </summary>
    Private Sub BuildScreen()
        pnlScroll.Controls.Clear()
        ' Rows of an earlier opening must no longer be notified of dependency changes.
        lstPreference.Clear()

        mPMAllg.DirUser = myUserAppDataPath
        mPMAllg.SubDir = PathConfic
        ' The rows are wider than the screen is high, so room is kept for the vertical scroll bar.
        ScreenWidth = pnlScroll.ClientSize.Width - SystemInformation.VerticalScrollBarWidth
        ' The lay* rows keep 60 px on the right for their icon column.
        IconLeft = ScreenWidth - 60
        MaxWidth = IconLeft - 10

        Dim intTop As Integer = 0
        For Each cat As clsPMCategory In {CategoryStopwatch(), CategoryMeasurement(), CategorySynchronization(), CategoryRace()}
            Dim pnl As Panel = cat.View()
            pnl.Height = cat.Height()
            pnlScroll.Controls.Add(pnl)
            pnl.Location = New Point(0, intTop)
            intTop += pnl.Height
        Next
    End Sub

    Private Function CategoryStopwatch() As clsPMCategory
        Dim cat As New clsPMCategory
        cat.Initialize(language.Value("prefCatStopwatch"))
        cat.AddList("lstPrecision", language.Value("prefPrecision"), "", "1/100", "", "", False,
                    New List(Of String)({"60/1", "1/1", "1/10", "1/100", "1/1000"}))
        cat.AddSeekBar("delaytime", language.Value("prefDelay"), language.Value("prefDelaySummary"), "0", 0, 10, "", "", False)
        Return cat
    End Function

    ''' <summary>
    ''' The sensor kit rows are enabled only while the measurement is "Sensor".
    ''' </summary>
    Private Function CategoryMeasurement() As clsPMCategory
        Dim cat As New clsPMCategory
        cat.Initialize(language.Value("prefCatMeasurement"))
        cat.AddRadioButton("rbtMeasurement", language.Value("prefMeasurement"), "Sensor", "", "", False,
                           New List(Of String)({"GPS", "Sensor"}))
        cat.AddEditText("txtSensorQuantity", language.Value("prefSensorQuantity"), "", "", "rbtMeasurement", "Sensor", True)
        cat.AddEditText("txtAbrollumfang", language.Value("prefAbrollumfang"), language.Value("prefAbrollumfangSummary"), "",
                        "rbtMeasurement", "Sensor", True)
        Return cat
    End Function

    ''' <summary>
    ''' The list values are the texts UpdateClockSynchModus compares with. The time server is
    ''' enabled only while the mode is atomic time.
    ''' </summary>
    Private Function CategorySynchronization() As clsPMCategory
        Dim cat As New clsPMCategory
        cat.Initialize(language.Value("strTimeSynchronization"))
        cat.AddList("lstClockSynchModus", language.Value("prefClockSynchModus"), "", language.Value("Manuell"), "", "", False,
                    New List(Of String)({language.Value("Atomtime"), "GPS", language.Value("Manuell")}))
        cat.AddScrollView("lstTimeServer", language.Value("prefTimeServer"), "", "", "lstClockSynchModus", language.Value("Atomtime"), True,
                          New List(Of String)(My.Resources.ntp_server.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)))
        Return cat
    End Function

    Private Function CategoryRace() As clsPMCategory
        Dim cat As New clsPMCategory
        cat.Initialize(language.Value("prefCatRace"))
        cat.AddEditText("txtName", language.Value("prefName"), "", "", "", "", False)
        cat.AddEditText("txtRace", language.Value("prefRace"), "", "", "", "", False)
        Return cat
    End Function
End Class
