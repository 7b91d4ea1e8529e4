''' <summary>
''' Splits received bytes into text messages and raises NewText once for each complete message.
''' BlueData cuts frames that each begin at a "$" and end before the next "$". UsbData cuts lines
''' that end in CR, LF or CRLF. Both decode the bytes as ASCII into one shared StringBuilder and
''' keep any unfinished tail there for the next call, so calling both methods on one instance mixes
''' their leftovers.
''' </summary>
Public Class clsAsynctext
    Private sb As System.Text.StringBuilder
    Public Event NewText(Text As String)
    Sub New()
        sb = New System.Text.StringBuilder
    End Sub

    Public Sub BlueData(Buffer() As Byte)
        sb.Append(System.Text.Encoding.ASCII.GetString(Buffer, 0, Buffer.Length))
        Dim strText As String = sb.ToString()
        Dim intStart As Integer = strText.IndexOf("$")
        Dim intEnd As Integer = strText.IndexOf("$", intStart + 1)
        Dim strTextOuput As String
        While intEnd > intStart
            ' For the buffer "$A,1$B,2" the frame is "$A,1", which keeps its leading "$". The tail
            ' "$B,2" has no closing "$" yet, so it stays.
            strTextOuput = strText.Substring(intStart, intEnd - intStart)
            strTextOuput = strTextOuput.Replace(vbCrLf, "")
            RaiseEvent NewText(strTextOuput)

            intStart = strText.IndexOf("$", intEnd)
            intEnd = strText.IndexOf("$", intStart + 1)
        End While
        ' The sent frames leave the buffer; the unfinished one stays for the next call.
        If intStart > 0 Then
            sb.Remove(0, intStart)
        End If
    End Sub

    Public Sub UsbData(Buffer() As Byte)
        Dim intLaenge As Integer = sb.Length
        sb.Append(System.Text.Encoding.ASCII.GetString(Buffer, 0, Buffer.Length))
        Dim strText As String = sb.ToString()
        Dim intStart = 0
        For index As Integer = intLaenge To strText.Length - 1
            Select Case strText(index)
                Case vbLf
                    ' An LF at the start of the buffer is the second half of a CRLF whose CR ended
                    ' the previous call, so it is skipped rather than raised as an empty line.
                    If index = 0 And strText(index) = vbLf Then
                        intStart = 1
                    Else
                        RaiseEvent NewText(strText.Substring(intStart, index - intStart))
                        intStart = index + 1
                    End If

                Case vbCr
                    RaiseEvent NewText(strText.Substring(intStart, index - intStart))
                    If index < strText.Length - 1 AndAlso strText(index + 1) = vbLf Then
                        index += 1
                    End If
                    intStart = index + 1
            End Select
        Next
        If intStart > 0 Then
            sb.Remove(0, intStart)
        End If
    End Sub

End Class
