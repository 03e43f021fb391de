' Runs a small serial-port dialog that sends one command frame to a device and waits for a
' one-byte reply. Button1_Click finds the port, opens it, builds a hex string in the shared Hexsj
' and sends it through Fsend1. It then starts Timer1 and leaves the form disabled. Received bytes
' are gathered as hex text in strDataS, and Data_Reply or Timer1_Tick, whichever comes first,
' reports the result, closes the port, clears strDataS and re-enables the form. BForm1_Load
' localizes the labels and sets the port to 9600 baud, 8 data bits, no parity and one stop bit.
Imports System.IO.Ports
Public Class BForm1
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        Dim n As Integer
        Dim i As Short
        n = SerialPort1.BytesToRead
        ' Sizes the buffer to every byte waiting right now, so each event reads the whole backlog
        ' in one call.
        ReDim mRecvByte(n - 1)
        SerialPort1.Read(mRecvByte, 0, n)
        For i = 0 To UBound(mRecvByte)
            ' Pads bytes below 16 to two digits, so 10 becomes "0A" and 16 stays "10", keeping two
            ' characters per byte in strDataS.
            strDataS = strDataS & IIf(mRecvByte(i) > 15, Hex(mRecvByte(i)), "0" & Hex(mRecvByte(i)))
        Next
        ' Only a buffer of exactly one byte (two hex characters) triggers a reply; BeginInvoke
        ' moves the handling from the serial worker thread onto the UI thread.
        If strDataS.Length = 2 Then
            Me.BeginInvoke(New EventHandler(AddressOf Me.Data_Reply), SerialPort1.BytesToRead, EventArgs.Empty)
        End If
    End Sub

    Sub Data_Reply(ByVal sender As Object, ByVal e As EventArgs)
        ' Stops the timeout first so Timer1_Tick cannot report a failure after the reply has been
        ' handled; clearing strDataS at the end readies it for the next exchange.
        Timer1.Enabled = False
        If strDataS = "CC" Then
            MainForm.StatusLabel1.Text = GetINI("COMtext", "COM_Text11", "", LanguageFile)
        ElseIf strDataS = "EE" Then
            Timer1.Enabled = False
            MainForm.StatusLabel1.Text = GetINI("COMtext", "COM_Text12", "", LanguageFile)
        End If
        If SerialPort1.IsOpen = True Then SerialPort1.Close()
        Me.Enabled = True
        strDataS = ""
    End Sub
    Private Sub Fsend1()
        ' Turns the hex text in Hexsj into raw bytes, two characters per byte, and writes them to
        ' the open port.
        Dim myout2(Len(Hexsj) \ 2 - 1) As Byte
        Dim i, s As Integer
        s = Len(Hexsj)
        For i = 1 To s Step 2
            ' Each pair maps to the slot (i - 1) / 2, so for "7FD3" i = 1 stores 0x7F at index 0
            ' and i = 3 stores 0xD3 at index 1.
            myout2((i - 1) / 2) = Val("&H" & Mid(Hexsj, i, 2))
        Next i
        SerialPort1.Write(myout2, 0, myout2.Length)
    End Sub


    Private Sub BForm1_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainForm.Enabled = True
        MainForm.FPanel1.Focus()
    End Sub

    Private Sub BForm1_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim Hg As Integer

        Me.Text = GetINI("MENU", "MENU1", "", LanguageFile)
        GroupBox1.Text = GetINI("MENU", "TOOLS9", "", LanguageFile)
        RB1.Text = GetINI("MENU", "TOOLS10", "", LanguageFile)
        RB3.Text = GetINI("MENU", "TOOLS11", "", LanguageFile)
        Label13.Text = GetINI("MENU", "TOOLS12", "", LanguageFile)
        Label14.Text = GetINI("MENU", "TOOLS13", "", LanguageFile)
        Button1.Text = GetINI("MENU", "TOOLS14", "", LanguageFile)



        Me.Width = 445
        Me.Height = 418
        GroupBox2.Width = 407
        GroupBox3.Width = 428

        Panel1.Visible = False
        Panel2.Visible = False
        Hg = My.Computer.Screen.Bounds.Height
        Dim Hw As Integer = My.Computer.Screen.Bounds.Width
        ' Puts the form 100 pixels above vertical centre: a 768-pixel screen gives (768 - 418) / 2
        ' - 100 = 75; a 480-pixel screen gives -69, which is clamped to 20.
        Me.Top = (Hg - Me.Height) / 2 - 100

        If Me.Top <= 0 Then
            Me.Top = 20
        End If

        Me.Left = (Hw - Me.Width) / 2
        Panel1.Left = Panel2.Left
        Panel1.Top = Panel2.Top
        Panel1.Height = 65

        RB1.Checked = True

        BC1.Text = "100%"
        BC2.Text = "100%"
        BC3.Text = "100%"
        BC4.Text = "100%"
        BC5.Text = "100%"

        SerialPort1.BaudRate = 9600
        SerialPort1.ReceivedBytesThreshold = 1
        SerialPort1.DataBits = 8
        SerialPort1.Parity = System.IO.Ports.Parity.None
        SerialPort1.StopBits = System.IO.Ports.StopBits.One

    End Sub

    ''' <summary>
    ''' Picks the layout by the digit in the checked button's name: "1" and "3" show Panel1, and "2"
    ''' shows Panel2 in a taller group box.
    ''' </summary>
    Private Sub RadioButton1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RB1.CheckedChanged, RB2.CheckedChanged, RB3.CheckedChanged
        Dim SRB As RadioButton
        SRB = sender
        If SRB.Checked = True Then

            If InStr(SRB.Name, "1") <> 0 Then
                Label13.Visible = True
                BC5.Visible = True
                GroupBox2.Height = 92
                GroupBox2.Text = SRB.Text
                Panel1.Visible = True
                Panel2.Visible = False
                Button1.Top = 200
                Label14.Visible = False
            ElseIf InStr(SRB.Name, "2") <> 0 Then
                GroupBox2.Text = SRB.Text
                GroupBox2.Height = 228
                Panel1.Visible = False
                Panel2.Visible = True
                Button1.Top = 336
            ElseIf InStr(SRB.Name, "3") <> 0 Then
                Panel1.Visible = True
                Panel2.Visible = False
                Label13.Visible = False
                BC5.Visible = False
                GroupBox2.Height = 92
                GroupBox2.Text = ""
                Label14.Top = (GroupBox2.Height - Label14.Height) \ 2 - 15
                Label14.Left = (GroupBox2.Width - Label14.Width) \ 2
                Label14.Visible = True
                Panel1.Visible = True
                Button1.Top = 200
            End If

        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any runtime error jumps to L1, which reports failure, closes the port and re-enables the
        ' form.
        On Error GoTo L1
        Dim strTemp As String = ""
        Dim Dcom As String = ""
        Dim CS As String
        MainForm.StatusLabel1.Text = GetINI("COMtext", "COM_Text6", "", LanguageFile)
        Me.Enabled = False
        Dcom = LED_Find_Com()
        ' When no port is found, execution falls through to L1 and takes the same failure path.
        If Dcom <> "" Then
            MainForm.StatusLabel1.Text = GetINI("COMtext", "COM_Text7", "", LanguageFile)
            SerialPort1.PortName = Dcom  '串口号
            If SerialPort1.IsOpen = False Then
                SerialPort1.Open()
            End If
            CS = "D3000000000000"
            If RB1.Checked = True Then
                strTemp = "01"
                ' Appends the selection as a second byte, so index 0 gives "01" and index 8 gives
                ' "09".
                strTemp = strTemp & "0" & Hex(BC5.SelectedIndex + 1)
                strTemp = strTemp & "0000000000000000000000000000000000000000"
            ElseIf RB2.Checked = True Then
            Else '关闭
                strTemp = "00"
                strTemp = strTemp & "0A"
                strTemp = strTemp & "0000000000000000000000000000000000000000"
            End If
            Hexsj = CS & strTemp
            ' Frames the body with "7F" at both ends and places the result of JYda on the body
            ' before the closing marker.
            Hexsj = "7F" & Hexsj & JYda(Hexsj) & "7F"
            Call Fsend1()
            ' Starts the reply timeout; the form stays disabled until Data_Reply or Timer1_Tick
            ' re-enables it.
            Timer1.Enabled = True
            GoTo L2
        End If
L1:
        MainForm.StatusLabel1.Text = GetINI("COMtext", "COM_Text9", "", LanguageFile)
        If SerialPort1.IsOpen = True Then SerialPort1.Close()
        Me.Enabled = True
        Exit Sub
L2:
        MainForm.StatusLabel1.Text = GetINI("COMtext", "COM_Text1", "", LanguageFile)
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Runs when no reply ended the exchange. It discards any partial reply, restores the form
        ' and closes the port so the next click can reopen it.
        Timer1.Enabled = False
        strDataS = ""
        Me.Enabled = True
        MainForm.StatusLabel1.Text = GetINI("COMtext", "COM_Text10", "", LanguageFile)
        If SerialPort1.IsOpen = True Then SerialPort1.Close()
    End Sub
End Class
