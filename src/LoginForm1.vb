Imports Microsoft.VisualBasic.Compatibility.VB6
Public Class LoginForm1
    ' Set when the right password opened SYSForm, whose FormClosed gives the main window back.
    Dim SYS_Open As Boolean = False

    Private Sub LoginForm1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = GetINI("MENU", "TOOLS15", "", LanguageFile)
        Label1.Text = GetINI("MENU", "TOOLS16", "", LanguageFile)
        ' Centred on the screen but raised by 100 pixels; on a screen too short for that, the top
        ' would reach zero or below, so it is held at 20 instead.
        Me.Top = (My.Computer.Screen.Bounds.Height - Me.Height) / 2 - 100
        If Me.Top <= 0 Then
            Me.Top = 20
        End If
        Me.Left = (My.Computer.Screen.Bounds.Width - Me.Width) / 2
    End Sub

    Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
        ' The password is the one kept in System.ini.
        If PasswordTextBox.Text = GetINI("System", "Password", "", SySpath) Then
            SYS_Open = True
            ' SYS_Open is set before Close so that FormClosed leaves MainForm disabled. ShowForm
            ' with False (0) shows SYSForm modeless, owned by MainForm.
            ShowForm(SYSForm, False, MainForm)
            Me.Close()
        Else
            Label2.Text = GetINI("COMtext", "COM_Text5", "", LanguageFile)
            PasswordTextBox.SelectAll()
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub LoginForm1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        ' SYS_Open is still False whenever the form closes without the right password, through
        ' Cancel or the close box. The main window, disabled while the login was up, is then
        ' enabled and focused again.
        If Not SYS_Open Then
            MainForm.Enabled = True
            MainForm.FPanel1.Focus()
        End If
    End Sub
End Class
