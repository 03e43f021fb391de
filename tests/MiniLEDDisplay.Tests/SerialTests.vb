' The jobs that talk to the display, through the default MainForm with the display stand-in on
' the serial line.
Public Class SerialTests
    ''' <summary>
    ''' Row 1's text and its per-character colour codes, given to UI.Run along with each test that
    ''' uses them.
    ''' </summary>
    Const Row1 As String = "ID_Data_Str1=12.34" & vbLf & "ID_Data_CL1=11233" & vbLf

    ' Clicks a button and waits until the exchange ends with the window enabled again.
    Public Shared Sub Click(ByVal f As Form, ByVal item As Object)
        ' item is an Object, so PerformClick is late bound and serves both menu items and buttons.
        ' The assertion fails if the window never becomes enabled again after the exchange.
        item.PerformClick()
        Assert.True(Pump(Function() f.Enabled))
    End Sub

    <Fact>
    Public Sub FindShowsTheDisplayAndRebuildsRowsOnlyWhenTheCountsChange()
        UI.Run(Sub()
                   ' Four groups of six digits, RGB, mode 0. Find rebuilds the rows as four of six
                   ' digits, so row 1's 12.34 becomes 888888; a second Find with the same counts
                   ' leaves the edited "1" alone.
                   Using line As New DisplayLine("4 6 7 0")
                       Dim f As MainForm = Main()
                       Click(f, f.Top11)
                       Assert.Equal("Display found:4Groups x 6Digits,Colour type:RGB ( Version:V1.2)", f.StatusLabel1.Text)
                       Assert.Equal(4, f.FPanel1.Controls.Count)
                       Assert.Equal("888888", Box(f, 1).Text)
                       Box(f, 1).Text = "1"
                       Click(f, f.Top11)
                       Assert.Equal("1", Box(f, 1).Text)
                   End Using
               End Sub, Row1)
    End Sub

    <Fact>
    Public Sub SendGoesOutAsSendDataEncodesTheRows()
        UI.Run(Sub()
                   ' Three groups of four digits, single colour, mode 1. Here "12.34" goes out as
                   ' 31 B2 33 34, and each row ends in B8, after the DD command and six zero
                   ' bytes.
                   Using line As New DisplayLine("3 4 0 1")
                       Dim f As MainForm = Main()
                       Click(f, f.Top13)
                       Assert.Equal("Sent successfully", f.StatusLabel1.Text)
                       Assert.Contains("7FDD000000000000" & "31B23334B8" & "38383838B8" & "38383838B8" & "FF", line.Log)
                   End Using
                   ' In RGB mode 0 no row has a trailing byte, so the two default rows run
                   ' together as eight F0 bytes. ToolT2 sends just as Top13 does.
                   Using line As New DisplayLine("3 4 7 0")
                       Dim f As MainForm = Main()
                       Click(f, f.ToolT2)
                       Assert.Equal("Sent successfully", f.StatusLabel1.Text)
                       Assert.Contains("DD000000000000" & "22256668" & "F0F0F0F0F0F0F0F0" & "FF", line.Log)
                   End Using
               End Sub, Row1)
    End Sub

    <Fact>
    Public Sub ReadBackFillsTheRowsWithTheirColours()
        UI.Run(Sub()
                   Using line As New DisplayLine("3 4 7 1")
                       Dim f As MainForm = Main()
                       Click(f, f.Top13)
                       Box(f, 1).Text = "9"
                       Box(f, 2).Text = "9"
                       Click(f, f.ToolT1)
                       Assert.Equal("Read back successfully", f.StatusLabel1.Text)
                       Assert.Equal("12.34", Box(f, 1).Text)
                       ' The preview follows: the "1" red, the "3" after the dot (segment a) yellow.
                       Assert.Equal({255, 0, 0}, Pixel(f, 1, 16, 10))
                       Assert.Equal({255, 255, 0}, Pixel(f, 1, 58, 3))
                       Assert.Equal({Color.Red, Color.Red, Color.Red, Color.Yellow}, {ColourAt(Box(f, 1), 0), ColourAt(Box(f, 1), 1), ColourAt(Box(f, 1), 2), ColourAt(Box(f, 1), 3)})
                       Assert.Equal("8888", Box(f, 2).Text)
                       Click(f, f.Top12)
                       Assert.Equal("Read back successfully", f.StatusLabel1.Text)
                   End Using
                   ' Five groups of five digits: a 26-byte reply.
                   Using line As New DisplayLine("5 5 0 0")
                       Dim f As MainForm = Main()
                       ' Find comes first, so the program learns the five-by-five layout and
                       ' rebuilds the rows as 88888 before sending them.
                       Click(f, f.Top11)
                       Click(f, f.Top13)
                       Box(f, 1).Text = "9"
                       Click(f, f.Top12)
                       Assert.Equal("Read back successfully", f.StatusLabel1.Text)
                       Assert.Equal("88888", Box(f, 1).Text)
                   End Using
               End Sub, Row1)
    End Sub

    <Fact>
    Public Sub BrightnessSendsD3AndClosingGivesTheWindowBack()
        UI.Run(Sub()
                   Using line As New DisplayLine("3 4 0 0")
                       Dim f As MainForm = Main()
                       f.ToolS2.PerformClick()
                       Dim b As BForm1 = MiniLED_Display升级软件.My.Forms.BForm1
                       Assert.True(b.Visible)
                       Assert.False(f.Enabled)
                       b.BC5.SelectedIndex = 4
                       Click(b, b.Button1)
                       Assert.Equal("Set successfully", f.StatusLabel1.Text)
                       Assert.Contains("7FD3000000000000010500", line.Log)
                       b.RB3.Checked = True
                       Click(b, b.Button1)
                       Assert.Contains("7FD3000000000000000A00", line.Log)
                       Assert.Contains("brightness automatic", line.Log)
                       b.Close()
                       Assert.True(f.Enabled)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub WithNoDisplayEachJobSaysSoAndGivesTheWindowBack()
        UI.Run(Sub()
                   ' No DisplayLine is created here, so nothing answers on the serial line. The
                   ' status is cleared before each click so that a message left by the job before
                   ' cannot pass the check.
                   Dim f As MainForm = Main()
                   For Each item As ToolStripItem In {f.Top11, f.Top12, f.Top13}
                       f.StatusLabel1.Text = ""
                       Click(f, item)
                       Assert.Equal("No display found", f.StatusLabel1.Text)
                   Next
                   f.ToolS2.PerformClick()
                   Dim b As BForm1 = MiniLED_Display升级软件.My.Forms.BForm1
                   Click(b, b.Button1)
                   Assert.Equal("No display found", f.StatusLabel1.Text)
               End Sub)
    End Sub
End Class
