Imports System.IO
Imports System.Media

''' <summary>
''' Sets the program up: the data folders, the settings, the language and the state that the forms
''' and device classes share.
''' </summary>
Public Module Starter
    Public myUserAppDataPath As String = Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData) & "\C4Timekeeper"
    Public BackupPath As String = "Backup"
    Public PathLogFiles As String = "Logfiles"
    Public PathConfic As String = "Config"

    Public language As clsLanguage
    ''' <summary>
    ''' Clock offset in ms: the clock shows local time minus lngTimer.
    ''' </summary>
    Public lngTimer As Long
    Public lngSecGpsToFunk As Long
    Public StopTime As Long
    Public IsStopmodusNormal As Boolean = True
    Public Precision As Integer = 2
    Public IsMeasurementGps As Boolean
    Public SatUsedInFix As Integer
    Public IsManuelTimeSet As Boolean
    Public OldClockSynchModus As String = ""
    Public IsMainFormVisible As Boolean
    Public IsMsgboxVisible As Boolean
    Public IsCronoRunning As Boolean
    Public lstColor As New List(Of Color)
    Public VersionName As String
    Public VersionCode As Integer
    Public Support As String = "support@c4timekeeper.example"
    Public Homepage As String = "www.c4timekeeper.example"
    Public PackageName As String = "C4Timekeeper"
    Public bluetooth As clsBlueGps

    ''' <summary>
    ''' Wheel circumference in metres, from the setting txtAbrollumfang.
    ''' </summary>
    Public ReadOnly Property flAbrollumfang As Double
        Get
            Return Val(manager.GetString("txtAbrollumfang"))
        End Get
    End Property

    ''' <summary>
    ''' Runs on every resize of the main form, so it sets up only once.
    ''' </summary>
    Public Sub InitStarter()
        If language IsNot Nothing Then Exit Sub
        Directory.CreateDirectory(myUserAppDataPath & "\" & BackupPath)
        Directory.CreateDirectory(myUserAppDataPath & "\" & PathLogFiles)
        manager = New clsPreferenceManager(myUserAppDataPath, PathConfic)
        language = New clsLanguage
        lstColor.Add(Color.White)
        lstColor.Add(Color.FromArgb(217, 215, 222))
        If manager.GetString("lstTimeServer") = "" Then
            manager.SetString("lstTimeServer", My.Resources.ntp_server.Split({vbCrLf, vbLf}, StringSplitOptions.RemoveEmptyEntries)(0))
        End If
    End Sub

    ''' <summary>
    ''' One player for every beep: under Mono each player opens its own sound device and keeps it open.
    ''' beep_kurz ends in silence to 0.8 s, as Mono's player starts the device only once 0.5 s is queued.
    ''' </summary>
    Private BeepPlayer As SoundPlayer

    Public Sub Start_beep200()
        If BeepPlayer Is Nothing Then BeepPlayer = New SoundPlayer(New MemoryStream(My.Resources.beep_kurz))
        BeepPlayer.Play()
    End Sub
End Module

Partial Public Module Globals
    Public ListOfDeviceCOMPortName As New List(Of String)
End Module
