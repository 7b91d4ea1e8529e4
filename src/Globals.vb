' Holds shared constants and helpers: addDeviceMember appends a name to the shared
' Globals.ListOfDeviceCOMPortName only when no equal entry exists, and nthPos returns the index of
' a substring's nth occurrence.
Imports System.Runtime.InteropServices
Imports System.Device.Location
Imports System.Data.SQLite
Imports System.Management
Imports InTheHand.Net.Bluetooth
Imports InTheHand.Net.Sockets
Imports InTheHand.Net
Imports System.IO.Ports
Imports System.Net.Mail
Imports System.Web
Imports System.Web.UI.WebControls

Partial Public Module Globals
#Region "Konstanten"
    Public Const _20MBits As Integer = 1 * 1024 * 1024
    Public Const _30MBits As Integer = 3 * 1024 * 1024


    Public Const SCANTIME_CREATEXPORT As Integer = 400000
    Public Const SCANTIME_SELECT_TABLE_ROW As Integer = 50000
    Public Const SCANTIME_POPULATEABLE As Integer = 5000
#End Region

#Region "Variablen"
    Sub addDeviceMember(deviceName As String)
        Dim _find As Boolean
        ' Scans the whole list without stopping early, so repeated calls keep one entry per name.
        For Each item In Globals.ListOfDeviceCOMPortName
            If item = deviceName Then
                _find = True
            End If
        Next
        If _find = False Then
            Globals.ListOfDeviceCOMPortName.Add(deviceName)
        End If
        _find = False
    End Sub
    Public Property bueno As Boolean
    Public Structure _TypTextBoxValues
        Dim Item As TextBox
    End Structure
#End Region


    Public Function nthPos(str As String, findstr As String, nth As Integer) As Integer
        Dim lastpos As Integer
        Dim pos As Integer
        Dim index As Integer
        pos = -1
        lastpos = -1
        index = 0

        If nth = 0 Then
            MsgBox("Nth parameter cannot be zero.")
            Return -2
        End If

        ' Each search starts one past the previous hit, so overlapping matches count: for "a,b,c"
        ' with "," and nth 2 the hits are 1 then 3, giving 3. With fewer hits than nth, the last
        ' hit is returned, or -1 if none; a negative nth also gives -1.
        While index < nth
            pos = str.IndexOf(findstr, (pos + 1))
            If pos = -1 Then
                Exit While
            End If
            lastpos = pos
            index = index + 1
        End While

        Return lastpos
    End Function



End Module
