' The conversions and the checksum that every frame to the display rests on.
Public Class RulesTests
    <Fact>
    Public Sub JYdaKeepsTheLowByteOfTheSumAndNeverGives7F()
        Assert.Equal("02", JYda("0102FF"))
        Assert.Equal("05", JYda("05"))
        Assert.Equal("12", JYda("0102F"))
        Assert.Equal("7E", JYda("7F"))
        Assert.Equal("DB", JYda("DB000000000000000000"))
    End Sub

    <Fact>
    Public Sub HexToDecReadsUpperCaseHexOnly()
        Assert.Equal(26, HexToDec("1A"))
        Assert.Equal(255, HexToDec("FF"))
        Assert.Equal(0, HexToDec("ff"))
        Assert.Equal(32, HexToDec("2g"))
    End Sub

    <Fact>
    Public Sub HEXTOBINConvertsTheFirstTwoDigits()
        Assert.Equal("10100101", HEXTOBIN("A5"))
        Assert.Equal("00010010", HEXTOBIN("12F"))
        Assert.Equal("0101", HEXTOBIN("a5"))
    End Sub

    <Fact>
    Public Sub DEXTOBINGivesFourBitsAndBlankForASpace()
        Assert.Equal("0111", DEXTOBIN("7"))
        Assert.Equal("1010", DEXTOBIN(" "))
        Assert.Equal("1000", DEXTOBIN("x"))
    End Sub
End Class
