Imports System.Globalization
Imports System.Threading

' The Language menu: each choice changes the texts, is written to System.ini and holds at the next
' start; Auto follows the machine's language.
Public Class LanguageTests
    <Fact>
    Public Sub EachLanguageChangesTheTextsAndHoldsAtTheNextStart()
        UI.Run(Sub()
                   Dim f As MainForm = Main()
                   ' LTOOLS2 picks Simplified Chinese and LTOOLS3 Traditional Chinese. Each choice
                   ' is written under System/Language; running Main() again reads it back and
                   ' checks the matching menu item.
                   f.LTOOLS2.PerformClick()
                   Assert.Equal({"设置(&S)", "数据区", "查找LED屏"}, {f.SetTool.Text, f.Label5.Text, f.Top11.Text})
                   Assert.Equal("Simplified Chinese", GetINI("System", "Language", "", SySpath))
                   f.Close()
                   f = Main()
                   Assert.Equal("设置(&S)", f.SetTool.Text)
                   Assert.True(f.LTOOLS2.Checked)
                   f.LTOOLS3.PerformClick()
                   Assert.Equal({"設置(&S)", "數據區"}, {f.SetTool.Text, f.Label5.Text})
                   Assert.Equal("Traditional Chinese", GetINI("System", "Language", "", SySpath))
                   f.LTOOLS1.PerformClick()
                   Assert.Equal("Settings(&S)", f.SetTool.Text)
                   ' The current culture stands for the machine's language. Set to zh-CN, it makes
                   ' Auto (LTOOLS0) give the Simplified texts, while System.ini keeps only "auto".
                   Thread.CurrentThread.CurrentCulture = New CultureInfo("zh-CN")
                   f.LTOOLS0.PerformClick()
                   Assert.Equal("设置(&S)", f.SetTool.Text)
                   Assert.Equal("auto", GetINI("System", "Language", "", SySpath))
                   f.Close()
                   f = Main()
                   Assert.True(f.LTOOLS0.Checked)
                   ' After the restart Auto is still checked and the culture is still zh-CN, so
                   ' the texts stay Simplified Chinese.
                   Assert.Equal("数据区", f.Label5.Text)
               End Sub)
    End Sub
End Class
