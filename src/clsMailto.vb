''' <summary>
''' Opens the user's mail program with a new message.
''' </summary>
Public Class clsMailto
    ''' <summary>
    ''' Subject and body go URL-encoded into a mailto: link (a space as %20, a line break as %0D%0A).
    ''' </summary>
    Public Sub MailTo(Address As String, Subject As String, Body As String)
        Process.Start("mailto:" & Address & "?subject=" & Uri.EscapeDataString(Subject) & "&body=" & Uri.EscapeDataString(Body))
    End Sub
End Class
