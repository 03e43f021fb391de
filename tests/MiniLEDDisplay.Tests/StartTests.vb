' The jobs of editing the rows, each from the program's start through the default MainForm.
Public Class StartTests
    ''' <summary>
    ''' Row 1's name, its text and one colour code per character of the text; rows 2 and 3 keep
    ''' their defaults.
    ''' </summary>
    Const Row1 As String = "ID_Data_T1=Foo" & vbLf & "ID_Data_Str1=12.34" & vbLf & "ID_Data_CL1=11233" & vbLf

    <Fact>
    Public Sub StartShowsTextsAndRowsFromTheIniFiles()
        UI.Run(Sub()
                   Dim f As MainForm = Main()
                   ' The texts are the English ones. The rows come from System.ini, and row 2
                   ' shows the default name 0# and the default text 8888.
                   Assert.Equal("Settings(&S)", f.SetTool.Text)
                   Assert.Equal("Find display", f.Top11.Text)
                   Assert.Equal("Data", f.Label5.Text)
                   Assert.Equal("Status:", f.StatusLabel1.Text)
                   Assert.Equal(3, f.FPanel1.Controls.Count)
                   Assert.Equal("Foo", Row(f, 1).Controls("NT").Text)
                   Assert.Equal("0#", Row(f, 2).Controls("NT").Text)
                   Assert.Equal("12.34", Box(f, 1).Text)
                   Assert.Equal("8888", Box(f, 2).Text)
                   ' Colour codes line up with characters: "11233" over "12.34" gives the 2 (index
                   ' 1) code 1, red, and the 3 (index 3) code 3, yellow.
                   Assert.Equal(Color.Red, ColourAt(Box(f, 1), 1))
                   Assert.Equal(Color.Yellow, ColourAt(Box(f, 1), 3))
                   ' The preview: "1" (segments b and c) in red, "3" after the dot in yellow.
                   Assert.Equal({255, 0, 0}, Pixel(f, 1, 16, 10))
                   Assert.Equal({0, 0, 0}, Pixel(f, 1, 3, 10))
                   Assert.Equal({255, 255, 0}, Pixel(f, 1, 58, 3))
               End Sub, Row1)
    End Sub

    <Fact>
    Public Sub TypingRedrawsThePreview()
        UI.Run(Sub()
                   Dim f As MainForm = Main()
                   ' Setting Text alone, with no key events, is enough to redraw the preview.
                   Box(f, 2).Text = "5"
                   ' "5" lights segment f and not b; the three blank digits stay black.
                   Assert.NotEqual({0, 0, 0}, Pixel(f, 2, 3, 10))
                   Assert.Equal({0, 0, 0}, Pixel(f, 2, 16, 10))
                   Assert.Equal({0, 0, 0}, Pixel(f, 2, 28, 3))
               End Sub)
    End Sub

    ''' <summary>
    ''' Raises KeyPress as typing would. If the box's handler sets Handled, the key was refused.
    ''' </summary>
    Private Function Refused(ByVal box As RichTextBox, ByVal c As Char) As Boolean
        Dim e As New KeyPressEventArgs(c)
        Raise(box, "KeyPress", e)
        Return e.Handled
    End Function

    <Fact>
    Public Sub KeyPressRefusesLettersASecondDotAndADigitPastTheLength()
        UI.Run(Sub()
                   Dim f As MainForm = Main()
                   Dim b As RichTextBox = Box(f, 1)
                   ' The dot does not count toward the four-digit length, so 12.3 still takes a
                   ' digit and 123 takes a dot.
                   b.Text = "12.3"
                   Assert.True(Refused(b, "a"c))
                   Assert.True(Refused(b, "."c))
                   Assert.False(Refused(b, "7"c))
                   b.Text = "123"
                   Assert.False(Refused(b, "."c))
                   ' With four digits and no selection, digits and spaces are refused but
                   ' backspace, Chr(8), is not. Once a character is selected, a digit may replace
                   ' it.
                   b.Text = "1234"
                   b.SelectionLength = 0
                   Assert.True(Refused(b, "7"c))
                   Assert.True(Refused(b, " "c))
                   Assert.False(Refused(b, Chr(8)))
                   b.SelectionStart = 0
                   b.SelectionLength = 1
                   Assert.False(Refused(b, "7"c))
               End Sub, Row1)
    End Sub

    <Fact>
    Public Sub ColourButtonsColourTheSelectionWithItsDotOrTheWholeBox()
        UI.Run(Sub()
                   Dim f As MainForm = Main()
                   Dim b As RichTextBox = Box(f, 1)
                   ' GotFocus is raised first, as in the other colour test, so that this box is
                   ' the one the colour buttons act on.
                   Raise(b, "GotFocus", EventArgs.Empty)
                   b.SelectionStart = 1
                   b.SelectionLength = 1
                   f.COLB1.PerformClick()
                   ' The selection stays, grown by its dot, and the preview shows the "2" (segment a) blue.
                   Assert.Equal({1, 2}, {b.SelectionStart, b.SelectionLength})
                   Assert.Equal({0, 0, 255}, Pixel(f, 1, 28, 3))
                   Assert.Equal({Color.Red, Color.Blue, Color.Blue, Color.Yellow}, {ColourAt(b, 0), ColourAt(b, 1), ColourAt(b, 2), ColourAt(b, 3)})
                   ' Selecting only the dot colours the digit before it as well, so indices 1 and
                   ' 2 turn cyan. With no selection, the whole box takes the colour.
                   b.SelectionStart = 2
                   b.SelectionLength = 1
                   f.COLGB1.PerformClick()
                   Assert.Equal({Color.Red, Color.Cyan, Color.Cyan, Color.Yellow}, {ColourAt(b, 0), ColourAt(b, 1), ColourAt(b, 2), ColourAt(b, 3)})
                   b.SelectionLength = 0
                   f.COLRB1.PerformClick()
                   Assert.Equal({Color.Fuchsia, Color.Fuchsia, Color.Fuchsia, Color.Fuchsia}, {ColourAt(b, 0), ColourAt(b, 1), ColourAt(b, 2), ColourAt(b, 3)})
               End Sub, Row1)
    End Sub

    <Fact>
    Public Sub RenamingARowCommitsOnlyANonEmptyName()
        UI.Run(Sub()
                   Dim f As MainForm = Main()
                   Dim name As Control = Row(f, 2).Controls("NT")
                   Dim editor As Control = Row(f, 2).Controls("TxTH")
                   ' Double-clicking the name shows the TxTH editor holding that name, and losing
                   ' focus commits the edit and hides the editor. An empty edit is not committed,
                   ' and the editor stays open.
                   Raise(name, "DoubleClick", EventArgs.Empty)
                   Assert.True(editor.Visible)
                   Assert.Equal("0#", editor.Text)
                   editor.Text = "Bar"
                   Raise(editor, "LostFocus", EventArgs.Empty)
                   Assert.Equal("Bar", name.Text)
                   Assert.False(editor.Visible)
                   Raise(name, "DoubleClick", EventArgs.Empty)
                   editor.Text = ""
                   Raise(editor, "LostFocus", EventArgs.Empty)
                   Assert.Equal("Bar", name.Text)
                   Assert.True(editor.Visible)
               End Sub)
    End Sub

    <Fact>
    Public Sub ClosingSavesTheRowsAndTheNextStartShowsThem()
        UI.Run(Sub()
                   Dim f As MainForm = Main()
                   Box(f, 3).Text = "7.1"
                   Raise(Box(f, 3), "GotFocus", EventArgs.Empty)
                   ' There is no selection here, so green covers the whole box and is saved as
                   ' code 2 for each of its three characters, 222. Top15 closes the window, and
                   ' closing saves the rows.
                   f.COLG1.PerformClick()
                   Row(f, 3).Controls("NT").Text = "Baz"
                   f.Top15.PerformClick()
                   Assert.True(f.IsDisposed)
                   Assert.Equal("7.1", GetINI("System", "ID_Data_Str3", "", SySpath))
                   Assert.Equal("222", GetINI("System", "ID_Data_CL3", "", SySpath))
                   Assert.Equal("Baz", GetINI("System", "ID_Data_T3", "", SySpath))
                   ' The digit count is saved as well: 4 per group.
                   Assert.Equal("4", GetINI("System", "LED_8_ZLong", "", SySpath))
                   f = Main()
                   Assert.Equal("7.1", Box(f, 3).Text)
                   Assert.Equal(Color.Lime, ColourAt(Box(f, 3), 2))
                   Assert.Equal("Baz", Row(f, 3).Controls("NT").Text)
                   Assert.Equal("12.34", Box(f, 1).Text)
                   ' A new group count keeps the rows being edited.
                   Box(f, 1).Text = "5"
                   ' After X5 there are five rows, and row 1 still shows the unsaved 5 rather than
                   ' the saved 12.34.
                   f.X5.PerformClick()
                   Assert.Equal(5, f.FPanel1.Controls.Count)
                   Assert.Equal("5", Box(f, 1).Text)
               End Sub, Row1)
    End Sub
End Class
