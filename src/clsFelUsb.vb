' Finds and talks to a USB serial device that reports itself as a sensor kit, then turns its text
' replies into speed readings and events. ConnectUSBDevice drives the setup: FindComPort lists USB
' COM ports through WMI and queries each one, and only if the reply names the exact sensor-kit
' device are the rolling circumference and the sensor count sent. Incoming bytes go from
' Port_DataReceived into clsAsynctext, and the text it raises is handled by asynctext_NewText.
' ConnectionTimer checks once a second that the port is still open and switches timerSpeed on or
' off to match. While timerSpeed runs, it polls the device for speed twice a second.
Imports System.IO.Ports
Imports System.Text
Imports System.Management
Imports System.Windows.Forms

Public Class clsFelUsb

    Public Event ShowUSBInfo(ShowMessage As Boolean)
    Public Event SetDistanceTraveled()
    Public Event CallFromUSBDevice(StartTime As Long)
    ''' <summary>
    ''' Set by FindComPort on the first successful match and cleared by ConnectionTimer_Tick once
    ''' the port is no longer open.
    ''' </summary>
    Public IsConnected As Boolean
    Dim mySpeed As Double
    Dim last_speedtime As Long
    ''' <summary>
    ''' Polls for speed every 500 ms, but only while ConnectionTimer is enabled, because
    ''' ConnectionTimer_Tick copies its own Enabled state here.
    ''' </summary>
    Private WithEvents timerSpeed As Windows.Forms.Timer
    Dim IsArduinoLeonardo As Boolean
    Dim Version As String
    Dim myDeviceName As String
    Dim Counter4TimeOut As Integer
    ''' <summary>
    ''' Declared WithEvents, so assigning the port that FindComPort returns also hooks
    ''' Port_DataReceived to it.
    ''' </summary>
    Private WithEvents Port As SerialPort
    Dim LastOffset As Integer
    Dim BufferSize As Integer
    Private WithEvents ConnectionTimer As System.Windows.Forms.Timer
    Private WithEvents asynctext As clsAsynctext
    ''' <summary>
    ''' One reusable port object that is reopened for each candidate during the scan; when a device
    ''' is found, this same instance becomes Port.
    ''' </summary>
    Dim SerPort As New SerialPort
    Dim _Encoding As Encoding = System.Text.Encoding.Default
    Public Sub New()
        asynctext = New clsAsynctext

        ConnectionTimer = New Timer
        ConnectionTimer.Interval = 1000

        timerSpeed = New Timer
        timerSpeed.Interval = 500

    End Sub

    ''' <summary>
    ''' The Leonardo flag is reset here because GetAllUSBSerialPortsName only ever sets it to True.
    ''' </summary>
    Public Sub ConnectUSBDevice()
        myDeviceName = ""
        IsArduinoLeonardo = False
        'scan all available comports for fel usb
        Port = FindComPort()
        If IsDeviceWithSensorKit() Then
            SendAbrollumfang()
            SendSensorQuantity()
        End If
    End Sub

    Private Function FindComPort() As SerialPort
        Dim seriellerPort As SerialPort = Nothing

        Dim messageshow As New ToastMessageShow(language.Value("strPleaseWait"), "")
        messageshow.ToastStart()
        ' The port list is built once, before the loop starts, so IsArduinoLeonardo already
        ' reflects every port found when the settings below are applied.
        For Each prt In GetAllUSBSerialPortsName()
            If SerPort.IsOpen Then SerPort.Close()
            SerPort.PortName = prt
            Try
                SerPort.Open()
            Catch ex As Exception
                Continue For
            End Try
            ' The serial settings are applied after Open, on the port that is already open.
            SerPort.BaudRate = 115200
            SerPort.Parity = Parity.None
            SerPort.StopBits = StopBits.One
            SerPort.DataBits = 8
            ' For ports flagged as that board, DTR and RTS are raised before querying; the flag
            ' applies to every port in this scan.
            If IsArduinoLeonardo Then
                SerPort.DtrEnable = True
                SerPort.RtsEnable = True
            End If
            ' Each port gets up to five tries, each a query followed by a one-second wait, so a
            ' silent port costs about five seconds.
            For counter = 0 To 4
                GetUSBDevice(SerPort)
                System.Threading.Thread.Sleep(1000)
                Dim DeviceName As String
                ' Mono's ReadExisting waits for data when none is buffered, so BytesToRead is asked first.
                DeviceName = If(SerPort.BytesToRead > 0, SerPort.ReadExisting(), "")
                If IsFSArduinoDevice(DeviceName) Then
                    ' The port is returned still open; the port is only closed below when no
                    ' device matched.
                    seriellerPort = SerPort
                    If Not IsConnected Then
                        IsConnected = True
                        ConnectionTimer.Enabled = IsConnected
                        RaiseEvent ShowUSBInfo(IsConnected)
                    End If
                    messageshow.ToastStop()
                    Return seriellerPort
                End If
            Next
        Next

        messageshow.ToastStop()
        ' The not-found toast is skipped when an earlier connection is still flagged as active.
        If Not IsConnected Then
            messageshow = New ToastMessageShow(language.Value("strUSBDeviceNotFound"), "")
            messageshow.Show()
        End If
        Try
            SerPort.Close()
        Catch ex As Exception
        End Try
        Return seriellerPort
    End Function

    ''' <summary>
    ''' Detects a closed port, for example after unplugging. It resets the connection state and
    ''' stops itself, and the last line then stops the speed polling too.
    ''' </summary>
    Private Sub ConnectionTimer_Tick(sender As Object, e As EventArgs) Handles ConnectionTimer.Tick
        If Not IsOpen() Then
            IsConnected = False
            myDeviceName = ""
            RaiseEvent ShowUSBInfo(IsConnected)
            ConnectionTimer.Enabled = False
            If IsOpen() Then Port.Close()
            Dim messageshow As New ToastMessageShow(language.Value("strUSBConnectionIsBroken"), "")
            messageshow.Show()
        End If
        timerSpeed.Enabled = ConnectionTimer.Enabled
    End Sub

    Public Function IsOpen() As Boolean
        Return Port IsNot Nothing AndAlso Port.IsOpen
    End Function

    ''' <summary>
    ''' Hands the raw bytes to asynctext; lines come back through its NewText event.
    ''' </summary>
    Private Sub Port_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles Port.DataReceived
        Dim bytesInPort As Integer = Port.BytesToRead
        Dim readBuffer(bytesInPort - 1) As Byte
        If bytesInPort > 0 Then
            Port.Read(readBuffer, LastOffset, bytesInPort)
            asynctext.UsbData(readBuffer)
            LastOffset = bytesInPort
        End If
        LastOffset = 0
        bytesInPort = 0
    End Sub

    Private Sub asynctext_NewText(Text As String) Handles asynctext.NewText
        ' Lines starting with b or f raise CallFromUSBDevice with a timestamp from B4xDatetimeNow.
        If Text.StartsWith("b") Or Text.StartsWith("f") Then
            RaiseEvent CallFromUSBDevice(B4xDatetimeNow())
        ElseIf Text.StartsWith("s") Then
            RaiseEvent SetDistanceTraveled()
            ' SetDistanceTraveled is raised for every s line, even one whose value is not numeric.
            If IsNumeric(Text.Substring(1)) Then
                ' The device sends a dot, so it is replaced by the local separator before
                ' conversion: s12.5 becomes 12,5 under a comma culture, which gives 12.5.
                Speed = CDbl(Text.Substring(1).Replace(".", DecimalSeparator))
                last_speedtime = Date.Now.Ticks
            End If
        End If

    End Sub

    Public Function IsDeviceWithSensorKit() As Boolean
        IsDeviceWithSensorKit = False
        ' Only an exact match counts; a reply that merely contains SensorKit connects the device
        ' but skips the setup messages.
        If myDeviceName = "UsbDeviceWithSensorKit" Then IsDeviceWithSensorKit = True
    End Function

    Public Sub GetUSBDevice(comport As SerialPort)
        ' Messages start with one digit giving the total length including that digit, so 2u is two
        ' characters.
        Dim byteQuery = _Encoding.GetBytes("2u")
        comport.Write(byteQuery, 0, byteQuery.Length)
    End Sub

    Public Sub SendAbrollumfang()
        ' A comma decimal from the local culture is turned into a dot before sending.
        Dim txt As String = "<" & flAbrollumfang.ToString.Replace(",", ".")
        ' Cutting the text to seven characters keeps the message at eight characters or fewer:
        ' 2.10512 gives <2.10512, which is cut to <2.1051 and sent as 8<2.1051.
        txt = txt.Substring(0, Math.Min(txt.Length, 7))
        Dim byteAbrollumfang = System.Text.Encoding.ASCII.GetBytes("" & (txt.Length + 1) & txt)
        Port.Write(byteAbrollumfang, 0, byteAbrollumfang.Length)
    End Sub

    Public Sub SendSensorQuantity()
        ' The sensor count comes from the stored setting txtSensorQuantity, with s and a length
        ' digit in front, for example s3 is sent as 3s3.
        Dim txt As String = "s" & manager.GetString("txtSensorQuantity")
        Dim bytesensorquantity = System.Text.Encoding.ASCII.GetBytes("" & (txt.Length + 1) & txt)
        Port.Write(bytesensorquantity, 0, bytesensorquantity.Length)

    End Sub

    Private Function IsFSArduinoDevice(DeviceName As String) As Boolean
        IsFSArduinoDevice = False
        ' The stored name has the CRLF removed so that IsDeviceWithSensorKit can compare it
        ' exactly.
        If DeviceName.Contains("SensorKit") Then
            myDeviceName = DeviceName.Replace(vbCrLf, "")
            IsFSArduinoDevice = True
        End If

    End Function

    Private Function GetAllUSBSerialPortsName() As List(Of String)
        Dim ListComports As New List(Of String)
        Try
            ' Queries every Plug and Play entity and keeps those whose caption shows a USB COM
            ' port, or whose device ID has the given vendor and product ID pair.
            Dim searcher = New ManagementObjectSearcher("root\CIMV2", "SELECT * FROM Win32_PnPEntity")
            For Each queryObj As ManagementObject In searcher.Get()
                Dim Name As String = queryObj("Caption")
                Dim DeviceID As String = queryObj("DeviceID")
                If Not Name = vbNullString Then
                    ' And binds tighter than Or, so this is (USB and (COM) or (the ID pair).
                    If Name.Contains("USB") And Name.Contains("(COM") Or (DeviceID.Contains("VID_2341") And DeviceID.Contains("PID_8036")) Then
                        ' Takes the text from the port name to the end and drops the closing
                        ' parenthesis: USB Serial Device (COM3) gives COM3.
                        ListComports.Add(Name.Substring(Name.IndexOf("(COM") + 1).Replace(")", ""))
                        If DeviceID.Contains("VID_2341") And DeviceID.Contains("PID_8036") Then IsArduinoLeonardo = True
                    End If
                End If
            Next
        Catch err As Management.ManagementException
            MsgBox(err.Message)
        End Try

        Return ListComports

    End Function

    Private Sub timerSpeed_Tick(sender As Object, e As EventArgs) Handles timerSpeed.Tick
        ' The speed drops to zero when no speed line came within one second.
        If Date.Now.Ticks - last_speedtime >= TimeSpan.TicksPerSecond Then
            Speed = 0
        End If
        'Get speed
        Dim speedval = System.Text.Encoding.ASCII.GetBytes("21")
        Try
            If Port.IsOpen Then Port.Write(speedval, 0, speedval.Length)
        Catch ex As Exception
        End Try

    End Sub

    Public Property Speed As Double
        Get
            Return mySpeed
        End Get
        Set(value As Double)
            mySpeed = value
        End Set
    End Property

End Class
