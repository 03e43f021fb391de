' The way into the hardware settings (LoginForm1) and their two jobs (SYSForm), from the main
' window's Settings menu with the display stand-in on the serial line.
Public Class HardwareTests
    ''' <summary>
    ''' Opens the login from the ToolS3 menu item and checks that it is shown with the main window
    ''' disabled, then submits the password. The short Pump with an always-false condition only lets
    ''' the close and any new form settle.
    ''' </summary>
    Private Function Login(ByVal f As MainForm, ByVal password As String) As LoginForm1
        f.ToolS3.PerformClick()
        Dim l As LoginForm1 = MiniLED_Display升级软件.My.Forms.LoginForm1
        Assert.True(l.Visible)
        Assert.False(f.Enabled)
        l.PasswordTextBox.Text = password
        l.OK.PerformClick()
        Pump(Function() False, 100)
        Return l
    End Function

    Private Function IsOpen(ByVal name As String) As Boolean
        Return Application.OpenForms.Cast(Of Form)().Any(Function(x) x.Name = name AndAlso x.Visible)
    End Function

    <Fact>
    Public Sub LoginOpensSYSFormOnlyWithThePasswordAndCancelGivesTheWindowBack()
        UI.Run(Sub()
                   Dim f As MainForm = Main()
                   Dim l As LoginForm1 = Login(f, "123")
                   Assert.Equal("Wrong password", l.Label2.Text)
                   Assert.True(IsOpen("LoginForm1"))
                   Assert.False(IsOpen("SYSForm"))
                   l.Cancel.PerformClick()
                   Assert.False(IsOpen("LoginForm1"))
                   Assert.True(f.Enabled)
                   ' 888888 is the password held in the tests' System.ini, which OK_Click reads. A
                   ' wrong one keeps the login open with its message, and Cancel gives the window
                   ' back.
                   Login(f, "888888")
                   Assert.False(IsOpen("LoginForm1"))
                   Assert.True(IsOpen("SYSForm"))
                   Assert.False(f.Enabled)
                   MiniLED_Display升级软件.My.Forms.SYSForm.Close()
                   Assert.True(f.Enabled)
               End Sub)
    End Sub

    <Fact>
    Public Sub SYSFormReadsBackAndWritesTheHardwareSettings()
        UI.Run(Sub()
                   Using line As New DisplayLine("5 6 7 1")
                       Dim f As MainForm = Main()
                       Login(f, "888888")
                       Dim s As SYSForm = MiniLED_Display升级软件.My.Forms.SYSForm
                       SerialTests.Click(s, s.Button1)
                       Assert.Equal("Read back successfully", s.StatusLabel1.Text)
                       Assert.Equal({4, 5, 1, 1}, {s.CB1.SelectedIndex, s.CB2.SelectedIndex, s.CB3.SelectedIndex, s.CB4.SelectedIndex})
                       s.CB1.SelectedIndex = 1
                       s.CB2.SelectedIndex = 7
                       s.CB3.SelectedIndex = 0
                       s.CB4.SelectedIndex = 0
                       SerialTests.Click(s, s.Button2)
                       Assert.Equal("Set successfully", s.StatusLabel1.Text)
                       s.Close()
                       SerialTests.Click(f, f.Top11)
                       Assert.Equal("Display found:2Groups x 8Digits,Colour type:S ( Version:V1.2)", f.StatusLabel1.Text)
                   End Using
               End Sub)
    End Sub
End Class
