' Builds one titled section of a preferences screen as a single Panel, with a title row at the top
' and the setting rows stacked below it. Initialize must run first: it creates the panel and the
' title label and sets the running height. Each Add method creates one item object, initializes it
' with a key, texts, a default and dependency settings, then hands that item's panel to
' AddItemToPanel for placement. The caller then uses View for the finished panel and Height for
' the vertical space it needs, because the panel's own Height stays at the title row's height.
Imports System.Windows.Forms
Imports System.Drawing
Public Class clsPMCategory
    Dim pnlTitel As Panel
    Dim lblTitel As Label
    Private intHeight As Integer

    Public Sub New()

    End Sub
    ''' <summary>
    ''' Must be called before any Add method, since those add to pnlTitel. When the shared manager
    ''' reports that it is not initialized, a new clsPreferenceManager is built from mPMAllg.DirUser
    ''' and mPMAllg.SubDir first.
    ''' </summary>
    Public Sub Initialize(Titel As String)
        If manager.IsInitialized = False Then
            manager = New clsPreferenceManager(mPMAllg.DirUser, mPMAllg.SubDir)
        End If
        pnlTitel = New Panel
        pnlTitel.Width = ScreenWidth
        ' The title row scales with mAllg.Scale, so at Scale 1.5 it is 34 pixels high (23 × 1.5 =
        ' 34.5, stored as an Integer).
        pnlTitel.Height = 23 * mAllg.Scale
        lblTitel = ItemTitel(Titel)
        pnlTitel.Controls.Add(lblTitel)
        lblTitel.Location = New Point(0, 0)
        lblTitel.Width = ScreenWidth
        lblTitel.Height = pnlTitel.Height
        ' intHeight is the y position where the next item will be placed, so it starts just below
        ' the title row.
        intHeight = lblTitel.Height
    End Sub

    ''' <summary>
    ''' Stacks items vertically at full screen width. With Scale 1, a 50-pixel item goes at y = 23
    ''' and moves intHeight to 75. The next item then starts at y = 75, which leaves a 2-pixel gap.
    ''' </summary>
    Private Sub AddItemToPanel(Item As Control, Height As Integer)
        pnlTitel.Controls.Add(Item)
        Item.Location = New Point(0, intHeight)
        Item.Width = ScreenWidth
        Item.Height = Height
        ' The gap is added after every item, so Height() also includes 2 pixels after the last
        ' item.
        intHeight = intHeight + Height + 2
    End Sub
    Public Sub AddCheckBox(key As String, Titel As String, SummaryOn As String, SummaryOff As String, Defaultvalue As Boolean, _
                           DipendencyKey As String, DipendencyValue As String, DipendencyValueIsTrue As Boolean)
        Dim cbx As New clsPMCheckBox
        cbx.Initialize(key, Titel, SummaryOn, SummaryOff, Defaultvalue, DipendencyKey, DipendencyValue, DipendencyValueIsTrue)
        AddItemToPanel(cbx.pnl, cbx.Height)
    End Sub

    Public Sub AddList(key As String, Titel As String, Summary As String, Defaultvalue As String, _
                    DipendencyKey As String, DipendencyValue As String, DipendencyValueIsTrue As Boolean, lst As List(Of String))
        Dim cls As New clsPMList
        cls.Initialize(key, Titel, Summary, Defaultvalue, DipendencyKey, DipendencyValue, DipendencyValueIsTrue, lst)
        AddItemToPanel(cls.pnl, cls.Height)
    End Sub

    ''' <summary>
    ''' A password field goes through the same path as a text field, but with a fixed input-type
    ''' value and PasswordMode set to True.
    ''' </summary>
    Public Sub AddPassword(key As String, Titel As String, Summary As String, Defaultvalue As String, _
                     DipendencyKey As String, DipendencyValue As String, DipendencyValueIsTrue As Boolean)

        AddEditText0(key, Titel, 524288, True, Summary, _
                     Defaultvalue, DipendencyKey, DipendencyValue, DipendencyValueIsTrue)

    End Sub

    Public Sub AddEditText(key As String, Titel As String, Summary As String, Defaultvalue As String, _
                           DipendencyKey As String, DipendencyValue As String, DipendencyValueIsTrue As Boolean)

        AddEditText0(key, Titel, 1, False, Summary, Defaultvalue, DipendencyKey, DipendencyValue, DipendencyValueIsTrue)
    End Sub


    ''' <summary>
    ''' Same as AddEditText, except that the caller supplies the input-type value instead of the
    ''' fixed 1.
    ''' </summary>
    Public Sub AddEditText2(key As String, Titel As String, IputType As Integer, Summary As String, Defaultvalue As String, _
                          DipendencyKey As String, DipendencyValue As String, DipendencyValueIsTrue As Boolean)

        AddEditText0(key, Titel, IputType, False, Summary, Defaultvalue, DipendencyKey, DipendencyValue, DipendencyValueIsTrue)
    End Sub

    Private Sub AddEditText0(key As String, Titel As String, InputType As Integer, PasswordMode As Boolean, Summary As String, Defaultvalue As String, _
                          DipendencyKey As String, DipendencyValue As String, DipendencyValueIsTrue As Boolean)
        Dim cls As New clsPMEditText
        cls.Initialize(key, Titel, InputType, PasswordMode, Summary, Defaultvalue, DipendencyKey, DipendencyValue, DipendencyValueIsTrue)
        AddItemToPanel(cls.pnl, cls.Height)
    End Sub

    Public Sub AddSeekBar(key As String, Titel As String, Summary As String, Defaultvalue As String, MinValue As Integer, _
                          MaxValue As Integer, DipendencyKey As String, DipendencyValue As String, DipendencyValueIsTrue As Boolean)
        Dim cls As New clsPMSeekBar
        cls.Initialize(key, Titel, Summary, Defaultvalue, MinValue, MaxValue, DipendencyKey, DipendencyValue, DipendencyValueIsTrue)
        AddItemToPanel(cls.pnl, cls.Height)
    End Sub
    Public Sub AddScrollView(key As String, Titel As String, Summary As String, Defaultvalue As String, _
                          DipendencyKey As String, DipendencyValue As String, DipendencyValueIsTrue As Boolean, lst As List(Of String))
        Dim cls As New clsPMScrollView
        cls.Initialize(key, Titel, Summary, Defaultvalue, DipendencyKey, DipendencyValue, DipendencyValueIsTrue, lst)
        AddItemToPanel(cls.pnl, cls.Height)
    End Sub

    Public Sub AddRadioButton(key As String, Titel As String, Defaultvalue As String, _
                          DipendencyKey As String, DipendencyValue As String, DipendencyValueIsTrue As Boolean, lst As List(Of String))
        Dim cls As New clsPMRadioButton
        cls.Initialize(key, Titel, Defaultvalue, DipendencyKey, DipendencyValue, DipendencyValueIsTrue, lst)
        AddItemToPanel(cls.pnl, cls.Height)
    End Sub

    Public Sub AddLabel(Titel As String, Summary As String, DipendencyKey As String, DipendencyValue As String, DipendencyValueIsTrue As Boolean)
        Dim cls As New clsPMLabel
        cls.Initialize(Titel, Summary, DipendencyKey, DipendencyValue, DipendencyValueIsTrue)
        AddItemToPanel(cls.pnl, cls.Height)
    End Sub
    ''' <summary>
    ''' Returns the panel that holds the title and all added items. Its own Height is not grown by
    ''' the Add methods, so callers must size it from Height().
    ''' </summary>
    Public Function View() As Panel
        Return pnlTitel
    End Function
    ''' <summary>
    ''' Returns the stacked height of the title plus every item and its trailing gap.
    ''' </summary>
    Public Function Height() As Integer
        Return intHeight
    End Function
End Class
