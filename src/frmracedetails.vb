''' <summary>
''' Edits the user and race of a saved file: the second and third header lines, the ones
''' getRaceProperty reads. OK writes them back into the file.
''' </summary>
Public Class frmracedetails
    ''' <summary>
    ''' The saved file; after OK it describes the rewritten file.
    ''' </summary>
    Public File As IO.FileInfo
    Private data As RaceProperty

    Private Sub frmracedetails_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = My.Application.Info.ProductName
        ToolBar1.Titel = language.Value("Edit")
        ToolBar1.SubTitel = File.Name.Replace(".csv", "")
        btnCancel.Text = language.Value("strCancel")
        btnOK.Text = language.Value("Save")

        data = getRaceProperty(File)
        ' A line without a label (no colon) shows the program's own label.
        lblUser.Text = If(data.lblUser = "", language.Value("UserName"), data.lblUser)
        lblRace.Text = If(data.lblRace = "", language.Value("RaceName"), data.lblRace)
        txtUser.Text = data.txtUser
        txtRace.Text = data.txtRace
    End Sub

    Private Sub ToolBar1_NavigationItemClick(sender As Object, e As EventArgs) Handles ToolBar1.NavigationItemClick
        btnCancel.PerformClick()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim lines() As String = data.FileList
        lines(1) = ReplaceFirstField(lines(1), data.lblUser, txtUser.Text.Trim)
        lines(2) = ReplaceFirstField(lines(2), data.lblRace, txtRace.Text.Trim)
        IO.File.WriteAllLines(File.FullName, lines)
        File = New IO.FileInfo(File.FullName)
        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' The line's first comma field becomes label and text; the padding fields after it stay, so
    ''' "Name: Anna, " with "Berta" gives "Name: Berta, ".
    ''' </summary>
    Private Function ReplaceFirstField(Line As String, Label As String, Text As String) As String
        Dim rest As String = If(Line.Contains(","), Line.Substring(Line.IndexOf(",")), "")
        Return (Label & " " & Text).Trim & rest
    End Function
End Class
