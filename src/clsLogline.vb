''' <summary>
''' Holds one log entry's number, times, difference, color, user id and sector. It also keeps an
''' on/off state, shown as a green or grey LED image in the PictureBox given to InitView.
''' </summary>
Public Class clsLogline
    Public Number As String
    Public StopTime As Long
    Public StartTime As Long
    Public difference As Long
    Public color As Color
    Public TargetTime As Long
    Public IdealTime As Long
    Public UserId As Integer

    Private IsActiv As Boolean
    Private imgActiv As PictureBox
    ''' <summary>
    ''' Call this before setActivated, which writes to the stored PictureBox; every entry starts
    ''' inactive with the grey LED.
    ''' </summary>
    Public Sub InitView(ByVal View As PictureBox)
        Me.imgActiv = View
        Me.setActivated(False)
    End Sub
    Public Sub setActivated(ByVal Activate As Boolean)
        Me.IsActiv = Activate
        If Activate Then
            Me.imgActiv.Image = My.Resources.led_circle_green
        Else
            Me.imgActiv.Image = My.Resources.led_circle_grey
        End If
    End Sub
    Public Function getActivated() As Boolean
        Return Me.IsActiv
    End Function

    Private mySektor As String
    Public Property Sektor
        Set(ByVal value)
            Me.mySektor = CStr(value)
        End Set
        Get
            Return Me.mySektor
        End Get
    End Property
End Class
