' Stand-in for System.Management (WMI), which Mono does not implement. It answers the two queries
' the program makes from this machine's own data: Win32_ComputerSystem from the DMI vendor file,
' Win32_PnPEntity from the USB serial devices under /sys/bus/usb/devices.
Namespace Global.System.Management

    Public Class ManagementException
        Inherits Exception

        Public Sub New(Message As String)
            MyBase.New(Message)
        End Sub
    End Class

    ''' <summary>
    ''' One result row: property values by name, names compared without case like WMI does.
    ''' </summary>
    Public Class ManagementObject
        Private ReadOnly Values As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)

        Default Public Property Item(Name As String) As Object
            Get
                Dim v As Object = Nothing
                Values.TryGetValue(Name, v)
                Return v
            End Get
            Set(value As Object)
                Values(Name) = value
            End Set
        End Property
    End Class

    Public Class ManagementObjectSearcher
        Private ReadOnly Query As String

        Public Sub New(QueryString As String)
            Me.New("root\CIMV2", QueryString)
        End Sub

        Public Sub New(Scope As String, QueryString As String)
            Query = QueryString
        End Sub

        ''' <summary>
        ''' Runs "SELECT * FROM class"; a class this stand-in does not know raises
        ''' ManagementException ("Invalid class"), as WMI does.
        ''' </summary>
        Public Function [Get]() As List(Of ManagementObject)
            Dim result As New List(Of ManagementObject)
            Dim wmiClass As String = Query.Substring(Query.ToUpper.IndexOf(" FROM ") + 6).Trim
            Select Case wmiClass.ToLower
                Case "win32_computersystem"
                    Dim mo As New ManagementObject
                    Dim vendorFile As String = "/sys/class/dmi/id/sys_vendor"
                    mo("Manufacturer") = If(IO.File.Exists(vendorFile), IO.File.ReadAllText(vendorFile).Trim, "")
                    result.Add(mo)
                Case "win32_pnpentity"
                    AddUsbSerialDevices(result)
                Case Else
                    Throw New ManagementException("Invalid class")
            End Select
            Return result
        End Function

        ''' <summary>
        ''' A USB interface such as 1-2:1.0 holds its serial port as ttyUSB0 (usb-serial) or
        ''' tty/ttyACM0 (CDC ACM); the device 1-2 above it has the vendor and product ids.
        ''' Caption carries the port's device path in brackets, DeviceID the Windows-style
        ''' USB\VID_xxxx&amp;PID_xxxx\port.
        ''' </summary>
        Private Sub AddUsbSerialDevices(result As List(Of ManagementObject))
            Dim usbRoot As String = "/sys/bus/usb/devices"
            If Not IO.Directory.Exists(usbRoot) Then Exit Sub
            For Each iface As String In IO.Directory.GetDirectories(usbRoot, "*:*")
                Dim ports As New List(Of String)(IO.Directory.GetDirectories(iface, "ttyUSB*"))
                If IO.Directory.Exists(IO.Path.Combine(iface, "tty")) Then ports.AddRange(IO.Directory.GetDirectories(IO.Path.Combine(iface, "tty"), "ttyACM*"))
                Dim device As String = IO.Path.Combine(usbRoot, IO.Path.GetFileName(iface).Split(":"c)(0))
                For Each port As String In ports
                    Dim portName As String = "/dev/" & IO.Path.GetFileName(port)
                    Dim mo As New ManagementObject
                    mo("Caption") = ReadAttribute(device, "product", "USB Serial Device") & " (" & portName & ")"
                    mo("DeviceID") = "USB\VID_" & ReadAttribute(device, "idVendor", "").ToUpper & "&PID_" &
                                     ReadAttribute(device, "idProduct", "").ToUpper & "\" & IO.Path.GetFileName(port)
                    result.Add(mo)
                Next
            Next
        End Sub

        Private Function ReadAttribute(Folder As String, Name As String, DefaultValue As String) As String
            Dim f As String = IO.Path.Combine(Folder, Name)
            Return If(IO.File.Exists(f), IO.File.ReadAllText(f).Trim, DefaultValue)
        End Function
    End Class
End Namespace
