''' <summary>
''' Checks that the millisecond time helpers format and parse consistently, covering sign,
''' precision, wrap-around past a day and the link between day ticks and .NET ticks.
''' </summary>
Public Class TimeConversionTests
    <Fact>
    Public Sub StopTimesFormatAtEachPrecision()
        Dim t As Long = 3723456 ' 01:02:03.456
        Assert.Equal("01:02", getConvertTickTo_HHmmssms(t, -1))
        Assert.Equal("01:02:03", getConvertTickTo_HHmmssms(t, 0))
        ' Precision 2 cuts .456 to .45 rather than rounding it to .46.
        Assert.Equal("01:02:03.45", getConvertTickTo_HHmmssms(t, 2))
        Assert.Equal("01:02:03.456", getConvertTickTo_HHmmssms(t, 3))
        Assert.Equal("-00:00:01.5", getConvertTickTo_HHmmssms(-1500, 1))
        ' 90000000 ms is 25 hours, so the expected 01:00:00 shows hours wrapping past a day.
        Assert.Equal("01:00:00", getConvertTickTo_HHmmss(90000000))
    End Sub

    <Fact>
    Public Sub ShortTimeTextsCarryNoSignOverFromTheCallBefore()
        ' The negative call runs first, so a sign left over from it would show in the next result.
        Assert.Equal("-00:01.05", getConvertTickTo_mssz(-1050))
        Assert.Equal("00:01.05", getConvertTickTo_mssz(1050))
        Assert.Equal("00:01", getConvertTickTo_mmss(1050))
        Assert.Equal("05", getConvertTickTo_zs(-1050))
    End Sub

    <Fact>
    Public Sub TimeTextsParseToMillisecondsSinceMidnight()
        Assert.Equal(36930000L, getConvertTimeStringToLong("10:15:30"))
        ' 1 min 30 s is 90000 ms, plus .50 read as 500 ms, negated by the leading sign.
        Assert.Equal(-90500L, getConvertTimeStringToLong("-00:01:30.50"))
        Assert.Equal(getConvertTimeStringToLong("10:15:30"), getConvertTimeStringToLong(getConvertTickTo_HHmmss(36930000)))
        Assert.ThrowsAny(Of Exception)(Function() getConvertTimeStringToLong("ab:cd"))
    End Sub

    <Fact>
    Public Sub DayTicksAndNowShareOneScale()
        Dim now As Long = B4xDatetimeNow()
        Dim midnight As Long = GetTicksToDay()
        Assert.InRange(now - midnight, 0L, B4xTicksPerDay())
        Assert.Equal(Date.Today.Ticks, B4xDateTime(midnight))
    End Sub
End Class
