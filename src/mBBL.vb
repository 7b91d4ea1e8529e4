' Factories for WinForms labels and buttons with a given text, colour and font, plus a reader that
' splits the user and race headers of a text file into label and value parts held in a
' RaceProperty.
Imports System.Windows.Forms
Imports System.Drawing
Imports System.Data.SQLite

Module mBBL
    ' Controls
    Public Function NewLabel(Text As String, Textsize As Integer, TextColor As Color, TextAlignment As System.Drawing.ContentAlignment) As Label
        NewLabel = New Windows.Forms.Label
        NewLabel.Font = New Font(NewLabel.Font.FontFamily, Textsize)
        NewLabel.TextAlign = TextAlignment
        NewLabel.Text = Text
        NewLabel.ForeColor = TextColor
    End Function

    ''' <summary>
    ''' UseCompatibleTextRendering makes the button draw its text with GDI+, as Graphics.DrawString
    ''' does.
    ''' </summary>
    Public Function NewButton(Text As String, TextColor As Color, TextFont As Font) As Button
        Dim t As New Windows.Forms.Button
        t.ForeColor = TextColor
        t.Text = Text
        t.Font = TextFont
        t.UseCompatibleTextRendering = True
        Return t
    End Function

    Public Function NewButton(Text As String, TextSize As Integer) As Button
        NewButton = New Windows.Forms.Button
        NewButton.ForeColor = Color.Black
        NewButton.Text = Text
        NewButton.Font = New Font(NewButton.Font.FontFamily, TextSize)
    End Function

    Public Function getRaceProperty(Filename As IO.FileInfo) As RaceProperty
        Dim rp As New RaceProperty
        rp.FileList = IO.File.ReadAllLines(Filename.FullName)

        Dim user() As String = Split(rp.FileList(1), ",")
        Dim race() As String = Split(rp.FileList(2), ",")

        rp.lblRace = race(0).Substring(0, race(0).IndexOf(":") + 1)
        rp.txtRace = race(0).Substring(race(0).IndexOf(":") + 1).Trim

        rp.lblUser = user(0).Substring(0, user(0).IndexOf(":") + 1)
        rp.txtUser = user(0).Substring(user(0).IndexOf(":") + 1).Trim

        Return rp
    End Function

    ''' <summary>
    ''' The parsed headers of one file, with all its lines kept in FileList.
    ''' </summary>
    Public Class RaceProperty
        Public lblRace As String
        Public txtRace As String
        Public lblUser As String
        Public txtUser As String
        Private lst As String()

        Property FileList() As String()
            Get
                Return lst
            End Get
            Set(ByVal Value As String())
                lst = Value
            End Set
        End Property
    End Class
End Module
