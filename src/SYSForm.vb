' Reads and writes a device's settings over a serial port using hex command frames. Each button
' finds a port with LED_Find_Com, opens it, builds a command in Hexsj, sends it through Fsend1 and
' starts Timer1 as a reply timeout, with the form disabled. The DataReceived handler adds incoming
' bytes as hex text to strData until it holds COM_Longs bytes, then runs Data_Reply on the UI
' thread, which reads the reply, clears strData, closes the port and re-enables the form.
' Timer1_Tick does the same cleanup when no complete reply arrives, so COM_Longs must be set
' before each send.
Imports System.IO.Ports
Public Class SYSForm
    ''' <summary>
    ''' Hexsj is the outgoing command as hex text; strData collects the reply as two hex digits per
    ''' byte across several DataReceived events.
    ''' </summary>
    Dim Hexsj, strData As String
    Dim mRecvByte() As Byte
    ''' <summary>
    ''' Expected reply length in bytes: 11 for the read request, 1 for the write request.
    ''' </summary>
    Dim COM_Longs As Int16 = 1
    Private Sub SerialPort2_DataReceived(ByVal sender As System.Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort2.DataReceived
        Dim i As Int16
        Dim strLen As Integer = SerialPort2.BytesToRead
        ' Runs on a worker thread; the buffer is sized to exactly the bytes waiting now, and
        ' earlier bytes are already held in strData.
        ReDim mRecvByte(strLen - 1)
        SerialPort2.Read(mRecvByte, 0, strLen)

        For i = 0 To UBound(mRecvByte)
            ' Pads single-digit values, so byte 10 becomes "0A" and each byte is always two
            ' characters.
            strData = strData & IIf(mRecvByte(i) > &HF, Hex(mRecvByte(i)), "0" & Hex(mRecvByte(i)))
        Next
        ' The reply counts as complete only when the length matches exactly, so 11 bytes need 22
        ' characters.
        If strData.Length = COM_Longs * 2 Then
            ' Moves the handling to the UI thread; the sender argument is never read by
            ' Data_Reply.
            BeginInvoke(New EventHandler(AddressOf Data_Reply), SerialPort2.BytesToRead, EventArgs.Empty)
        End If
    End Sub
    Sub Data_Reply(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Stops the timeout so Timer1_Tick cannot also report failure for this exchange.
        Timer1.Enabled = False
        ' A 22-character reply is the 11-byte answer to the read request.
        If strData.Length = 22 Then
            ' The reply must begin with the character codes of "L", "C" and "Y"; otherwise the
            ' boxes and status stay unchanged, but cleanup still runs.
            If Mid(strData, 1, 2) = Hex(Asc("L")) And Mid(strData, 3, 2) = Hex(Asc("C")) And Mid(strData, 5, 2) = Hex(Asc("Y")) Then
                CB1.SelectedIndex = HexToDec(Mid(strData, 15, 2)) - 1
                ' Bytes 9 and 10 form a high-then-low 16-bit value counted from 1, so "00" "0C"
                ' gives 12 and index 11.
                CB2.SelectedIndex = HexToDec(Mid(strData, 17, 2)) * 256 + HexToDec(Mid(strData, 19, 2)) - 1
                CB3.SelectedIndex = HexToDec(Mid(strData, 21, 2))
                ' Byte 7 equal to 7 selects index 1, matching the "07" sent by Button2_Click; any
                ' other value selects index 0.
                If HexToDec(Mid(strData, 13, 2)) = 7 Then
                    CB4.SelectedIndex = 1
                Else
                    CB4.SelectedIndex = 0
                End If

                StatusLabel1.Text = GetINI("COMtext", "COM_Text4", "", LanguageFile)
            End If
        Else
            ' A one-byte reply to the write request: "CC" reports one status and anything else
            ' reports another.
            If strData = "CC" Then
                StatusLabel1.Text = GetINI("COMtext", "COM_Text11", "", LanguageFile)
            Else
                StatusLabel1.Text = GetINI("COMtext", "COM_Text12", "", LanguageFile)
            End If
        End If
        strData = ""
        If SerialPort2.IsOpen Then
            SerialPort2.Close()
        End If
        Me.Enabled = True
    End Sub
    Private Sub Fsend1()
        Dim strLen1, J As Integer
        ' Hexsj needs an even length, since every byte is taken from two hex digits.
        Dim byout(Len(Hexsj) \ 2 - 1) As Byte
        J = Len(Hexsj)
        For strLen1 = 1 To J Step 2
            ' strLen1 is always odd, so the division is exact: characters 3 and 4 go to index 1.
            byout((strLen1 - 1) / 2) = Val("&H" & Mid(Hexsj, strLen1, 2))
        Next
        SerialPort2.Write(byout, 0, byout.Length)

    End Sub

    Private Sub SYSForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        MainForm.Enabled = True
        MainForm.FPanel1.Focus()
    End Sub

    Private Sub SYSForm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Text = GetINI("MENU", "TOOLS17", "", LanguageFile)
        GroupBox2.Text = Me.Text
        StatusLabel1.Text = GetINI("MENU", "TOOLS0", "", LanguageFile)
        Label1.Text = GetINI("MENU", "TOOLS18", "", LanguageFile)
        Label2.Text = GetINI("MENU", "TOOLS19", "", LanguageFile)
        Label3.Text = GetINI("MENU", "TOOLS20", "", LanguageFile)
        Label4.Text = GetINI("MENU", "TOOLS23", "", LanguageFile)

        Button1.Text = GetINI("MENU", "TOOLS21", "", LanguageFile)
        Button2.Text = GetINI("MENU", "TOOLS14", "", LanguageFile)
        CB1.Items.Add("1 " & GetINI("MENU", "TOOLS0", "", LanguageFile))
        CB1.Items.Add("2 " & GetINI("MENU", "TOOLS0", "", LanguageFile))
        CB1.Items.Add("3 " & GetINI("MENU", "TOOLS0", "", LanguageFile))
        CB1.Items.Add("4 " & GetINI("MENU", "TOOLS0", "", LanguageFile))
        CB1.Items.Add("5 " & GetINI("MENU", "TOOLS0", "", LanguageFile))
        CB1.Items.Add("6 " & GetINI("MENU", "TOOLS0", "", LanguageFile))
        CB1.Items.Add("7 " & GetINI("MENU", "TOOLS0", "", LanguageFile))
        CB1.Items.Add("8 " & GetINI("MENU", "TOOLS0", "", LanguageFile))
        CB2.Items.Add("1 " & GetINI("MENU", "TOOLS00", "", LanguageFile))
        CB2.Items.Add("2 " & GetINI("MENU", "TOOLS00", "", LanguageFile))
        CB2.Items.Add("3 " & GetINI("MENU", "TOOLS00", "", LanguageFile))
        CB2.Items.Add("4 " & GetINI("MENU", "TOOLS00", "", LanguageFile))
        CB2.Items.Add("5 " & GetINI("MENU", "TOOLS00", "", LanguageFile))
        CB2.Items.Add("6 " & GetINI("MENU", "TOOLS00", "", LanguageFile))
        CB2.Items.Add("7 " & GetINI("MENU", "TOOLS00", "", LanguageFile))
        CB2.Items.Add("8 " & GetINI("MENU", "TOOLS00", "", LanguageFile))
        CB2.Items.Add("9 " & GetINI("MENU", "TOOLS00", "", LanguageFile))
        CB2.Items.Add("10 " & GetINI("MENU", "TOOLS00", "", LanguageFile))
        CB2.Items.Add("11 " & GetINI("MENU", "TOOLS00", "", LanguageFile))
        CB2.Items.Add("12 " & GetINI("MENU", "TOOLS00", "", LanguageFile))
        CB3.Items.Add(GetINI("MENU", "TOOLS22", "", LanguageFile))
        CB3.Items.Add("9/10")
        CB1.SelectedIndex = 2
        CB2.SelectedIndex = 2
        CB3.SelectedIndex = 0
        CB4.SelectedIndex = 1
        SerialPort2.BaudRate = 9600
        ' A threshold of 1 fires the event as bytes arrive, which is why replies are built up in
        ' strData.
        SerialPort2.ReceivedBytesThreshold = 1
        SerialPort2.DataBits = 8
        SerialPort2.Parity = IO.Ports.Parity.None
        SerialPort2.StopBits = IO.Ports.StopBits.One
        Dim screenHeight As Integer = My.Computer.Screen.Bounds.Height
        Dim screenWidth As Integer = My.Computer.Screen.Bounds.Width
        ' Centers the form, raises it 100 pixels and keeps it at least 20 pixels from the top.
        Me.Top = (screenHeight - Me.Height) / 2 - 100
        If Me.Top <= 0 Then
            Me.Top = 20
        End If
        Me.Left = (screenWidth - Me.Width) / 2

    End Sub

    ''' <summary>
    ''' Timeout path: throws away a partial reply so the next exchange starts empty.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        strData = ""
        Me.Enabled = True
        StatusLabel1.Text = GetINI("COMtext", "COM_Text10", "", LanguageFile)
        If SerialPort2.IsOpen Then
            SerialPort2.Close()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Any error in opening or sending jumps to ErrHandler.
        On Error GoTo ErrHandler
        Dim portName As String = ""
        StatusLabel1.Text = GetINI("COMtext", "COM_Text6", "", LanguageFile)
        Me.Enabled = False
        portName = LED_Find_Com()
        ' When no port is found, control falls through into ErrHandler and reports the failure.
        If portName <> "" Then
            StatusLabel1.Text = GetINI("COMtext", "COM_Text7", "", LanguageFile)
            SerialPort2.PortName = portName
            If Not SerialPort2.IsOpen Then
                SerialPort2.Open()
            End If
            COM_Longs = 11
            strData = ""
            Hexsj = "D8000000000000"
            ' The command is framed as 7F, the payload, the JYda result for that payload, then 7F.
            Hexsj = "7F" & Hexsj & JYda(Hexsj) & "7F"
            Fsend1()
            ' The form stays disabled until Data_Reply or Timer1_Tick enables it again.
            Timer1.Enabled = True
            Exit Sub
        End If
ErrHandler:
        StatusLabel1.Text = GetINI("COMtext", "COM_Text9", "", LanguageFile)
        If SerialPort2.IsOpen Then
            SerialPort2.Close()
        End If
        Me.Enabled = True
        Timer1.Enabled = False
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error GoTo ErrHandler
        Dim portName As String = ""
        StatusLabel1.Text = GetINI("COMtext", "COM_Text1", "", LanguageFile)
        Me.Enabled = False
        portName = LED_Find_Com()
        If portName <> "" Then
            StatusLabel1.Text = GetINI("COMtext", "COM_Text7", "", LanguageFile)
            SerialPort2.PortName = portName
            If Not SerialPort2.IsOpen Then
                SerialPort2.Open()
            End If
            COM_Longs = 1
            strData = ""
            Hexsj = "D7000000000000"
            ' CB1 holds values 1 to 8, so "0" and one hex digit make one byte, such as "08".
            Hexsj = Hexsj & "0" & Hex(CB1.SelectedIndex + 1)
            ' CB2's value, 1 to 12, is sent as two bytes, with 12 giving "000C".
            Hexsj = Hexsj & "000" & Hex(CB2.SelectedIndex + 1)
            ' CB3 index 0 or 1 is sent as "00" or "01".
            Hexsj = Hexsj & "0" & Hex(CB3.SelectedIndex)
            If CB4.SelectedIndex = 0 Then
                Hexsj = Hexsj & "00"
            Else
                Hexsj = Hexsj & "07"
            End If
            Hexsj = "7F" & Hexsj & JYda(Hexsj) & "7F"
            Fsend1()
            Timer1.Enabled = True
            Exit Sub
        End If
ErrHandler:
        StatusLabel1.Text = GetINI("COMtext", "COM_Text9", "", LanguageFile)
        If SerialPort2.IsOpen Then
            SerialPort2.Close()
        End If
        Me.Enabled = True
        Timer1.Enabled = False

    End Sub
End Class
