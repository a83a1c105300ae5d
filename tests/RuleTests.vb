''' <summary>
''' Checks the pure helpers: track codes map to names only on an exact-case match, Clean turns ^
''' escapes into characters and drops colour codes, and Time formats milliseconds.
''' </summary>
Public Class RuleTests

    <Fact>
    Public Sub FullTrackName_KnownCodesOnlyAndCaseSensitive()
        Assert.Equal("Blackwood", FullTrackName("BL1"))
        Assert.Equal("Aston North Rev", FullTrackName("AS7R"))
        Assert.Null(FullTrackName("bl1"))
        Assert.Null(FullTrackName("XX9"))
    End Sub

    <Fact>
    Public Sub Clean_ReplacesEscapesAndDropsColourCodes()
        Assert.Equal("RedName", Clean("^1Red^7Name"))
        Assert.Equal("a*b:c\d<e>f/g""h|i", Clean("a^ab^cc^dd^le^rf^sg^th^vi"))
        ' A "?" that comes as such becomes "ö"; "^q" becomes "?".
        Assert.Equal("why? ö", Clean("why^q ?"))
    End Sub

    <Fact>
    Public Sub Time_MinutesSecondsHundredths()
        Assert.Equal("1:32.34", Time(92340))
        Assert.Equal("0:05.00", Time(5000))
        Assert.Equal("2:05.07", Time(125070))
        ' The hundredths are cut off, not rounded: 456 ms gives 45.
        Assert.Equal("0:00.45", Time(456))
    End Sub
End Class
