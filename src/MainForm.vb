' Edits, previews, stores and exchanges the digit text of a multi-row LED digit display over a
' serial link. ZS_ini rebuilds FPanel1 with one ADD_JM panel per group, and each panel holds a
' numbered label "NB", a name label "NT" with a hidden editor "TxTH", a preview picture "Pli" and
' a coloured RichTextBox "TxT1". Edits redraw the preview through TxT1_TextChanged and YL_LED_NEW,
' and SAVE_JMDATA and ZS_ini move row names, text and colour codes 1 to 7 to and from the INI at
' SySpath. Sending frames Send_Data's output between 7F bytes and writes it with Fsend1, and
' reading asks for a readback that Eit_Data decodes. Both serial handlers append the bytes they
' receive, as hex, to the shared strDataS and pass control to the UI thread once the length
' matches, while Timer1 ends a wait that gets no reply; LED_8_Groups, LED_8_ZLong, LED_8_Mode_New
' and LED_RGB_R_Type steer every encoding.
Imports System.IO.Ports.SerialPort
Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Runtime.InteropServices
Imports Microsoft.VisualBasic.Compatibility.VB6
Public Class MainForm
    ''' <summary>
    ''' Row name label being edited in place. MainForm_Load names it "NC" as a sentinel, so
    ''' LabT_DoubleClick and TxTH_LostFocus write nothing back until a real label has been
    ''' double-clicked.
    ''' </summary>
    Dim U_name As New Label
    ''' <summary>
    ''' Hidden TextBox paired with U_name while its row name is edited; it also starts with the
    ''' sentinel name "NC".
    ''' </summary>
    Dim U_Tname As New TextBox
    ''' <summary>
    ''' Row text box that last got focus, and the target of the colour buttons. It starts as LSRTF1,
    ''' which COLR1_Click ignores.
    ''' </summary>
    Dim RTF_name As New RichTextBox
    ''' <summary>
    ''' Preview picture box of the row that ADD_JM added last. ZS_ini reaches that row's TxT1
    ''' through its Parent.
    ''' </summary>
    Dim U_Pli As New PictureBox
    ''' <summary>
    ''' Number of reply bytes expected on SerialPort2: 1 after a send, and the full readback size
    ''' after a read request.
    ''' </summary>
    Dim COM_Longs As Short = 1
    ''' <summary>
    ''' Runs on the serial thread. Each received byte is appended to strDataS as two upper-case hex
    ''' characters, and Find_Reply is queued on the UI thread once exactly 28 characters (14 bytes)
    ''' have been gathered. Any error jumps to break1 and the data so far is kept.
    ''' </summary>
    Private Sub ComSP1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles ComSP1.DataReceived

        On Error GoTo break1
        ' The short pause before BytesToRead is read gives more of the reply time to arrive, so it
        ' is read in fewer pieces.
        System.Threading.Thread.Sleep(2)
        My.Application.DoEvents()
        Dim BytesToRead As Integer = ComSP1.BytesToRead
        ReDim mRecvByte(BytesToRead - 1)
        ComSP1.Read(mRecvByte, 0, BytesToRead)
        Dim i As Integer
        For i = 0 To UBound(mRecvByte)
            ' Hex gives a single character below &H10, so a "0" is put in front to keep every byte
            ' two characters wide; for example 5 becomes "05" and 200 becomes "C8".
            strDataS = strDataS & IIf(mRecvByte(i) > &HF, Hex(mRecvByte(i)), "0" & Hex(mRecvByte(i)))
        Next
        If strDataS.Length = 28 Then
            ' The sender argument carries BytesToRead, but Find_Reply does not use it.
            Me.BeginInvoke(New EventHandler(AddressOf Find_Reply), ComSP1.BytesToRead, EventArgs.Empty)
        End If
break1:
    End Sub
    ''' <summary>
    ''' Parses the 14-byte identification reply held in strDataS. After the 6-character header,
    ''' characters 7-8 select "R" or "RGB", 9-10 give the group count, 11-14 give the digits per row
    ''' as a 16-bit value, 15-16 give the mode, and 17-20 give a major and minor version. strDataS
    ''' is cleared whether or not the header matched.
    ''' </summary>
    Sub Find_Reply(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Sdd As Integer = 0
        If strDataS.Length = 28 Then

            If Mid(strDataS, 1, 6) = "4C4359" Then
                ' Counts the replies whose header matched.
                LED_COM_Ture_Ci += 1S
                Dim Str2 As String
                Dim LED_8_G As Short
                Dim LED_8_T As Short
                ' The previous group count and row length are kept so that the rows are rebuilt
                ' only when the reply changes them.
                LED_8_G = LED_8_Groups
                LED_8_T = LED_8_ZLong
                If Mid(strDataS, 7, 2) = 0 Then
                    LED_RGB_R_Type = "R"
                Else
                    LED_RGB_R_Type = "RGB"
                End If
                LED_8_Groups = HexToDec(Mid(strDataS, 9, 2))
                If LED_8_Groups > 8 Then LED_8_Groups = 8
                ' The high character pair is multiplied by 256 and the low pair is added, so
                ' "000A" gives 0*256+10 = 10. Values above 12 are clamped to 12, the widest row
                ' the editor supports.
                LED_8_ZLong = HexToDec(Mid(strDataS, 11, 2)) * 256 + HexToDec(Mid(strDataS, 13, 2))
                If LED_8_ZLong > 12 Then LED_8_ZLong = 12
                If LED_8_G <> LED_8_Groups Or LED_8_T <> LED_8_ZLong Then
                    ' "New" rebuilds the rows blank, with no text and white colour, instead of
                    ' loading them from the INI, because the stored rows may not fit the new size.
                    ZS_ini(LED_8_Groups, "New")
                End If
                LED_8_Mode_New = HexToDec(Mid(strDataS, 15, 2))
                Str2 = HexToDec(Mid(strDataS, 17, 2))
                Sdd = HexToDec(Mid(strDataS, 19, 2))
                ' The two version values are joined with a dot, as major.minor.
                Str2 = Str2 & "." & Sdd
                Dim Strss As String
                Strss = GetINI("COMtext", "COM_Text7", "", LanguageFile) & LED_8_Groups & GetINI("MENU", "TOOLS0", "", LanguageFile) & " x " & LED_8_ZLong & GetINI("MENU", "TOOLS00", "", LanguageFile)
                Strss = Strss & "," & GetINI("MENU", "TOOLS23", "", LanguageFile)
                If LED_RGB_R_Type = "R" Then Strss = Strss & "S" Else Strss = Strss & "RGB"
                StatusLabel1.Text = Strss & " ( " & GetINI("COMtext", "COM_Text8", "", LanguageFile) & "V" & Str2 & ")"
                ' The port is closed once a valid reply has been handled, so the next lookup
                ' starts on a closed port.
                If ComSP1.IsOpen Then ComSP1.Close()
            End If
            strDataS = ""
        End If

    End Sub
    ''' <summary>
    ''' Decodes a readback payload into per-row text (Str3) and per-character colour codes (Str4),
    ''' then fills and colours each row's TxT1. In mode 1 every row takes LED_8_ZLong+1 bytes and
    ''' its last byte is skipped; in other modes every LED_8_ZLong bytes close a row. Str3 and Str4
    ''' hold at most 11 rows.
    ''' </summary>
    Function Eit_Data(ByVal Str As String) As Short
        Dim i, j As Short
        Dim Str1, Str2 As String

        Dim Str3(10) As String
        Dim Str4(10) As String
        Dim Xi2 As Short
        Dim m As Short
        Dim SP As Panel
        j = 0
        Str3(0) = ""
        Str4(0) = ""
        ' Single-colour encoding: each byte is a character code, and a value above 128 marks that
        ' a dot follows the digit. Every such digit is red (code "1"), and its dot gets a second
        ' "1" so that Str4 stays as long as Str3.
        If LED_RGB_R_Type = "R" Then
            For m = 1 To Str.Length Step 2
                Str1 = Mid(Str, m, 2)
                Str2 = "1"
                If Str1 = "20" Then
                    Str1 = " "
                ElseIf HexToDec(Str1) > 128 Then
                    ' For example, byte value 181 becomes 181-128 = 53, then 53-48 = 5, giving
                    ' "5.".
                    Str1 = HexToDec(Str1) - 128
                    If Val(Str1) = 32 Then
                        Str1 = " "
                    Else
                        Str1 = Val(Str1) - 48
                    End If
                    Str1 = Str1 & "."
                    Str2 = Str2 & "1"
                Else
                    Str1 = Val(HexToDec(Str1)) - 48
                End If
                If LED_8_Mode_New = 1 Then
                    ' m is the odd, 1-based position of a hex pair, so (m+1)/2 is the byte number.
                    ' With LED_8_ZLong = 4, bytes 5, 10, 15 and so on end a row and add no
                    ' character.
                    If (m + 1) Mod ((LED_8_ZLong + 1) * 2) = 0 Then
                        j = j + 1S
                        Str3(j) = ""
                        Str4(j) = ""
                    Else
                        Str3(j) = Str3(j) & Str1
                        Str4(j) = Str4(j) & Str2
                    End If
                Else
                    Str3(j) = Str3(j) & Str1
                    Str4(j) = Str4(j) & Str2
                    ' Outside mode 1 the byte is appended first and the row is closed after it, so
                    ' with LED_8_ZLong = 4 bytes 4, 8 and so on are the last ones in their rows.
                    If (m + 1) Mod (LED_8_ZLong * 2) = 0 Then
                        j = j + 1
                        Str3(j) = ""
                        Str4(j) = ""
                    End If
                End If
            Next
        Else
            Dim strYs As String
            Dim strText As String
            Dim yy As Boolean = False
            For m = 1 To Str.Length Step 2
                Str1 = ""
                ' RGB encoding: bits 1-3 of the byte are the colour code, bits 4-7 are the digit
                ' (10 means a blank, and any higher value is shown as 8), and bit 8 marks a dot.
                ' For example "00100110" gives colour 1 (red), digit 3 and no dot.
                strText = HEXTOBIN(Mid(Str, m, 2))
                Str2 = Convert.ToUInt16(Mid(strText, 1, 3), 2)
                ' A colour value of 0 is shown as white (7).
                If Str2 = "0" Then Str2 = "7"
                strYs = Str2
                Str2 = Convert.ToUInt16(Mid(strText, 4, 4), 2)
                If Val(Str2) < 10 Then
                    Str1 = Str2
                ElseIf Val(Str2) = 10 Then
                    Str1 = " "
                Else
                    Str1 = "8"
                End If
                ' Only the first dot in a row is kept. yy is reset whenever a new row starts, and
                ' the colour code is doubled so that the dot character has a colour of its own.
                If Not yy Then
                    If Mid(strText, 8, 1) = "1" Then
                        Str1 = Str1 & "."
                        strYs = strYs & strYs
                        yy = True
                    End If
                End If
                If LED_8_Mode_New = 1 Then
                    If (m + 1) Mod ((LED_8_ZLong + 1) * 2) = 0 Then
                        j = j + 1S
                        Str3(j) = ""
                        Str4(j) = ""
                        yy = False
                    Else
                        Str3(j) = Str3(j) & Str1
                        Str4(j) = Str4(j) & strYs
                    End If
                Else
                    Str3(j) = Str3(j) & Str1
                    Str4(j) = Str4(j) & strYs
                    If (m + 1) Mod ((LED_8_ZLong) * 2) = 0 Then
                        j = j + 1
                        Str3(j) = ""
                        Str4(j) = ""
                        yy = False
                    End If
                End If
            Next

        End If
        ' Every "NB" label gives its row number through its "n." text, and the sibling TxT1 of
        ' that label gets Str3(n-1). Each character is then coloured from the matching digit of
        ' Str4, using the same codes as ADD_JM and SAVE_JMDATA; a missing code or one outside 1-6
        ' gives white.
        Dim ccs() As Control
        Dim SNN As RichTextBox
        ccs = FPanel1.Controls.Find("NB", True)
        For Each Controlss As Control In ccs
            If TypeOf Controlss Is Label Then
                Str1 = Controlss.Text
                Xi2 = Replace(Str1, ".", "")
                SP = Controlss.Parent
                SNN = SP.Controls.Item("TxT1")
                SNN.Text = Str3(Xi2 - 1)
                For i = 0 To SNN.TextLength - 1S
                    Str1 = (Mid(Str4(Xi2 - 1), i + 1, 1))
                    SNN.SelectionStart = i
                    SNN.SelectionLength = 1
                    If Str1 = "1" Then
                        SNN.SelectionColor = Color.Red
                    ElseIf Str1 = "2" Then
                        SNN.SelectionColor = Color.Lime
                    ElseIf Str1 = "3" Then
                        SNN.SelectionColor = Color.Yellow
                    ElseIf Str1 = "4" Then
                        SNN.SelectionColor = Color.Blue
                    ElseIf Str1 = "5" Then
                        SNN.SelectionColor = Color.Fuchsia
                    ElseIf Str1 = "6" Then
                        SNN.SelectionColor = Color.Cyan
                    ElseIf Str1 = "7" Then
                        SNN.SelectionColor = Color.White
                    Else
                        SNN.SelectionColor = Color.White
                    End If

                Next
                ' Leaves the caret at the end of the box with nothing selected.
                SNN.SelectionStart = SNN.TextLength
                SNN.SelectionLength = 0
                ' Mono raises no TextChanged for a colour change, so the preview is redrawn here.
                TxT1_TextChanged(SNN, EventArgs.Empty)
            End If
        Next
    End Function
    ''' <summary>
    ''' Runs on the serial thread and builds the same two-characters-per-byte hex text in strDataS
    ''' as ComSP1_DataReceived, but with no error trap.
    ''' </summary>
    Private Sub SerialPort2_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort2.DataReceived

        Dim BytesToRead As Integer = SerialPort2.BytesToRead
        ReDim mRecvByte(BytesToRead - 1)
        SerialPort2.Read(mRecvByte, 0, BytesToRead)
        Dim i As Short
        For i = 0S To CShort(UBound(mRecvByte))
            strDataS = strDataS & IIf(mRecvByte(i) > &HF, Hex(mRecvByte(i)), "0" & Hex(mRecvByte(i)))
        Next
        ' Data_Reply runs only when the accumulated hex text is exactly COM_Longs bytes long, so
        ' COM_Longs must be set before the request is written.
        If strDataS.Length = COM_Longs * 2 Then
            ' The sender argument carries BytesToRead, but Data_Reply does not use it.
            Me.BeginInvoke(New EventHandler(AddressOf Data_Reply), SerialPort2.BytesToRead, EventArgs.Empty)
        End If
    End Sub

    ''' <summary>
    ''' Handles one complete SerialPort2 reply on the UI thread. It turns off the timeout first, and
    ''' in every case it closes the port, re-enables the form and clears strDataS, so each request
    ''' gets exactly one reply.
    ''' </summary>
    Public Sub Data_Reply(ByVal sender As Object, ByVal e As System.EventArgs)
        Timer1.Enabled = False
        ' A 26-byte reply that starts with CC is dropped without a message, unless 26 bytes is the
        ' expected readback length.
        If strDataS.Length = 52 And strDataS.Length <> (((LED_8_ZLong) + LED_8_Mode_New) * LED_8_Groups + 1) * 2 Then
            If Mid(strDataS, 1, 2) = "CC" Then
                strDataS = ""
            End If
        ElseIf strDataS.Length = (((LED_8_ZLong) + LED_8_Mode_New) * LED_8_Groups + 1) * 2 Then
            If Mid(strDataS, 1, 2) = "CC" Then
                StatusLabel1.Text = GetINI("COMtext", "COM_Text4", "", LanguageFile)
                ' Starting at character 3 drops the leading "CC" byte, so Eit_Data receives only
                ' the row payload.
                Eit_Data(Mid(strDataS, 3, strDataS.Length - 2))
            End If
        Else
            ' A one-byte reply selects one of two status texts, depending on whether it is "CC" or
            ' "EE".
            If strDataS = "CC" Then
                StatusLabel1.Text = GetINI("COMtext", "COM_Text3", "", LanguageFile)
            ElseIf strDataS = "EE" Then
                Timer1.Enabled = False
                StatusLabel1.Text = GetINI("COMtext", "COM_Text2", "", LanguageFile)
            End If
        End If
        If SerialPort2.IsOpen Then SerialPort2.Close()
        Me.Enabled = True
        strDataS = ""
    End Sub
    ''' <summary>
    ''' Turns the hex text in Hexsj into bytes, two characters per byte, and writes them to
    ''' SerialPort2, so Hexsj must be hex of even length. For example "7FDD" is sent as &amp;H7F,
    ''' &amp;HDD. For odd xy, (xy-1)/2 is a whole number.
    ''' </summary>
    Private Sub Fsend1()
        Dim CardHex() As Byte
        Dim xx As Integer
        Dim xy As Integer
        ReDim CardHex(0 To Len(Hexsj) \ 2 - 1)
        xx = Len(Hexsj)
        For xy = 1 To xx Step 2
            CardHex((xy - 1) / 2) = Val("&H" & Mid(Hexsj, xy, 2))
        Next
        SerialPort2.Write(CardHex, 0, CardHex.Length)
    End Sub
    ''' <summary>
    ''' Saves each row to the INI at SySpath under keys numbered by the row's "n." label: the row
    ''' name goes to ID_Data_T, the text to ID_Data_Str, and the colours to ID_Data_CL. The colours
    ''' are stored as one digit per character: red 1, lime 2, yellow 3, blue 4, fuchsia 5, cyan 6,
    ''' and white or any other colour 7.
    ''' </summary>
    Function SAVE_JMDATA() As Short
        Dim Tmp1 As String
        Dim Txl As Short = 0
        Dim Str1 As String
        Dim SP As Panel

        Dim ccs() As Control
        Dim SNN As RichTextBox
        ccs = FPanel1.Controls.Find("NB", True)
        For Each Controlss As Control In ccs
            Str1 = ""
            If TypeOf Controlss Is Label Then
                Tmp1 = Controlss.Text
                Txl = Replace(Tmp1, ".", "")
                SP = Controlss.Parent
                WriteINI("System", "ID_Data_T" & Txl, SP.Controls.Item("NT").Text, SySpath)
                Tmp1 = SP.Controls.Item("TxT1").Text
                SNN = SP.Controls.Item("TxT1")
                ' The colours are read by selecting one character at a time, because
                ' SelectionColor reports the colour of the current selection only.
                For i As Short = 0S To SNN.TextLength - 1S
                    SNN.SelectionStart = i
                    SNN.SelectionLength = 1
                    If SNN.SelectionColor = Color.Red Then
                        Str1 = Str1 & "1"
                    ElseIf SNN.SelectionColor = Color.Lime Then
                        Str1 = Str1 & "2"
                    ElseIf SNN.SelectionColor = Color.Yellow Then
                        Str1 = Str1 & "3"
                    ElseIf SNN.SelectionColor = Color.Blue Then
                        Str1 = Str1 & "4"
                    ElseIf SNN.SelectionColor = Color.Fuchsia Then
                        Str1 = Str1 & "5"
                    ElseIf SNN.SelectionColor = Color.Cyan Then
                        Str1 = Str1 & "6"
                    ElseIf SNN.SelectionColor = Color.White Then
                        Str1 = Str1 & "7"
                    Else
                        Str1 = Str1 & "7"
                    End If
                Next
                WriteINI("System", "ID_Data_Str" & Txl, Tmp1, SySpath)
                WriteINI("System", "ID_Data_CL" & Txl, Str1, SySpath)
            End If
        Next
    End Function
    ''' <summary>
    ''' Ticks the X menu item that matches LED_Type (X3 when the value is outside 1-8), replaces all
    ''' rows with LED_Type new ones, and draws each row's preview. "New" creates blank rows; any
    ''' other value, "" included, loads each row's name, text and colours from the INI.
    ''' </summary>
    Function ZS_ini(ByVal LED_Type As Short, ByVal ini_ture As String) As Short
        If X1.Checked = True Then X1.Checked = False
        If X2.Checked = True Then X2.Checked = False
        If X3.Checked = True Then X3.Checked = False
        If X4.Checked = True Then X4.Checked = False
        If X5.Checked = True Then X5.Checked = False
        If X6.Checked = True Then X6.Checked = False
        If X7.Checked = True Then X7.Checked = False
        If X8.Checked = True Then X8.Checked = False
        If LED_Type = 1 Then
            X1.Checked = True
        ElseIf LED_Type = 2 Then
            X2.Checked = True
        ElseIf LED_Type = 3 Then
            X3.Checked = True
        ElseIf LED_Type = 4 Then
            X4.Checked = True
        ElseIf LED_Type = 5 Then
            X5.Checked = True
        ElseIf LED_Type = 6 Then
            X6.Checked = True
        ElseIf LED_Type = 7 Then
            X7.Checked = True
        ElseIf LED_Type = 8 Then
            X8.Checked = True
        Else
            X3.Checked = True
        End If

        ' Removing the controls discards any edits that were not saved, so callers that need to
        ' keep them call SAVE_JMDATA first.
        FPanel1.Controls.Clear()
        Dim i As Short
        Dim Ttext As String
        Dim SNN As RichTextBox

        Ttext = ""

        For i = 1S To LED_Type
            If ini_ture = "" Then
                ADD_JM(i, GetINI("System", "ID_Data_T" & i, "", SySpath), GetINI("System", "ID_Data_Str" & i, "", SySpath), GetINI("System", "ID_Data_CL" & i, "", SySpath))
            ElseIf ini_ture = "New" Then
                ADD_JM(i, "", "", "7")
            Else
                ADD_JM(i, GetINI("System", "ID_Data_T" & i, "", SySpath), GetINI("System", "ID_Data_Str" & i, "", SySpath), GetINI("System", "ID_Data_CL" & i, "", SySpath))
            End If
            ' U_Pli was just set by ADD_JM, so its Parent is the panel of the row that was just
            ' created.
            Ttext = U_Pli.Parent.Controls.Item("TxT1").Text
            Dim ii2 As Short = 0
            Dim m As Short
            ' Dots do not count as digit positions. For example "1.2" counts 2, and with
            ' LED_8_ZLong = 3 one space is added, giving "1.2 ".
            For m = 1S To Ttext.Length
                If Mid(Ttext, m, 1) <> "." Then
                    ii2 = ii2 + 1S
                End If
            Next
            For m = ii2 To LED_8_ZLong - 1S
                Ttext = Ttext & " "
            Next

            Dim colo(20) As Color
            SNN = U_Pli.Parent.Controls.Item("TxT1")
            ' Characters beyond the box's own text are the padding spaces and are drawn white.
            For m = 1S To Ttext.Length
                If m <= SNN.TextLength Then
                    SNN.SelectionStart = m - 1
                    SNN.SelectionLength = 1
                    colo(m - 1) = SNN.SelectionColor
                Else
                    colo(m - 1) = Color.White
                End If

            Next
            SNN.SelectionStart = SNN.TextLength
            U_Pli.Image = YL_LED_NEW(Ttext, colo)
        Next
    End Function
    ''' <summary>
    ''' Saves the rows and the current group count and row length, which MainForm_Load reads back on
    ''' the next start.
    ''' </summary>
    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed

        SAVE_JMDATA()
        WriteINI("System", "LED_8_Groups", LED_8_Groups, SySpath)
        WriteINI("System", "LED_8_ZLong", LED_8_ZLong, SySpath)
    End Sub
    ''' <summary>
    ''' The group count and row length fall back to 3 when they are 0 or over their limits of 8 and
    ''' 12. Langua runs before the rows are built, so LanguageFile is set when status texts are
    ''' read.
    ''' </summary>
    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Text = "DigitLED Display V1.12T"
        LED_8_Groups = GetINI("System", "LED_8_Groups", "", SySpath)
        LED_8_ZLong = GetINI("System", "LED_8_ZLong", "", SySpath)
        Langua()
        If LED_8_Groups = 0 Or LED_8_Groups > 8 Then
            LED_8_Groups = 3
        End If
        If LED_8_ZLong = 0 Or LED_8_ZLong > 12 Then
            LED_8_ZLong = 3
        End If
        ZS_ini(LED_8_Groups, "")
        Dim PBS As System.Drawing.Rectangle
        PBS = My.Computer.Screen.Bounds
        Dim iH1 As Integer
        Dim iW1 As Integer
        iH1 = PBS.Height
        iW1 = PBS.Width
        ' The form is placed 100 px above vertical centre, but never higher than 20 px from the
        ' top of the screen.
        Me.Top = (iH1 - Me.Height) / 2 - 100
        If Me.Top <= 0 Then Me.Top = 20
        ' Both ports use 9600 baud, 8 data bits, no parity and one stop bit.
        ' ReceivedBytesThreshold 1 makes each arriving byte raise DataReceived.
        SerialPort2.BaudRate = 9600
        SerialPort2.ReceivedBytesThreshold = 1
        SerialPort2.DataBits = 8
        SerialPort2.Parity = System.IO.Ports.Parity.None
        SerialPort2.StopBits = System.IO.Ports.StopBits.One

        ComSP1.BaudRate = 9600
        ' The read buffer size of 14 matches the 14-byte identification reply that Find_Reply
        ' parses.
        ComSP1.ReadBufferSize = 14
        ComSP1.ReceivedBytesThreshold = 1
        ComSP1.DataBits = 8
        ComSP1.Parity = System.IO.Ports.Parity.None
        ComSP1.StopBits = System.IO.Ports.StopBits.One

        Me.Left = (iW1 - Me.Width) / 2

        U_Tname.Focus()
        U_name.Name = "NC"
        U_Tname.Name = "NC"
        ToolS1.Visible = False
        ' The colour buttons stay inactive until a row's text box has received focus.
        RTF_name = LSRTF1
    End Sub
    ''' <summary>
    ''' Builds one row panel and adds it to FPanel1. The panel holds the "n." label "NB", the name
    ''' label "NT" (double-click to edit), the hidden name editor "TxTH" (9 characters), the preview
    ''' "Pli", and the text box "TxT1" (13 characters). Each character of the text box is coloured
    ''' from one digit of CL1. An empty name becomes "0#", and an empty text becomes LED_8_ZLong
    ''' eights.
    ''' </summary>
    Function ADD_JM(ByVal ii As Short, ByVal Str1 As String, ByVal Str2 As String, ByVal CL1 As String) As Short
        Dim SP1 As New Panel
        ' The local U_Tname hides the form field of the same name, so the field is not touched
        ' here.
        Dim LNum As New Label, JMNAME As New Label, U_Tname As New TextBox
        Dim Pli1 As New PictureBox
        Dim FontP As New Font("Arial", 22, FontStyle.Bold)
        Dim U_LText As New RichTextBox
        If Str1 = "" Then Str1 = "0#"

        Dim H4 As Short
        Dim I3 As Short
        Dim I4 As Short
        Dim CL2 As String
        If Str2 = "" Then
            For I3 = 1S To LED_8_ZLong
                Str2 = Str2 & "8"
            Next
        End If

        Pli1.Name = "Pli1"

        SP1.Size = New Size(680, 70)
        SP1.BorderStyle = BorderStyle.FixedSingle

        ' With a 70 px panel this gives 70/2-10-4 = 21 px as the top of the label row.
        H4 = SP1.Height / 2 - 10 - 4
        LNum.Location = New System.Drawing.Point(6, H4)
        LNum.Name = "NB"
        LNum.Text = ii & "."
        LNum.Font = FontP
        LNum.AutoSize = True
        SP1.Controls.Add(LNum)


        JMNAME.Location = New System.Drawing.Point(6 + LNum.Width, H4)
        JMNAME.Name = "NT"
        JMNAME.Text = Str1
        JMNAME.Font = FontP
        JMNAME.AutoSize = False
        JMNAME.AutoEllipsis = True
        JMNAME.Width = 90
        JMNAME.Height = 30
        AddHandler JMNAME.DoubleClick, AddressOf LabT_DoubleClick
        SP1.Controls.Add(JMNAME)

        U_Tname.Size = New Size(80, 40)
        U_Tname.BackColor = Color.Black
        U_Tname.ForeColor = Color.Red
        U_Tname.MaxLength = 9S
        U_Tname.Font = FontP
        U_Tname.Visible = False
        U_Tname.Location = New Point(6 + LNum.Width, H4 - 3S)
        AddHandler U_Tname.LostFocus, AddressOf TxTH_LostFocus
        U_Tname.Name = "TxTH"
        SP1.Controls.Add(U_Tname)

        Pli1.Size = New Size(240, 40)
        Pli1.SizeMode = PictureBoxSizeMode.Normal
        Pli1.Image = My.Resources.YL
        Pli1.Location = New Point(140, SP1.Height / 2 - 10 - 10)
        ' This final name "Pli" is the one TxT1_TextChanged looks up.
        Pli1.Name = "Pli"
        AddHandler Pli1.Click, AddressOf Pli1_Click
        SP1.Controls.Add(Pli1)
        U_LText.Size = New Size(220, 44)
        U_LText.BackColor = Color.Black
        U_LText.ForeColor = Color.Red
        U_LText.MaxLength = 13S
        U_LText.Multiline = False
        U_LText.WordWrap = False
        U_LText.CausesValidation = False
        U_LText.ImeMode = ImeMode.Disable
        U_LText.Font = FontP
        U_LText.Location = New Point(430, SP1.Height / 2 - 10 - 11)
        U_LText.Name = "TxT1"
        U_LText.Text = Str2
        ' Mono's RichTextBox drops colours given before its handle exists, so it is made first.
        U_LText.CreateControl()
        For I4 = 0S To U_LText.TextLength - 1S
            ' When CL1 is shorter than the text, Mid returns "", and those characters fall to the
            ' white branch.
            CL2 = Mid(CL1, I4 + 1, 1)
            U_LText.SelectionStart = I4
            U_LText.SelectionLength = 1
            If CL2 = "1" Then
                U_LText.SelectionColor = Color.Red
            ElseIf CL2 = "2" Then
                U_LText.SelectionColor = Color.Lime
            ElseIf CL2 = "3" Then
                U_LText.SelectionColor = Color.Yellow
            ElseIf CL2 = "4" Then
                U_LText.SelectionColor = Color.Blue
            ElseIf CL2 = "5" Then
                U_LText.SelectionColor = Color.Fuchsia
            ElseIf CL2 = "6" Then
                U_LText.SelectionColor = Color.Cyan
            ElseIf CL2 = "7" Then
                U_LText.SelectionColor = Color.White
            Else
                U_LText.SelectionColor = Color.White
            End If
        Next
        ' The handlers are attached after Text and the colours have been set, so building the row
        ' raises no TextChanged. ZS_ini draws the first preview instead.
        AddHandler U_LText.KeyPress, AddressOf TxT1_KeyPress
        AddHandler U_LText.TextChanged, AddressOf TxT1_TextChanged
        AddHandler U_LText.GotFocus, AddressOf TxT1_GotFocus
        SP1.Controls.Add(U_LText)
        U_LText.SelectionStart = U_LText.TextLength
        SP1.Location = New Point(10, 80)
        SP1.Name = "JM"
        FPanel1.Controls.Add(SP1)
        SP1.Show()
        ' ZS_ini depends on this assignment to find the row it has just added.
        U_Pli = Pli1
    End Function
    ''' <summary>
    ''' Clicking a preview focuses its row's text box and puts the caret at the end. The box's
    ''' GotFocus then makes it the colour-button target.
    ''' </summary>
    Private Sub Pli1_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim Pli1 As PictureBox
        Dim txt1 As RichTextBox
        Pli1 = CType(sender, PictureBox)
        txt1 = Pli1.Parent.Controls.Item("TxT1")
        txt1.Focus()
        txt1.SelectionStart = txt1.TextLength
    End Sub
    ''' <summary>
    ''' Commits any name edit that is still open on another label, then hides the double-clicked
    ''' label and shows its row's TxTH editor in its place with the same text.
    ''' </summary>
    Private Sub LabT_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs)
        If U_name.Name <> "NC" Then
            U_name.Text = U_Tname.Text
            U_Tname.Visible = False
            U_name.Visible = True
        End If
        U_name = CType(sender, Label)
        U_Tname = U_name.Parent.Controls.Item("TxTH")
        U_name.Visible = False
        U_Tname.Visible = True
        U_Tname.Text = U_name.Text
        U_Tname.Focus()
    End Sub

    Private Sub TxTH_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        ' An empty entry leaves the editor visible and the label unchanged.
        If U_name.Name <> "NC" And U_Tname.Text <> "" Then
            U_name.Text = U_Tname.Text
            U_Tname.Visible = False
            U_name.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Draws a 240x40 black bitmap of the text using the digit images 0-9, a dot image tinted
    ''' through YL_COLORS, and an untinted blank image for spaces. A dot advances 10 px and every
    ''' other character advances 20 px, so "1.2 " is drawn at x = 0, 20, 30 and 50. COLO1 needs one
    ''' entry for each character.
    ''' </summary>
    Public Function YL_LED_NEW(ByVal Str As String, ByVal COLO1() As Color) As Bitmap
        Dim YLc As Color, ii As Short, x0 As Short, y0 As Short
        YL_LED_NEW = New Bitmap(240, 40)

        Dim aa As Graphics = Graphics.FromImage(YL_LED_NEW)
        Dim x1 As Short = 0

        y0 = 20
        aa.Clear(Color.Black)
        For ii = 0S To Str.Length - 1S
            YLc = COLO1(ii)
            If Mid(Str, ii + 1, 1) = "." Then
                aa.DrawImage(YL_COLORS(My.Resources._11, YLc), x1, 0)
                x1 = x1 + 10
            ElseIf Mid(Str, ii + 1, 1) = " " Then
                aa.DrawImage(My.Resources._10, x1, 0)
                x1 = x1 + 20
            Else
                ' Val gives 0 for any character that is not a digit.
                x0 = Val(Mid(Str, ii + 1, 1))
                If x0 = 0 Then
                    aa.DrawImage(YL_COLORS(My.Resources._0, YLc), x1, 0)
                ElseIf x0 = 1 Then
                    aa.DrawImage(YL_COLORS(My.Resources._1, YLc), x1, 0)
                ElseIf x0 = 2 Then
                    aa.DrawImage(YL_COLORS(My.Resources._2, YLc), x1, 0)
                ElseIf x0 = 3 Then
                    aa.DrawImage(YL_COLORS(My.Resources._3, YLc), x1, 0)
                ElseIf x0 = 4 Then
                    aa.DrawImage(YL_COLORS(My.Resources._4, YLc), x1, 0)
                ElseIf x0 = 5 Then
                    aa.DrawImage(YL_COLORS(My.Resources._5, YLc), x1, 0)
                ElseIf x0 = 6 Then
                    aa.DrawImage(YL_COLORS(My.Resources._6, YLc), x1, 0)
                ElseIf x0 = 7 Then
                    aa.DrawImage(YL_COLORS(My.Resources._7, YLc), x1, 0)
                ElseIf x0 = 8 Then
                    aa.DrawImage(YL_COLORS(My.Resources._8, YLc), x1, 0)
                ElseIf x0 = 9 Then
                    aa.DrawImage(YL_COLORS(My.Resources._9, YLc), x1, 0)
                Else
                    aa.DrawImage(My.Resources._10, x1, 0)
                End If
                x1 = x1 + 20
            End If
        Next
        aa.Dispose()
    End Function
    ''' <summary>
    ''' Records the focused row box as the target of COLR1_Click.
    ''' </summary>
    Private Sub TxT1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs)
        RTF_name = CType(sender, RichTextBox)
    End Sub
    ''' <summary>
    ''' Limits a row to LED_8_ZLong digit positions, not counting dots. A digit or space is refused
    ''' at the limit unless it replaces a selection, only one dot is allowed per box, backspace is
    ''' always allowed, and every other key is refused.
    ''' </summary>
    Private Sub TxT1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        Dim BoxT As RichTextBox
        BoxT = CType(sender, RichTextBox)
        Dim Ttext As String
        Ttext = BoxT.Text
        Dim ii As Short

        Dim Num1 As Short = 0
        For ii = 1S To Ttext.Length
            If Mid(Ttext, ii, 1) <> "." Then
                Num1 = Num1 + 1S
            End If
        Next
        If Char.IsNumber(e.KeyChar) Or e.KeyChar = Chr(8) Then
            If Char.IsNumber(e.KeyChar) Then
                If Num1 = LED_8_ZLong Then
                    If BoxT.SelectionLength = 0 Then e.Handled = True
                End If
            End If
        Else
            Select Case e.KeyChar
                Case "0"c To "9"c

                Case "."c
                    If InStr(BoxT.Text, ".") <> 0 Then e.Handled = True
                Case " "c
                    If Num1 = LED_8_ZLong Then e.Handled = True
                Case Else
                    e.Handled = True
            End Select
        End If
    End Sub
    Private Sub Exit2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Top15.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Redraws the row's preview from its text, padded with white spaces up to LED_8_ZLong digit
    ''' positions. Eit_Data and COLR1_Click also call it directly after they change colours.
    ''' </summary>
    Private Sub TxT1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim BoxT As RichTextBox
        BoxT = CType(sender, RichTextBox)
        Dim Pli1 As PictureBox
        Pli1 = CType(BoxT.Parent.Controls.Item("Pli"), PictureBox)

        Dim Num1 As Short = 0
        Dim Ttext As String
        Ttext = BoxT.Text
        Dim ii As Short

        For ii = 1S To Ttext.Length
            If Mid(Ttext, ii, 1) <> "." Then
                Num1 = Num1 + 1S
            End If
        Next
        For ii = Num1 To LED_8_ZLong - 1S
            Ttext = Ttext & " "
        Next
        Dim colo(20) As Color
        ' The colours are read from the box itself (Mono's Rtf drops them, so a copy made through
        ' Rtf has none), and its selection is put back afterwards.
        Dim Caret As Integer = BoxT.SelectionStart
        Dim Selected As Integer = BoxT.SelectionLength
        For ii = 1S To Ttext.Length
            If ii <= BoxT.TextLength Then
                BoxT.SelectionStart = ii - 1S
                BoxT.SelectionLength = 1
                colo(ii - 1) = BoxT.SelectionColor
            Else
                colo(ii - 1) = Color.White
            End If
        Next
        BoxT.SelectionStart = Caret
        BoxT.SelectionLength = Selected
        Pli1.Image = YL_LED_NEW(Ttext, colo)
    End Sub
    Private Sub X1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles X1.Click, X3.Click, X4.Click, X2.Click, X5.Click, X6.Click, X7.Click, X8.Click
        Dim XC1 As ToolStripMenuItem
        Dim LED1 As Short
        XC1 = CType(sender, ToolStripMenuItem)

        ' The group count is taken from the digits of the menu item's name, so "X5" gives 5.
        ' Clicking the count already in use does nothing.
        LED1 = Val(Replace(XC1.Name, "X", ""))
        If LED1 = LED_8_Groups Then Exit Sub
        LED_8_Groups = LED1
        ' Rows are rebuilt from the INI, so the rows being edited are saved to it first.
        SAVE_JMDATA()
        ZS_ini(LED_8_Groups, "")
    End Sub
    Private Sub BrightnessTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolS2.Click
        ShowForm(BForm1, False, Me)
        ' The main form is disabled after the brightness form is shown.
        Me.Enabled = False
    End Sub
    Private Sub HardwareTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolS3.Click
        ShowForm(LoginForm1, False, Me)
        LoginForm1.Show()
        Me.Enabled = False
    End Sub
    ''' <summary>
    ''' Runs a device lookup with the form disabled and shows the not-found text when LED_Find_Com
    ''' returns "". A found port produces no further status change here.
    ''' </summary>
    Private Sub FindLEDTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Top11.Click

        Dim i2 As String
        Me.Enabled = False
        StatusLabel1.Text = GetINI("COMtext", "COM_Text6", "", LanguageFile)
        strDataS = ""
        i2 = LED_Find_Com()
        If i2 <> "" Then
        Else
            StatusLabel1.Text = GetINI("COMtext", "COM_Text9", "", LanguageFile)
        End If
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Encodes every row numbered up to LED_8_Groups as hex, in the order Controls.Find returns the
    ''' "NB" labels, and appends "FF" at the end. Single-colour rows send character codes; RGB rows
    ''' send one byte for each digit position, made of 3 colour bits, the digit bits from DEXTOBIN
    ''' and a dot bit. Each row is padded to LED_8_ZLong positions, and in mode 1 a closing byte is
    ''' added to each row.
    ''' </summary>
    Function Send_Data() As String
        Send_Data = ""

        Dim tx1 As Short, xyz As Short
        Dim Str1 As String
        Dim Str2 As String
        Dim Str3 As String
        Dim SP As Panel
        Dim ccs() As Control
        ccs = FPanel1.Controls.Find("NB", True)
        If LED_RGB_R_Type = "R" Then
            For Each Controlss As Control In ccs
                If TypeOf Controlss Is Label Then
                    Str1 = Controlss.Text
                    tx1 = Replace(Str1, ".", "")
                    SP = Controlss.Parent
                    Str1 = SP.Controls.Item("TxT1").Text
                    Str3 = ""

                    If Str1 = "" Then
                        ' An empty box is sent as LED_8_ZLong spaces.
                        Str1 = Space(LED_8_ZLong)
                    End If
                    Dim xx As Short = 0
                    For xyz = 1S To Str1.Length
                        Str2 = Mid(Str1, xyz, 1)
                        If xyz + 1 <= Str1.Length Then
                            ' A dot after a character adds 128 to that character's code, and xyz
                            ' is advanced past the dot. For example "1.2" with 3 digits gives "B1"
                            ' (49+128), "32", then a padding "20", which makes "B13220".
                            If Mid(Str1, xyz + 1, 1) <> "." Then

                                Str3 = Str3 & Hex(Asc(Str2))
                            Else
                                Str3 = Str3 & Hex(Asc(Str2) + 128)
                                xyz = xyz + 1
                            End If
                        Else
                            Str3 = Str3 & Hex(Asc(Str2))
                        End If
                        ' xx counts digit positions sent, not characters, because dots are folded
                        ' into the preceding byte.
                        xx = xx + 1S
                    Next

                    If xx < LED_8_ZLong Then
                        For xyz = xx To LED_8_ZLong - 1
                            Str3 = Str3 & Hex(Asc(" "))
                        Next
                    End If
                    If LED_8_Mode_New = 1 Then
                        Str3 = Str3 & "B8"
                    End If
                    If tx1 <= LED_8_Groups Then
                        Send_Data = Send_Data & Str3
                    End If
                End If
            Next
        Else
            For Each Controlss As Control In ccs
                If TypeOf Controlss Is Label Then
                    Str1 = Controlss.Text
                    tx1 = Replace(Str1, ".", "")
                    SP = Controlss.Parent
                    Str1 = SP.Controls.Item("TxT1").Text
                    Dim rt1 As RichTextBox
                    rt1 = SP.Controls.Item("TxT1")
                    Str3 = ""
                    Dim Str4 As String = ""
                    ' Builds the 3-bit colour codes for each character: red 001, lime 010, yellow
                    ' 011, blue 100, fuchsia 101, cyan 110, white 111, and 110 for any other
                    ' colour.
                    For xyz = 0S To Str1.Length - 1S
                        rt1.SelectionStart = xyz
                        rt1.SelectionLength = 1
                        Select Case rt1.SelectionColor
                            Case Color.Red
                                Str4 = Str4 & "001"
                            Case Color.Lime
                                Str4 = Str4 & "010"
                            Case Color.Yellow
                                Str4 = Str4 & "011"
                            Case Color.Blue
                                Str4 = Str4 & "100"
                            Case Color.Fuchsia
                                Str4 = Str4 & "101"
                            Case Color.Cyan
                                Str4 = Str4 & "110"
                            Case Color.White
                                Str4 = Str4 & "111"
                            Case Else
                                Str4 = Str4 & "110"
                        End Select
                    Next
                    rt1.SelectionStart = rt1.TextLength

                    ' An empty box is sent as LED_8_ZLong spaces with 12 white codes.
                    If Str1 = "" Then : Str1 = Space(LED_8_ZLong) : Str4 = "111111111111111111111111111111111111" : End If
                    Dim xx As Short = 0
                    Dim bz As String = ""
                    For xyz = 1S To Str1.Length
                        Str2 = Mid(Str1, xyz, 1)
                        If xyz + 1 <= Str1.Length Then
                            If Mid(Str1, xyz + 1, 1) <> "." Then
                                ' The colour bits are taken at the character's own position,
                                ' counting dots, so in "1.2" the "2" uses bits 7-9 of Str4 and the
                                ' dot's bits 4-6 are skipped. No colour code is 000, so the byte
                                ' is at least &H20 and Hex always gives two characters.
                                bz = Mid(Str4, (xyz - 1) * 3 + 1, 3) & DEXTOBIN(Str2) & "0"
                            Else
                                bz = Mid(Str4, (xyz - 1) * 3 + 1, 3) & DEXTOBIN(Str2) & "1"
                                xyz = xyz + 1S
                            End If
                            Str3 = Str3 & Hex(Convert.ToUInt16(bz, 2))
                        Else
                            bz = Mid(Str4, (xyz - 1) * 3 + 1, 3) & DEXTOBIN(Str2) & "0"
                            Str3 = Str3 & Hex(Convert.ToUInt16(bz, 2))
                        End If
                        xx = xx + 1S
                    Next

                    If xx < LED_8_ZLong Then
                        For xyz = xx To LED_8_ZLong - 1
                            ' Padding positions are sent as white spaces with no dot.
                            bz = "111" & DEXTOBIN(" ") & "0"
                            Str3 = Str3 & Hex(Convert.ToUInt16(bz, 2))
                        Next
                    End If
                    If LED_8_Mode_New = 1 Then
                        Str3 = Str3 & "F1"
                    End If
                    If tx1 <= LED_8_Groups Then
                        Send_Data = Send_Data & Str3
                    End If
                End If
            Next
        End If
        Send_Data = Send_Data & "FF"
    End Function
    ''' <summary>
    ''' Looks up the device port, opens SerialPort2, and sends the rows framed as 7F, DD000000000000
    ''' plus the Send_Data payload, the JYda value of that inner text, and 7F again. Any error jumps
    ''' to break1 inside the Else branch, which shows the not-found text, closes the port and
    ''' re-enables the form.
    ''' </summary>
    Private Sub SendLEDTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Top13.Click, ToolT2.Click
        On Error GoTo break1
        Dim i2 As String
        StatusLabel1.Text = GetINI("COMtext", "COM_Text6", "", LanguageFile)
        Me.Enabled = False
        i2 = LED_Find_Com()
        If i2 <> "" Then
            StatusLabel1.Text = GetINI("COMtext", "COM_Text7", "", LanguageFile)
            SerialPort2.PortName = i2
            If SerialPort2.IsOpen = False Then
                SerialPort2.Open()
            End If
            COM_Longs = 1
            Hexsj = "DD000000000000" & Send_Data()
            ' JYda is computed over the inner hex text before the 7F bytes are put around it.
            Hexsj = "7F" & Hexsj & JYda(Hexsj) & "7F"
            Fsend1()
            ' Timer1 (2000 ms) is the reply timeout. The form stays disabled until Data_Reply or
            ' Timer1_Tick re-enables it.
            Timer1.Enabled = True
            StatusLabel1.Text = GetINI("COMtext", "COM_Text1", "", LanguageFile)
        Else
break1:
            StatusLabel1.Text = GetINI("COMtext", "COM_Text9", "", LanguageFile)
            If SerialPort2.IsOpen Then SerialPort2.Close()
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Asks the device for its stored rows with a fixed request. COM_Longs is set to the readback
    ''' size first; for example, 4 digits, mode 1 and 2 groups give (4+1)*2+1 = 11 bytes, the length
    ''' Data_Reply checks for.
    ''' </summary>
    Private Sub ReadLEDTool_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Top12.Click, ToolT1.Click
        On Error GoTo break1

        Dim i2 As String = ""
        StatusLabel1.Text = GetINI("COMtext", "COM_Text6", "", LanguageFile)
        Me.Enabled = False
        i2 = LED_Find_Com()
        If i2 <> "" Then
            StatusLabel1.Text = GetINI("COMtext", "COM_Text7", "", LanguageFile)
            SerialPort2.PortName = i2
            If SerialPort2.IsOpen = False Then
                SerialPort2.Open()
            End If
            COM_Longs = (LED_8_ZLong + LED_8_Mode_New) * LED_8_Groups + 1
            Hexsj = "DC0000000000000000"
            Hexsj = "7F" & Hexsj & JYda(Hexsj) & "7F"
            Fsend1()
            Timer1.Enabled = True
            StatusLabel1.Text = GetINI("COMtext", "COM_Text1", "", LanguageFile)
        Else
break1:
            StatusLabel1.Text = GetINI("COMtext", "COM_Text9", "", LanguageFile)
            If SerialPort2.IsOpen Then SerialPort2.Close()
            Me.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Ends a request that got no complete reply: it stops the timer, drops any partial data, shows
    ''' a timeout text, closes the port and re-enables the form.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        Timer1.Enabled = False
        strDataS = ""
        StatusLabel1.Text = GetINI("COMtext", "COM_Text10", "", LanguageFile)
        If SerialPort2.IsOpen Then SerialPort2.Close()
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' Chooses the language file name from the system locale ID. Any locale not listed here falls
    ''' back to English.
    ''' </summary>
    Function GetOsLanguage() As String
        Select Case Hex(GetSystemDefaultLCID)
            Case "804"
                GetOsLanguage = "Simplified Chinese"
            Case "404"
                GetOsLanguage = "Traditional Chinese"
            Case "C04"
                GetOsLanguage = "Traditional Chinese"
            Case "409"
                GetOsLanguage = "English"
            Case Else
                GetOsLanguage = "English"
        End Select
    End Function
    ''' <summary>
    ''' Unchecks all five language items, then checks the one at index m. A value outside 0-4 leaves
    ''' none of them checked.
    ''' </summary>
    Function Lang_Ture(ByVal m As Short) As Short
        LTOOLS0.Checked = False
        LTOOLS1.Checked = False
        LTOOLS2.Checked = False
        LTOOLS3.Checked = False
        LTOOLS4.Checked = False
        Select Case m
            Case 0S
                LTOOLS0.Checked = True
            Case 1S
                LTOOLS1.Checked = True
            Case 2S
                LTOOLS2.Checked = True
            Case 3S
                LTOOLS3.Checked = True
            Case 4S
                LTOOLS4.Checked = True
        End Select
    End Function
    ''' <summary>
    ''' Reads the language choice from System.ini in the application folder, resolves "auto" through
    ''' GetOsLanguage, ticks the matching menu item, and points LanguageFile at
    ''' Language\&lt;name&gt;.ini before SysText_ini applies it. A name that is not recognised keeps
    ''' Num1 at 0, which ticks LTOOLS0.
    ''' </summary>
    Function Langua() As Short
        Dim SysFile As String = My.Application.Info.DirectoryPath & "\System.ini"
        Dim Num1 As Short = 0
        Dim Lang_n As String = ""
        LTOOLS1.Text = "English"
        LTOOLS2.Text = "Simplified Chinese"
        LTOOLS3.Text = "Traditional Chinese"
        Lang_n = GetINI("System", "Language", "", SysFile)
        If Lang_n = "auto" Then
            Lang_n = GetOsLanguage()
            Lang_Ture(0)
        Else
            If Lang_n = "English" Then
                Num1 = 1S
            ElseIf Lang_n = "Simplified Chinese" Then
                Num1 = 2S
            ElseIf Lang_n = "Traditional Chinese" Then
                Num1 = 3S
            ElseIf Lang_n = "Korean" Then
                Num1 = 4S
            End If
            Lang_Ture(Num1)
        End If
        LanguageFile = My.Application.Info.DirectoryPath & "\Language\" & Lang_n & ".ini"
        SysText_ini()
    End Function

    ''' <summary>
    ''' Switches to the OS language and falls back to English.ini when that file is missing. The
    ''' application ends after an error message when neither file exists. The choice is saved as
    ''' "auto".
    ''' </summary>
    Private Sub LTOOLS0_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LTOOLS0.Click
        Dim Lang_n As String
        Lang_n = GetOsLanguage()
        If LTOOLS0.Checked <> True Then
            LanguageFile = My.Application.Info.DirectoryPath & "\Language\" & Lang_n & ".ini"
            If Dir(LanguageFile) = "" Then
                LanguageFile = My.Application.Info.DirectoryPath & "\Language\English.ini"
                If Dir(LanguageFile) = "" Then
                    If MessageBox.Show("Need to reinstall the software run error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) = Windows.Forms.DialogResult.OK Then
                        End
                    End If
                End If
            End If
            SysText_ini()
            WriteINI("System", "Language", "auto", SySpath)
            Lang_Ture(0)
        End If
    End Sub

    ''' <summary>
    ''' Nothing changes when English is already the checked item.
    ''' </summary>
    Private Sub LTOOLS1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LTOOLS1.Click
        If LTOOLS1.Checked <> True Then
            LanguageFile = My.Application.Info.DirectoryPath & "\Language\English.ini"
            SysText_ini()
            WriteINI("System", "Language", "English", SySpath)
            Lang_Ture(1)
        End If
    End Sub

    ''' <summary>
    ''' Simplified Chinese, with the same fallback to English and the same exit when neither file
    ''' exists.
    ''' </summary>
    Private Sub LTOOLS2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LTOOLS2.Click
        If LTOOLS2.Checked <> True Then
            LanguageFile = My.Application.Info.DirectoryPath & "\Language\Simplified Chinese.ini"
            If Dir(LanguageFile) = "" Then
                LanguageFile = My.Application.Info.DirectoryPath & "\Language\English.ini"
                If Dir(LanguageFile) = "" Then
                    If MessageBox.Show("Need to reinstall the software run error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) = Windows.Forms.DialogResult.OK Then
                        End
                    End If
                End If
            End If
            SysText_ini()
            WriteINI("System", "Language", "Simplified Chinese", SySpath)
            Lang_Ture(2)
        End If
    End Sub

    ''' <summary>
    ''' Traditional Chinese, with the same fallback to English and the same exit when neither file
    ''' exists.
    ''' </summary>
    Private Sub LTOOLS3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles LTOOLS3.Click

        If LTOOLS3.Checked <> True Then
            LanguageFile = My.Application.Info.DirectoryPath & "\Language\Traditional Chinese.ini"
            If Dir(LanguageFile) = "" Then
                LanguageFile = My.Application.Info.DirectoryPath & "\Language\English.ini"
                If Dir(LanguageFile) = "" Then
                    If MessageBox.Show("Need to reinstall the software run error", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error) = Windows.Forms.DialogResult.OK Then
                        End
                    End If
                End If
            End If
            SysText_ini()
            WriteINI("System", "Language", "Traditional Chinese", SySpath)
            Lang_Ture(3)
        End If
    End Sub
    ''' <summary>
    ''' Applies the colour of the clicked button to the focused row box. With a selection, a digit
    ''' and its dot are kept in one colour: a selection that starts with "." is widened back by one
    ''' character, and one followed by "." is widened forward by one. Without a selection the whole
    ''' box is coloured.
    ''' </summary>
    Private Sub COLR1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles COLR1.Click, COLG1.Click, COLB1.Click, COLRG1.Click, COLRB1.Click, COLGB1.Click, COLRGB1.Click
        Dim CL1 As Color
        Dim ColorButton As ToolStripButton
        ColorButton = CType(sender, ToolStripButton)

        If RTF_name.Name = "LSRTF1" Then Exit Sub

        If ColorButton.Name = "COLR1" Then
            CL1 = Color.Red
        ElseIf ColorButton.Name = "COLG1" Then
            CL1 = Color.Lime
        ElseIf ColorButton.Name = "COLB1" Then
            CL1 = Color.Blue
        ElseIf ColorButton.Name = "COLRG1" Then
            CL1 = Color.Yellow
        ElseIf ColorButton.Name = "COLRB1" Then
            CL1 = Color.Fuchsia
        ElseIf ColorButton.Name = "COLGB1" Then
            CL1 = Color.Cyan
        ElseIf ColorButton.Name = "COLRGB1" Then
            CL1 = Color.White
        Else
            CL1 = Color.White
        End If
        If RTF_name.SelectionLength <> 0 Then
            If RTF_name.SelectedText = "." Or Mid(RTF_name.SelectedText, 1, 1) = "." Then
                If RTF_name.SelectionStart <> 0 Then
                    RTF_name.SelectionStart = RTF_name.SelectionStart - 1
                    RTF_name.SelectionLength = RTF_name.SelectionLength + 1
                End If
            ElseIf RTF_name.SelectionStart < RTF_name.TextLength - 1 Then
                ' For example, in "12.3" selecting "2" (start 1, length 1) finds "." at character
                ' 3, so the length becomes 2 and "2." is coloured.
                If Mid(RTF_name.Text, RTF_name.SelectionStart + RTF_name.SelectionLength + 1, 1) = "." Then
                    RTF_name.SelectionLength = RTF_name.SelectionLength + 1
                End If
            End If
            RTF_name.SelectionColor = CL1
        Else
            RTF_name.SelectAll()
            RTF_name.SelectionColor = CL1
            RTF_name.SelectionStart = RTF_name.TextLength
        End If
        ' Mono raises no TextChanged for a colour change, so the preview is redrawn here.
        TxT1_TextChanged(RTF_name, EventArgs.Empty)

    End Sub
End Class
