''' <summary>
''' The side menu (clsMenu) that frmMain's tool bar opens.
''' </summary>
Public Class SideMenuTests
    Shared Sub New()
        TestApp.Init()
    End Sub

    ''' <summary>
    ''' Opened again while it still slides out, the menu stays shown.
    ''' </summary>
    <Fact>
    Public Sub MenuOpenedAgainWhileClosingStaysShown()
        Using menu As New clsMenu
            menu.ShowMenu()
            menu.Close()
            menu.ShowMenu()
            Assert.True(menu.IsVisible)
        End Using
    End Sub
End Class
