' Shared helpers: Win32 calls that keep the system and display awake, set the screen rotation
' preference and send text to a control's window; conversions between .NET ticks and milliseconds
' since the Unix epoch; formatting of millisecond durations as clock strings; a font fitter;
' text-to-bitmap rendering; machine and network queries; and XML backup and CSV-to-text file
' handling. TextResizer and SetTextSize share the module fields Width, Height and dt, so
' TextResizer sets them before SetTextSize measures.
Imports System.Windows.Forms
Imports System.Runtime.InteropServices
Imports System.Management
Imports System.Net.NetworkInformation
Imports System.Net
Imports System.Drawing
Imports System.Web
Imports System.Globalization
Imports System.Threading.Thread
Imports System.Text

Module mAllg
#Region "DLL-Imports"
    ''' <summary>
    ''' Flag values combined with Or for SetThreadExecutionState; with ES_CONTINUOUS the requested
    ''' state stays in force until a later call changes it.
    ''' </summary>
    <FlagsAttribute()>
    Public Enum EXECUTION_STATE As UInteger
        ES_SYSTEM_REQUIRED = &H1
        ES_DISPLAY_REQUIRED = &H2
        ES_CONTINUOUS = &H80000000UL
    End Enum

    ''' <summary>
    ''' Bit values, so several allowed orientations can be combined with Or.
    ''' </summary>
    Public Enum ORIENTATION_PREFERENCE As Integer
        ORIENTATION_PREFERENCE_NONE = 0
        ORIENTATION_PREFERENCE_LANDSCAPE = 1
        ORIENTATION_PREFERENCE_PORTRAIT = 2
        ORIENTATION_PREFERENCE_LANDSCAPE_FLIPPED = 4
        ORIENTATION_PREFERENCE_PORTRAIT_FLIPPED = 8
    End Enum

    <DllImport("user32.dll", CharSet:=CharSet.Auto)>
    Private Function SendMessage(ByVal hWnd As IntPtr, ByVal msg As Integer, ByVal wParam As Integer, <MarshalAs(UnmanagedType.LPWStr)> ByVal lParam As String) As Integer
    End Function

    <DllImport("Kernel32.DLL", CharSet:=CharSet.Auto, SetLastError:=True)>
    Private Function SetThreadExecutionState(ByVal state As EXECUTION_STATE) As EXECUTION_STATE
    End Function

    <DllImport("user32")>
    Private Function SetDisplayAutoRotationPreferences(ByVal orientation As UInteger) As UInteger
    End Function
#End Region

#Region "Functions"
    ''' <summary>
    ''' Factor set by CalcScale; it starts at 1.
    ''' </summary>
    Public Scale As Double = 1

    ''' <summary>
    ''' Target sizes written by TextResizer and read by SetTextSize; dt holds the font size being
    ''' tried. Parameters with the same names in AddViewToControl hide these fields inside that
    ''' method.
    ''' </summary>
    Private Width, Height As Integer
    Private dt As Double

    ''' <summary>
    ''' Reading View.Handle creates the control's window if it does not exist yet, so the message
    ''' always has a target.
    ''' </summary>
    Public Sub SetPromptText(View As Control, Text As String)
        SendMessage(View.Handle, &H1401, 0, Text)
    End Sub

    Public Sub AddViewToControl(Target As Panel, View As Control, left As Integer, top As Integer, Width As Integer, Height As Integer)
        Target.Controls.Add(View)
        View.Location = New Point(left, top)
        View.Width = Width
        View.Height = Height
    End Sub

    ''' <summary>
    ''' The result is Number in fixed-point "F" format with MaximumFraction decimals in the current
    ''' culture: 3.14159 with 2 gives 3.14, written with the culture's decimal separator.
    ''' </summary>
    Public Function NumberFormat2(Number As Double, MinimumInteger As Int32, MaximumFraction As Int32, MinimumFraction As Int32, GroupingUsed As Boolean) As String
        Return Number.ToString("F" & MaximumFraction)
    End Function

    Public Function DecimalSeparator() As String
        Return CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
    End Function

    ''' <summary>
    ''' Builds four groups of five random hex characters joined by hyphens: 23 characters shaped
    ''' XXXXX-XXXXX-XXXXX-XXXXX, using digits 0 to 9 and capitals A to F.
    ''' </summary>
    Public Function GUID() As String
        Dim arr() As Integer = {5, 5, 5, 5}
        Dim result As String = ""
        ' One generator for all calls: a new time-seeded one per call gives the same id twice
        ' within one clock tick.
        Static rnd As New Random
        Dim i, ii As Integer
        Dim j As Integer

        For Each i In arr
            If result.Length > 0 Then
                result = result & "-"
            End If
            For ii = 1 To i
                j = rnd.Next(0, 16)
                If j < 10 Then
                    j = j + Asc("0")
                Else
                    ' Asc("7") is 55, so the values 10 to 15 become 65 to 70, the letters A to F.
                    j = j + Asc("7")
                End If
                result = result & Chr(j)
            Next
        Next
        Return result
    End Function

    ''' <summary>
    ''' Midnight of the current local day, as milliseconds since the Unix epoch, via
    ''' ConvertNetTicksToB4xTicks.
    ''' </summary>
    Public Function GetTicksToDay() As Long
        Dim D1 As Date

        D1 = Date.Now
        D1 = New Date(D1.Year, D1.Month, D1.Day)
        Return ConvertNetTicksToB4xTicks(D1.Ticks())
    End Function

    ''' <summary>
    ''' Dividing .NET ticks by TicksPerMillisecond gives milliseconds. "/" produces a Double, and
    ''' converting back to Long rounds to the nearest value instead of truncating.
    ''' </summary>
    Private Function ConvertNetTicksToB4xTicks(ticks As Long) As Long
        Return (ticks - New Date(1970, 1, 1, 0, 0, 0).Ticks) / TimeSpan.TicksPerMillisecond
    End Function

    ''' <summary>
    ''' Milliseconds since the epoch for the current local time; 10000 .NET ticks make one
    ''' millisecond, and the Double from "/" is rounded to the nearest Long.
    ''' </summary>
    Public Function B4xDatetimeNow() As Long
        Return (Date.Now.Ticks - New Date(1970, 1, 1, 0, 0, 0).Ticks) / 10000
    End Function

    ''' <summary>
    ''' 24 × 60 × 60 × 1000 milliseconds.
    ''' </summary>
    Public Function B4xTicksPerDay() As Long
        Return 86400000
    End Function

    ''' <summary>
    ''' Inverse of B4xDatetimeNow: turns milliseconds since the epoch back into .NET ticks. For
    ''' example, 0 gives the ticks of the epoch itself, ready for New Date(ticks).
    ''' </summary>
    Public Function B4xDateTime(Time As Long) As Long
        Return (Time * 10000) + New Date(1970, 1, 1, 0, 0, 0).Ticks
    End Function

    ''' <summary>
    ''' Formats a millisecond duration as HH:mm:ss, with hours wrapping at 24: 3723456 gives
    ''' "01:02:03", -5000 gives "-00:00:05", and 90000000 gives "01:00:00".
    ''' </summary>
    Public Function getConvertTickTo_HHmmss(time As Long) As String
        Dim uhr, min, sek As Integer
        Dim vorZeichen As String = ""
        Dim tmpTime As Long = Math.Abs(time)

        ' The sign is prefixed separately; every field is computed from the absolute value.
        If time < 0 Then vorZeichen = "-"

        ' Truncating before Mod keeps whole units. Without it, 59600 ms gives 59.6, which rounds
        ' to 60 when assigned to Integer and would print "60".
        sek = Math.Truncate(tmpTime / 1000) Mod 60
        min = Math.Truncate(tmpTime / 60000) Mod 60
        uhr = Math.Truncate(tmpTime / 3600000) Mod 24
        getConvertTickTo_HHmmss = vorZeichen & uhr.ToString("00") & ":" & min.ToString("00") & ":" & sek.ToString("00")
    End Function

    ''' <summary>
    ''' Returns only the hundredths of a second, without a sign: 1234 ms gives "23".
    ''' </summary>
    Public Function getConvertTickTo_zs(t As Long) As String
        Dim zs As Integer
        Dim tmpTime As Long = Math.Abs(t)

        zs = Math.Truncate(tmpTime / 10) Mod 100
        getConvertTickTo_zs = zs.ToString("00")
    End Function

    ''' <summary>
    ''' Like getConvertTickTo_HHmmss with hundredths added: 3723456 gives "01:02:03.45".
    ''' </summary>
    Public Function getConvertTickTo_HHmmsszs(time As Long) As String
        Dim uhr, min, sek, zs As Integer
        Dim vorZeichen As String = ""
        Dim tmpTime As Long = Math.Abs(time)

        If time < 0 Then vorZeichen = "-"

        zs = Math.Truncate(tmpTime / 10) Mod 100
        sek = Math.Truncate(tmpTime / 1000) Mod 60
        min = Math.Truncate(tmpTime / 60000) Mod 60
        uhr = Math.Truncate(tmpTime / 3600000) Mod 24
        getConvertTickTo_HHmmsszs = vorZeichen & uhr.ToString("00") & ":" & min.ToString("00") & ":" & sek.ToString("00") & "." & zs.ToString("00")
    End Function

    ''' <summary>
    ''' A Precision of -1 drops the seconds, 0 drops the fraction, and 1 to 3 keep that many leading
    ''' millisecond digits: 3723456 with 2 gives "01:02:03.45". Values outside -1 to 3 make
    ''' Substring throw.
    ''' </summary>
    Public Function getConvertTickTo_HHmmssms(time As Long, Precision As Integer) As String
        Dim uhr, min, sek, ms As Integer
        Dim vorZeichen As String = ""
        Dim tmpTime As Long = Math.Abs(time)

        If time < 0 Then vorZeichen = "-"

        ' Mod on the Long gives the exact millisecond remainder, from 0 to 999.
        ms = tmpTime Mod 1000
        sek = Math.Truncate(tmpTime / 1000) Mod 60
        min = Math.Truncate(tmpTime / 60000) Mod 60
        uhr = Math.Truncate(tmpTime / 3600000) Mod 24
        If Precision = -1 Then
            getConvertTickTo_HHmmssms = vorZeichen & uhr.ToString("00") & ":" & min.ToString("00")
        Else
            If Precision = 0 Then
                getConvertTickTo_HHmmssms = vorZeichen & uhr.ToString("00") & ":" & min.ToString("00") & ":" & sek.ToString("00")
            Else
                getConvertTickTo_HHmmssms = vorZeichen & uhr.ToString("00") & ":" & min.ToString("00") & ":" & sek.ToString("00") & "." & ms.ToString("000").Substring(0, Precision)
            End If
        End If
    End Function

    ''' <summary>
    ''' Minutes wrap at 60, so whole hours are lost: 3723456 gives "02:03".
    ''' </summary>
    Public Function getConvertTickTo_mmss(time As Long) As String
        Dim min, sek As Integer
        Dim vorZeichen As String = ""
        Dim tmpTime As Long = Math.Abs(time)

        If time < 0 Then vorZeichen = "-"

        sek = Math.Truncate(tmpTime / 1000) Mod 60
        min = Math.Truncate(tmpTime / 60000) Mod 60
        Return vorZeichen & min.ToString("00") & ":" & sek.ToString("00")

    End Function
    ' 59.99
    Public Function getConvertTickTo_mssz(time As Long) As String
        Dim min, sek, zs As Integer
        Dim vorZeichen As String = ""
        Dim tmpTime As Long = Math.Abs(time)

        If time < 0 Then vorZeichen = "-"
        zs = Math.Truncate(tmpTime / 10) Mod 100
        sek = Math.Truncate(tmpTime / 1000) Mod 60
        min = Math.Truncate(tmpTime / 60000) Mod 60
        Return vorZeichen & min.ToString("00") & ":" & sek.ToString("00") & "." & zs.ToString("00")

    End Function

    ''' <summary>
    ''' Same as getConvertTickTo_mssz, but minutes are not padded: 65430 gives "1:05.43".
    ''' </summary>
    Public Function getConvertTickTo_msszz(time As Long) As String
        Dim min, sek, zs As Integer
        Dim vorZeichen As String = ""
        Dim tmpTime As Long = Math.Abs(time)

        If time < 0 Then vorZeichen = "-"
        zs = Math.Truncate(tmpTime / 10) Mod 100
        sek = Math.Truncate(tmpTime / 1000) Mod 60
        min = Math.Truncate(tmpTime / 60000) Mod 60
        Return vorZeichen & min.ToString("0") & ":" & sek.ToString("00") & "." & zs.ToString("00")

    End Function

    ' nur eingtragent für die nachmeldung
    Public Function getConvertTimeStringToLong(stime As String) As Long
        Dim tmpTime As TimeSpan
        ' Every hyphen is removed before parsing, and the sign comes back only from the original's
        ' first character, so a leading hyphen yields a negative result.
        Dim myStr As String = stime.Replace("-", "")
        Dim zs As Integer

        Select Case myStr.Length
            Case 8 ' XX.yy:zz.qq
                If stime.Contains(".") Then
                    zs = CType(myStr.Substring(6), Double) * 10
                End If

            Case 10 ' hh:mm:ss.qq
                zs = CType(myStr.Substring(9), Double) * 100
            Case 11
                zs = CType(myStr.Substring(9), Double) * 10
            Case 12
                zs = CType(myStr.Substring(9), Integer)
            Case 5

            Case 6

            Case 7

        End Select

        ' TimeSpan.Parse of the hyphen-free text alone sets the value, which is returned in
        ' rounded milliseconds: "01:02:03.5" gives 3723500. Text that Parse cannot read throws.
        tmpTime = TimeSpan.Parse(myStr)

        If stime.StartsWith("-") Then
            Return tmpTime.Ticks / TimeSpan.TicksPerMillisecond * -1
        Else
            Return tmpTime.Ticks / TimeSpan.TicksPerMillisecond
        End If

    End Function

    ''' <summary>
    ''' Scale equals ViewHeight / 60: a height of 60 gives 1, and 90 gives 1.5.
    ''' </summary>
    Public Sub CalcScale(ViewHeight As Integer)
        Scale = 1 + (ViewHeight - 60) / 60
    End Sub

    Public Function LocalHostName() As String
        Return Dns.GetHostName
    End Function

    ''' <summary>
    ''' Returns the address of the first interface that is not PPP, loopback or tunnel and whose
    ''' address text is neither empty nor the excluded literal. It returns an empty string if none
    ''' matches or enumeration throws. No return type is declared, so the result is Object.
    ''' </summary>
    Public Function MacAddress()
        Try
            Dim nics As NetworkInterface() = NetworkInterface.GetAllNetworkInterfaces()
            Dim nic As NetworkInterface
            Dim strMacAddress As String = String.Empty

            For Each nic In nics
                Select Case nic.NetworkInterfaceType
                    Case NetworkInterfaceType.Ppp, NetworkInterfaceType.Loopback, NetworkInterfaceType.Tunnel

                    Case Else
                        If nic.GetPhysicalAddress().ToString() <> String.Empty And nic.GetPhysicalAddress().ToString() <> "00000000000000E0" Then
                            strMacAddress = nic.GetPhysicalAddress().ToString()
                            Exit For
                        End If
                End Select
            Next
            Return strMacAddress
        Catch ex As Exception
            Return String.Empty
        End Try
    End Function

    ''' <summary>
    ''' True only when a read stream to the fixed web address opens; any exception, such as a failed
    ''' name lookup or a timeout, gives False. The call blocks until the request finishes.
    ''' </summary>
    Public Function IsInternetConnected() As Boolean

        Try
            Using client = New WebClient()
                Using stream = client.OpenRead("http://www.google.com")
                    Return True
                End Using
            End Using
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Each returned object overwrites the value, so the last one wins; with none, the result stays
    ''' empty.
    ''' </summary>
    Public Function GetManufacturer() As String
        Dim Manufacturer As String = ""
        Dim mos As New ManagementObjectSearcher("SELECT * FROM Win32_ComputerSystem")
        For Each mo As ManagementObject In mos.Get()
            Manufacturer = mo("manufacturer").ToString()
        Next
        Return Manufacturer
    End Function

    ''' <summary>
    ''' ES_CONTINUOUS together with the two required flags keeps the system and display awake until
    ''' a call with ES_CONTINUOUS alone clears them.
    ''' </summary>
    Public Sub KeepAlive(Activate As Boolean)
        ' Where Kernel32 has no such entry (Mono), the start goes on without it.
        Try
        If Activate Then
            SetThreadExecutionState(EXECUTION_STATE.ES_SYSTEM_REQUIRED Or EXECUTION_STATE.ES_DISPLAY_REQUIRED Or EXECUTION_STATE.ES_CONTINUOUS)
        Else

            SetThreadExecutionState(EXECUTION_STATE.ES_CONTINUOUS)
        End If
        Catch ex As EntryPointNotFoundException
        End Try

    End Sub

    Public Sub SetScreenOrientationToLandscape()
        ' The Or yields 5, allowing both landscape and flipped landscape.
        SetDisplayAutoRotationPreferences(ORIENTATION_PREFERENCE.ORIENTATION_PREFERENCE_LANDSCAPE Or ORIENTATION_PREFERENCE.ORIENTATION_PREFERENCE_LANDSCAPE_FLIPPED)
    End Sub
    ''' <summary>
    ''' Skips empty text. Buttons keep 10 pixels of height in reserve and other controls 20, and the
    ''' scale parameter, which hides the module's Scale here, widens or narrows the allowed width.
    ''' Both fields are set before SetTextSize reads them.
    ''' </summary>
    Public Sub TextResizer(lbl As Windows.Forms.Control, text As String, Optional scale As Double = 1)
        If text.Length > 0 Then
            If TypeOf lbl Is clsButton Or TypeOf lbl Is Windows.Forms.Button Then
                Width = lbl.DisplayRectangle.Width * scale
                Height = lbl.DisplayRectangle.Height - 10
            Else
                Width = lbl.DisplayRectangle.Width * scale
                Height = lbl.DisplayRectangle.Height - 20
            End If
            SetTextSize(lbl, text)
        End If
    End Sub

    ''' <summary>
    ''' Starts at 6 points and grows one point at a time until the text is too tall or reaches the
    ''' width, then sets the font two points below that size: if 12 points is the first to fail, the
    ''' font ends at 10. If 6 points is already taller than Height, the loop never runs and the font
    ''' stays at 6.
    ''' </summary>
    Private Sub SetTextSize(ByVal btn As Windows.Forms.Control, ByVal txt As String)
        btn.Font = New Font(btn.Font.FontFamily, 6)
        dt = btn.Font.Size

        Dim g As Graphics = btn.CreateGraphics()
        Dim s As SizeF = g.MeasureString(txt, btn.Font)

        While s.Height <= Height
            dt = dt + 1
            btn.Font = New Font(btn.Font.FontFamily, dt)
            s = g.MeasureString(txt, btn.Font)

            If (s.Width >= Width) Or (s.Height > Height) Then
                btn.Font = New Font(btn.Font.FontFamily, dt - 2)
                g.Dispose()
                Return
            End If
        End While
        g.Dispose()
    End Sub

    ''' <summary>
    ''' The bitmap is the measured text size plus Padding on each side. It is filled with BackColor
    ''' before the text is drawn at (Padding, Padding), and it is not disposed here, so the caller
    ''' owns it.
    ''' </summary>
    Public Function Text2Bitmap(Text As String, Font As Drawing.Font, ForeColor As Color, BackColor As Color, Padding As Integer) As Image
        Dim sizeDiscovery As Size = TextRenderer.MeasureText(Text, Font)
        Dim BitMapWidth As Integer = sizeDiscovery.Width + (Padding * 2)
        Dim BitMapHeight As Integer = sizeDiscovery.Height + (Padding * 2)
        Dim Bmp As New Drawing.Bitmap(BitMapWidth, BitMapHeight)

        Using g As Graphics = Drawing.Graphics.FromImage(Bmp), BackBrush As New SolidBrush(BackColor), ForeBrush As New SolidBrush(ForeColor)
            g.FillRectangle(BackBrush, 0, 0, BitMapWidth, BitMapHeight)

            g.DrawString(Text, Font, ForeBrush, Padding, Padding)
        End Using
        Return Bmp
    End Function

    Public Function Text2Bitmap(Text As String, Font As Drawing.Font, ForeColor As Color, BackColor As Color) As Image
        Return Text2Bitmap(Text, Font, ForeColor, BackColor, 0)
    End Function

#End Region


    ''' <summary>
    ''' Serializes the list as XML into BackupFile; the StreamWriter replaces any existing content
    ''' of the file.
    ''' </summary>
    Public Sub SaveBackupFile(lst As List(Of clsLogline), BackupFile As String)
        Dim mySerializer As System.Xml.Serialization.XmlSerializer = New System.Xml.Serialization.XmlSerializer(GetType(List(Of clsLogline)))
        Dim myWriter As System.IO.StreamWriter = New System.IO.StreamWriter(BackupFile)
        mySerializer.Serialize(myWriter, lst)
        myWriter.Close()
    End Sub

    ''' <summary>
    ''' FileMode.Open throws when the file is missing. The stream is closed in Finally even when
    ''' deserialization throws, and that exception still reaches the caller.
    ''' </summary>
    Public Function OpenBackupFile(BackupFile As String) As List(Of clsLogline)
        Dim list As List(Of clsLogline)
        Dim myFileStream As System.IO.FileStream = New System.IO.FileStream(BackupFile, System.IO.FileMode.Open)
        Dim mySerializer As System.Xml.Serialization.XmlSerializer = New System.Xml.Serialization.XmlSerializer(GetType(List(Of clsLogline)))

        list = New List(Of clsLogline)
        Try
            list = CType(mySerializer.Deserialize(myFileStream), List(Of clsLogline))
        Finally
            myFileStream.Close()
        End Try

        Return list
    End Function

    ''' <summary>
    ''' Each line is split on every comma, with no handling of quotes; columns are joined by two
    ''' spaces and each line ends with CRLF, so "a,b,c" gives "a  b  c" followed by CRLF.
    ''' </summary>
    Public Function ConvertCsvToText(FileName As String) As String
        Dim aryLines As String()
        Dim aryCols As String()
        Dim sb As New StringBuilder

        aryLines = IO.File.ReadAllLines(FileName)

        For x As Integer = 0 To aryLines.Length - 1
            aryCols = Split(aryLines(x), ",")
            For y As Integer = 0 To aryCols.Length - 1
                If y < aryCols.Length - 1 Then
                    sb.Append(aryCols(y) & Space(2))
                Else
                    sb.Append(aryCols(y) & vbCrLf)
                End If
            Next
        Next

        Return sb.ToString
    End Function
End Module
