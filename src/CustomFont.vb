Imports System.Drawing.Text
Imports System.Runtime.InteropServices

''' <summary>
''' Each font collection is loaded on first request and kept for the process; every call returns a
''' new Font that the caller owns.
''' </summary>
Module CustomFont
    Private font_FontAwesome As PrivateFontCollection = Nothing
    Private font_MaterialIcons As PrivateFontCollection = Nothing

    ''' <summary>
    ''' liest einen Font aus einem Array aus
    ''' </summary>
    ''' <param name="Size">Schriftgöße</param>
    ''' <returns>Font - Schriftart - FontAwesome</returns>
    Public ReadOnly Property CreateFontAwesome(Size As Single) As Font
        Get
            ' Families(0) assumes the resource holds one family. The font is made from the family's
            ' name: under libgdiplus a font of a private collection throws FontFamilyNotFound on
            ' Height, which every auto-sized label with empty text asks for; the same font installed
            ' system-wide answers it.
            If font_FontAwesome Is Nothing Then LoadFontAwesome()
            Return New Font(font_FontAwesome.Families(0).Name, Size, FontStyle.Regular)
        End Get
    End Property
    ''' <summary>
    ''' liest einen Font aus einem Array aus
    ''' </summary>
    ''' <param name="Size">Schriftgöße</param>
    ''' <returns>Font - Schriftart - Meterial Icons</returns>
    Public ReadOnly Property CreateMaterialIcons(Size As Single) As Font
        Get
            If font_MaterialIcons Is Nothing Then LoadMaterialIcons()
            Return New Font(font_MaterialIcons.Families(0).Name, Size, FontStyle.Regular)
        End Get
    End Property
    ''' <summary>
    ''' Fügt eine Schriftart (FontAwesome) aus dem Array überall hinzu
    ''' </summary>
    Private Sub LoadFontAwesome()


        ' Errors are swallowed; the collection stays assigned, perhaps empty, and is never loaded
        ' again because it is no longer Nothing.
        Try
            font_FontAwesome = New PrivateFontCollection()
            Dim BytArray As Byte() = My.Resources.B4X_FontAwesome
            ' AddMemoryFont takes a pointer, so the bytes are copied out of the managed array
            ' first.
            Dim ptrData As IntPtr = Marshal.AllocCoTaskMem(BytArray.Length)
            Marshal.Copy(BytArray, 0, ptrData, BytArray.Length)
            font_FontAwesome.AddMemoryFont(ptrData, BytArray.Length)
            Marshal.FreeCoTaskMem(ptrData)

        Catch Exp As Exception
        End Try

    End Sub
    ''' <summary>
    ''' Fügt eine Schriftart (Material Icons) aus dem Array überall hinzu
    ''' </summary>
    Private Sub LoadMaterialIcons()


        Try
            font_MaterialIcons = New PrivateFontCollection()
            Dim BytArray As Byte() = My.Resources.B4X_MaterialIcons
            Dim ptrData As IntPtr = Marshal.AllocCoTaskMem(BytArray.Length)
            Marshal.Copy(BytArray, 0, ptrData, BytArray.Length)
            font_MaterialIcons.AddMemoryFont(ptrData, BytArray.Length)
            Marshal.FreeCoTaskMem(ptrData)

        Catch ex As Exception
        End Try

    End Sub
End Module
