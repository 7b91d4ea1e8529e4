''' <summary>
''' Opens the user's mail program with a new message.
''' </summary>
Public Class clsMailto
    ''' <summary>
    ''' Subject and body go URL-encoded into a mailto: link (a space as %20, a line break as %0D%0A).
    ''' </summary>
    Public Sub MailTo(Address As String, Subject As String, Body As String)
        Dim Link As String = "mailto:" & Address & "?subject=" & Uri.EscapeDataString(Subject) & "&body=" & Uri.EscapeDataString(Body)
        ' Mono opens no link by itself, so on Unix the desktop's opener (xdg-utils) hands it on.
        If Environment.OSVersion.Platform = PlatformID.Unix Then
            Process.Start("xdg-open", Link)
        Else
            Process.Start(Link)
        End If
    End Sub
End Class
