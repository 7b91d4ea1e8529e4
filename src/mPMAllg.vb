' Holds shared layout sizes, screen and directory state, and helpers that build and size
' preference labels. intTitel and intValue are the reference title and value heights that the
' layout controls divide by to scale their own measurements. lstPreference holds registered
' preference objects. DipendencyKeyChanged walks this list and late-binds StatusChanged on every
' entry whose dependency key matches the changed key.
Imports System.Drawing
Imports System.Windows.Forms

Module mPMAllg
    Public intTitel As Integer = 32
    Public intValue As Integer = 22
    ''' <summary>
    ''' Set once when the module initializes, 32 + 22 + 10 = 64; later changes to intTitel or
    ''' intValue do not update it.
    ''' </summary>
    Public intTotal As Integer = intTitel + intValue + 10
    Public DirUser As String
    Public SubDir As String
    Public lstPreference As New List(Of Preference)
    Public IconLeft As Integer
    Public ScreenWidth As Integer
    Public ScreenHeight As Integer
    Public MaxWidth As Integer

    Public manager As clsPreferenceManager

    Public Function ConvertListToSting(lst As List(Of String)) As List(Of String)
        Dim lstTemp As New List(Of String)

        For i As Integer = 0 To lst.Count - 1
            ' Only line feeds are removed, so a CRLF line keeps its carriage return.
            lstTemp.Add(lst(i).Replace(vbLf, ""))
        Next

        Return lstTemp
    End Function

    Public Function LebelHeight(Label1 As Label, Text As String, Width As Integer) As Integer
        Dim sngReturn As Integer = 0
        Dim chsize As SizeF
        Dim a As Integer

        Using g As Graphics = Label1.CreateGraphics
            chsize = g.MeasureString(Text, Label1.Font, Width)
            ' Rows are counted in multiples of the label's current height, so that height must
            ' already be one row: a 45 px measurement on a 20 px label gives 2.25, plus 0.5 =
            ' 2.75, converted to 3, so the result is 60.
            a = chsize.Height / Label1.Height + 0.5
            If a >= 1 Then
                sngReturn = Label1.Height * a
            End If
        End Using

        ' The result is never below the label's current height, even for empty text.
        Return Math.Max(Label1.Height, sngReturn)

    End Function

    'Erstellt für die Titel und Summary Lable das Format
    Public Function ItemTitel(Text As String) As Label
        Dim ctrl As New Label
        ctrl.TextAlign = ContentAlignment.MiddleLeft
        ctrl.BackColor = Color.Gray
        ' Only the size changes; the font family comes from the new label's default font.
        ctrl.Font = New Font(ctrl.Font.FontFamily, 10.0)
        ctrl.ForeColor = Color.White
        ctrl.Text = Text
        Return ctrl
    End Function

    'Erstellt das Format für das Value Lable
    Public Function ItemValue1(Text As String) As Label
        Dim ctrl As New Label
        ctrl.TextAlign = ContentAlignment.MiddleLeft
        ctrl.ForeColor = Color.Black
        ctrl.Font = New Font(ctrl.Font.FontFamily, 16.0)
        ctrl.Text = Text
        Return ctrl
    End Function

    'Erstellt das Format für das Value Lable
    Public Function ItemValue2(Text As String) As Label
        Dim ctrl As New Label
        ctrl.TextAlign = ContentAlignment.MiddleLeft
        ctrl.ForeColor = Color.Black
        ctrl.Font = New Font(ctrl.Font.FontFamily, 10.0)
        ctrl.Text = Text
        Return ctrl
    End Function

    Public Sub DipendencyKeyChanged(Key As String)
        For i As Integer = 0 To lstPreference.Count - 1
            Dim pref As Preference = lstPreference.Item(i)
            ' An empty key or an empty dependency key never matches, so preferences without a
            ' dependency are skipped.
            If Key <> "" And pref.DipendencyKey <> "" Then
                If Key = pref.DipendencyKey Then
                    ' This is a late-bound call: the object in cls needs a public StatusChanged
                    ' method that takes no arguments, or the call fails at run time.
                    CallByName(pref.cls, "StatusChanged", CallType.Method)
                End If
            End If
        Next
    End Sub

    Public Class Preference
        ''' <summary>
        ''' Only its StatusChanged method is used, and only through late binding.
        ''' </summary>
        Public cls As Object
        Public DipendencyKey As String = ""
    End Class
End Module
