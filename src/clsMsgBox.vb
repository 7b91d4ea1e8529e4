''' <summary>
''' A question with up to three buttons, laid out by CustomDialog: Positive gives
''' DialogResult.Yes, Cancel gives DialogResult.No and Negative gives DialogResult.Cancel.
''' </summary>
Public Class clsMsgBox
    Inherits CustomDialog

    Public Sub New(ByVal Text As String, ByVal Title As String, ByVal Positive As String, ByVal Cancel As String, ByVal Negative As String)
        MyBase.New(Title, New Label With {.Text = Text,
                                          .Font = New Font("Microsoft Sans Serif", 12),
                                          .TextAlign = ContentAlignment.MiddleCenter}, Positive, Cancel, Negative)
    End Sub
End Class
