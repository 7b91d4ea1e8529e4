' Checks JSONParser and the byte splitting of clsAsynctext. Bluetooth data is cut into sentences
' at each "$", and USB data is cut into lines at CR, LF or CRLF. In both cases an incomplete tail
' is held until the next call completes it.
Imports System.Text

Public Class ParserTests
    <Fact>
    Public Sub JsonArrayOfObjectsBecomesMaps()
        Dim p As New JSONParser
        ' Each object becomes one clsMap of its string pairs, in array order.
        p.Initialize("[{""1year"":""19.99"",""6month"":""12.99""},{""lizenzkey"":""K1""}]")
        Dim maps As List(Of clsMap) = p.NextArray()
        Assert.Equal("19.99", maps(0).GetKey("1year"))
        Assert.Equal("12.99", maps(0).GetKey("6month"))
        Assert.Equal(2, maps(0).Size)
        Assert.True(maps(1).ContainsKey("lizenzkey"))
        Assert.False(maps(1).ContainsKey("1year"))
        ' Text that is no array of objects adds nothing.
        Dim empty As New JSONParser
        ' Empty text gives an empty list rather than an error.
        empty.Initialize("")
        Assert.Empty(empty.NextArray())
    End Sub

    <Fact>
    Public Sub BluetoothDataIsCutIntoSentencesAtEachDollar()
        Dim a As New clsAsynctext
        Dim got As New List(Of String)
        AddHandler a.NewText, Sub(t) got.Add(t)
        a.BlueData(Encoding.ASCII.GetBytes("$GPGGA,1*00" & vbCrLf & "$GPR"))
        ' A sentence is emitted only when the next "$" arrives, and its trailing CRLF is dropped.
        ' The final "$" stays pending.
        a.BlueData(Encoding.ASCII.GetBytes("MC,2*00" & vbCrLf & "$"))
        Assert.Equal({"$GPGGA,1*00", "$GPRMC,2*00"}, got.ToArray())
    End Sub

    <Fact>
    Public Sub UsbDataIsCutIntoLinesAndKeepsTheRest()
        Dim a As New clsAsynctext
        Dim got As New List(Of String)
        AddHandler a.NewText, Sub(t) got.Add(t)
        ' CRLF counts as one break, so no empty line appears between A1 and B2. "C" waits for the
        ' next chunk.
        a.UsbData(Encoding.ASCII.GetBytes("A1" & vbCrLf & "B2" & vbLf & "C"))
        a.UsbData(Encoding.ASCII.GetBytes("3" & vbCr))
        Assert.Equal({"A1", "B2", "C3"}, got.ToArray())
    End Sub
End Class
