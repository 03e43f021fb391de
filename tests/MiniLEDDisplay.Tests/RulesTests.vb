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
        ' Any character outside 0-9 and A-F counts as 0, so "ff" gives 0 and "2g" gives 2 × 16 =
        ' 32.
        Assert.Equal(0, HexToDec("ff"))
        Assert.Equal(32, HexToDec("2g"))
    End Sub

    <Fact>
    Public Sub HEXTOBINConvertsTheFirstTwoDigits()
        Assert.Equal("10100101", HEXTOBIN("A5"))
        Assert.Equal("00010010", HEXTOBIN("12F"))
        ' A lower-case a gives no bits at all, so only the 5 is left, as 0101.
        Assert.Equal("0101", HEXTOBIN("a5"))
    End Sub

    <Fact>
    Public Sub DEXTOBINGivesFourBitsAndBlankForASpace()
        Assert.Equal("0111", DEXTOBIN("7"))
        Assert.Equal("1010", DEXTOBIN(" "))
        Assert.Equal("1000", DEXTOBIN("x"))
    End Sub
End Class

' How rows become the bytes of a send (Send_Data) and how read-back bytes become rows (Eit_Data).
Public Class RowDataTests
    ''' <summary>
    ''' Each row is four digit bytes plus, in mode 1, one trailing byte (B8 in single colour, F1 in
    ''' RGB). Single-colour bytes are ASCII with 80 added for a dot after the digit: B2 is 32 + 80,
    ''' which reads as "2.", and A0 is a space with a dot.
    ''' </summary>
    <Theory>
    <InlineData("R", 0, "31B23334" & "35202020" & "A0383838", "12.34|5   | .888", "31B23334" & "35202020" & "A0383838")>
    <InlineData("R", 1, "31B23334B8" & "35202020B8" & "A0383838B8", "12.34|5   | .888", "31B23334B8" & "35202020B8" & "A0383838B8")>
    <InlineData("RGB", 0, "22256668" & "F4F4F4F4" & "0E5F2325", "12.34|    |78.12", "22256668" & "F4F4F4F4" & "EE512224")>
    <InlineData("RGB", 1, "22256668F1" & "F4F4F4F4F1" & "0E5F2325F1", "12.34|    |78.12", "22256668F1" & "F4F4F4F4F1" & "EE512224F1")>
    Public Sub EitDataFillsTheRowsAndSendDataEncodesThem(ByVal type As String, ByVal mode As Short, ByVal data As String, ByVal texts As String, ByVal sent As String)
        UI.Run(Sub()
                   Dim f As MainForm = Main()
                   LED_RGB_R_Type = type
                   LED_8_Mode_New = mode
                   f.Eit_Data(data)
                   Assert.Equal(texts, Box(f, 1).Text & "|" & Box(f, 2).Text & "|" & Box(f, 3).Text)
                   If type = "RGB" Then
                       Assert.Equal({Color.Red, Color.Red, Color.Red, Color.Yellow}, {ColourAt(Box(f, 1), 0), ColourAt(Box(f, 1), 1), ColourAt(Box(f, 1), 2), ColourAt(Box(f, 1), 3)})
                       Assert.Equal({Color.White, Color.Lime, Color.Lime, Color.Red}, {ColourAt(Box(f, 3), 0), ColourAt(Box(f, 3), 1), ColourAt(Box(f, 3), 2), ColourAt(Box(f, 3), 3)})
                   End If
                   ' Every send ends with FF after the rows. RGB read-back bytes do not all go out
                   ' as they came in: the third row, 0E5F2325, is sent as EE512224.
                   Assert.Equal(sent & "FF", f.Send_Data())
               End Sub)
    End Sub

    <Fact>
    Public Sub SendDataSendsAnEmptyRowAsBlanksAndLeavesOutRowsPastTheGroups()
        UI.Run(Sub()
                   Dim f As MainForm = Main()
                   Box(f, 1).Text = ""
                   LED_8_Groups = 2
                   Assert.Equal("20202020" & "38383838" & "FF", f.Send_Data())
                   LED_RGB_R_Type = "RGB"
                   Assert.Equal("F4F4F4F4" & "F0F0F0F0" & "FF", f.Send_Data())
               End Sub)
    End Sub
End Class
