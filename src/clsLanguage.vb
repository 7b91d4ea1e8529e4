Imports System.Globalization
Imports System.Resources

''' <summary>
''' The program's texts by key, from the strings resource.
''' </summary>
Public Class clsLanguage
    Private ReadOnly Texts As New ResourceManager("C4Timekeeper.Strings", GetType(clsLanguage).Assembly)

    Public Function Value(Key As String) As String
        Return Texts.GetString(Key, CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' The UI culture's name, such as "de-DE".
    ''' </summary>
    Public ReadOnly Property Current As String
        Get
            Return CultureInfo.CurrentUICulture.Name
        End Get
    End Property

    ''' <summary>
    ''' The UI culture's language code, such as "de".
    ''' </summary>
    Public ReadOnly Property Preferred As String
        Get
            Return CultureInfo.CurrentUICulture.TwoLetterISOLanguageName
        End Get
    End Property
End Class
