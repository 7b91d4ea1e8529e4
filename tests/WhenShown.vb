Imports System.Reflection

''' <summary>
''' Answers a modal dialog: a timer on the test's thread waits until a form of type T is open and
''' runs the answer on it inside the dialog's message loop. Click raises a control's Click event.
''' </summary>
Public Module WhenShown
    Public Sub Answer(Of T As Form)(answer As Action(Of T))
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 For Each f As Form In Application.OpenForms
                                     If TypeOf f Is T AndAlso f.Visible Then
                                         tmr.Stop()
                                         answer(DirectCast(f, T))
                                         Exit For
                                     End If
                                 Next
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>
    ''' Lets the message loop run until Condition holds or Seconds have passed; returns Condition.
    ''' </summary>
    Public Function WaitFor(Condition As Func(Of Boolean), Seconds As Integer) As Boolean
        Dim Until As Date = Date.Now.AddSeconds(Seconds)
        While Not Condition() AndAlso Date.Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return Condition()
    End Function

    Public Sub Click(ctl As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(ctl, {EventArgs.Empty})
    End Sub
End Module
