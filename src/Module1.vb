''' <summary>
''' Shared state and helpers for a program that talks to an LED device over MainForm.ComSP1. It
''' reads and writes INI files, converts between hex, binary and decimal strings, and computes a
''' one-byte checksum. PcomFS turns a hex string into bytes and sends it. LED_Find_Com uses PcomFS
''' to probe every serial port name, then polls LED_COM_Ture_Ci, which this module only zeroes and
''' reads. SysText_ini fills MainForm captions from LanguageFile through GetINI, so LanguageFile
''' must be set before it runs. YL_COLORS turns a picture into a lit-or-dark dot image.
''' </summary>
Module Module1
    Public LED_RGB_R_Type As String = "R"

    ''' <summary>
    ''' Declared as String but given the number 3, so it holds the text "3" by implicit conversion.
    ''' </summary>
    Public LED_8_Groups As String = 3                    ' 0 8分组 1 4分组 2 16分组
    Public LED_8_Mode_New As Short = 0
    '23字符 暂停 文字快速新增  0 中间新增 3 两边新增 
    '23镜像   
    Public LED_8_ZLong As String = 3                  '   ---------字符宽度间隔  12字符   4奇行   5偶行
    ''' <summary>
    ''' LED_Find_Com sets this to 0 before scanning and treats any nonzero value seen while polling
    ''' as a device reply on the current port.
    ''' </summary>
    Public LED_COM_Ture_Ci As Short = 0          ' 端口号OK
    ''' <summary>
    ''' LED_Find_Com clears this before each port it probes.
    ''' </summary>
    Public strDataS As String = ""
    Public Hexsj As String = ""

    ''' <summary>
    ''' Built once, when the module is first used, from the folder the program started in.
    ''' </summary>
    Public SySpath As String = Application.StartupPath & "\System.ini"
    Public LanguageFile As String = ""

    Public Function GetINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal FileName As String) As String
        GetINI = ""
        ' LSet pads the empty result to 256 spaces, which gives the API call a buffer of that
        ' length to fill.
        GetINI = LSet(GetINI, 256)
        GetPrivateProfileString(Section, AppName, lpDefault, GetINI, Len(GetINI), FileName)
        ' The API ends the value with Chr(0), and everything from that character on is cut. If no
        ' Chr(0) is found, InStr gives 0 and Left is asked for length -1.
        GetINI = Left(GetINI, InStr(GetINI, Chr(0)) - 1)
    End Function

    '在ini文件中写入字符串
    Public Function WriteINI(ByVal Section As String, ByVal AppName As String, ByVal lpDefault As String, ByVal FileName As String) As Long
        ' Returns the Windows API result unchanged.
        WriteINI = WritePrivateProfileString(Section, AppName, lpDefault, FileName)
    End Function

    Public Function DEXTOBIN(ByVal InputData As String) As String
        ' This default means an empty string, a letter or a multi-character input all return
        ' "1000", the same as "8". A space gives "1010", and each digit gives its 4-bit value, for
        ' example "5" gives "0101".
        Dim myData As String = "1000"
        If InputData = " " Then  '空
            myData = "1010"
        ElseIf InputData = "0" Then
            myData = "0000"
        ElseIf InputData = "1" Then
            myData = "0001"
        ElseIf InputData = "2" Then
            myData = "0010"
        ElseIf InputData = "3" Then
            myData = "0011"
        ElseIf InputData = "4" Then
            myData = "0100"
        ElseIf InputData = "5" Then
            myData = "0101"
        ElseIf InputData = "6" Then
            myData = "0110"
        ElseIf InputData = "7" Then
            myData = "0111"
        ElseIf InputData = "8" Then
            myData = "1000"
        ElseIf InputData = "9" Then
            myData = "1001"
        End If
        DEXTOBIN = myData
    End Function

    '十六进制转二进制
    Public Function HEXTOBIN(ByVal InputData As String) As String
        ' Only the first two characters are read and only uppercase hex digits match. "A3" gives
        ' "10100011", while a lowercase or missing character adds nothing, so the result can be
        ' shorter than 8 bits.
        Dim myData As String = ""
        Dim iv As Short
        For iv = 1 To 2
            If Mid(InputData, iv, 1) = "0" Then
                myData = myData & "0000"
            ElseIf Mid(InputData, iv, 1) = "1" Then
                myData = myData & "0001"
            ElseIf Mid(InputData, iv, 1) = "2" Then
                myData = myData & "0010"
            ElseIf Mid(InputData, iv, 1) = "3" Then
                myData = myData & "0011"
            ElseIf Mid(InputData, iv, 1) = "4" Then
                myData = myData & "0100"
            ElseIf Mid(InputData, iv, 1) = "5" Then
                myData = myData & "0101"
            ElseIf Mid(InputData, iv, 1) = "6" Then
                myData = myData & "0110"
            ElseIf Mid(InputData, iv, 1) = "7" Then
                myData = myData & "0111"
            ElseIf Mid(InputData, iv, 1) = "8" Then
                myData = myData & "1000"
            ElseIf Mid(InputData, iv, 1) = "9" Then
                myData = myData & "1001"
            ElseIf Mid(InputData, iv, 1) = "A" Then
                myData = myData & "1010"
            ElseIf Mid(InputData, iv, 1) = "B" Then
                myData = myData & "1011"
            ElseIf Mid(InputData, iv, 1) = "C" Then
                myData = myData & "1100"
            ElseIf Mid(InputData, iv, 1) = "D" Then
                myData = myData & "1101"
            ElseIf Mid(InputData, iv, 1) = "E" Then
                myData = myData & "1110"
            ElseIf Mid(InputData, iv, 1) = "F" Then
                myData = myData & "1111"
            End If
        Next
        HEXTOBIN = myData
    End Function

    '十六进制转十进制
    Public Function HexToDec(ByVal value As String) As Integer
        Dim i As Integer
        Dim sum As Integer = 0
        ' i counts down from the highest power, so the leftmost character gets weight 16^i. For
        ' "1F", '1' at i=1 gives 16 and 'F' at i=0 gives 15, 31 in all. An empty string gives 0,
        ' and lowercase or other characters count as 0.
        For i = value.Length - 1 To 0 Step -1
            Dim t As Integer = 0
            Select Case value.Chars(value.Length - i - 1)
                Case "0"C To "9"C : t = Val(value.Chars(value.Length - i - 1))
                Case "A"C : t = 10
                Case "B"C : t = 11
                Case "C"C : t = 12
                Case "D"C : t = 13
                Case "E"C : t = 14
                Case "F"C : t = 15
            End Select
            sum = sum + (t * Math.Pow(16, i))
        Next
        Return sum
    End Function

    '十六进制数据 总校验
    Public Function JYda(ByVal strda As String) As String
        ' Adds every two-character byte of the string and keeps the low byte of the total. For
        ' "7FDB", 127 + 219 = 346 = &H15A, so the result is "5A".
        JYda = ""
        Dim Sum As Long = 0
        Dim SumHex As String = ""
        Dim ib As Integer
        ib = strda.Length
        For ia As Integer = 1 To ib Step 2
            Sum = Sum + HexToDec(Mid(strda, ia, 2))
        Next
        SumHex = Hex(Sum)
        ' A total below 16 has one hex digit and is padded to two.
        If SumHex.Length < 2 Then
            JYda = "0" & SumHex
        Else
            ' Takes the last two hex digits, which drops any carry beyond one byte.
            JYda = Mid(SumHex, SumHex.Length - 1, 2)
        End If
        ' This keeps the checksum from equalling 7F, the byte that opens and closes the probe
        ' frame in LED_Find_Com.
        If JYda = "7F" Then JYda = "7E"
    End Function

    '发送串口发送数据
    Public Function PcomFS(ByVal Hexsj1 As String) As String
        ' Any runtime error returns "", and success returns "Com". An odd-length string sizes the
        ' array one byte short, so its last pair indexes past the end and takes the error path.
        On Error GoTo ERR99
        '是否全局输入 输出
        PcomFS = "Com"
        '数值大小
        Dim SjInt() As Byte
        ReDim SjInt((Len(Hexsj1) \ 2) - 1)
        Dim ib As Integer
        For ib = 1 To Len(Hexsj1) Step 2
            ' ib is always odd, so (ib - 1) / 2 is a whole index: characters 1-2 go to byte 0,
            ' characters 3-4 to byte 1, and so on.
            SjInt((ib - 1) / 2) = Val("&H" & Mid(Hexsj1, ib, 2))
        Next

        ' The port is closed and reopened before every send, with a 5 ms pause and pending events
        ' processed between the two.
        If MainForm.ComSP1.IsOpen = True Then
            MainForm.ComSP1.Close()
        End If
        Threading.Thread.Sleep(5)
        My.Application.DoEvents()
        MainForm.ComSP1.Open()
        ' Only a 13-byte frame (26 hex characters) is written, such as the probe frame. Other
        ' lengths still return "Com" without sending anything.
        If SjInt.Length = 13 Then
            MainForm.ComSP1.Write(SjInt, 0, SjInt.Length)
        End If
        Exit Function
ERR99:
        PcomFS = ""
    End Function


    '查询端口OK
    Public Function COM_Open_NG() As Boolean
        ' False means the port opened and is left open, and True means Open raised an error.
        On Error GoTo COM_NG
        COM_Open_NG = False
        MainForm.ComSP1.Open()
        Exit Function
COM_NG:
        COM_Open_NG = True
    End Function

    '循环检查端口对应的值
    Public Function LED_Find_Com() As String
        Dim ix As Short
        LED_Find_Com = ""
        Dim CoI As String = ""
        MainForm.Jindu1.Visible = True '启动进度条
        Threading.Thread.Sleep(100)
        My.Application.DoEvents()

        MainForm.Jindu1.Minimum = 0
        ' The bar's maximum is the port count, and the value is set to iv + 1, so it reaches the
        ' maximum on the last port.
        MainForm.Jindu1.Maximum = My.Computer.Ports.SerialPortNames.Count  '最大的数量
        LED_COM_Ture_Ci = 0
        For iv As Integer = 0 To My.Computer.Ports.SerialPortNames.Count - 1 Step 1
            strDataS = ""
            CoI = My.Computer.Ports.SerialPortNames.Item(iv)
            MainForm.ComSP1.PortName = CoI
            MainForm.Jindu1.Value = iv + 1
            If COM_Open_NG() = False Then
                If PcomFS("7FDB000000000000000000DB7F") <> "" Then
                    ' Polls 16 times at 10 ms, about 160 ms per port. DoEvents lets queued events
                    ' run during the wait so the flag can change.
                    For ix = 0 To 15
                        Threading.Thread.Sleep(10)
                        My.Application.DoEvents()
                        If LED_COM_Ture_Ci <> 0 Then
                            LED_Find_Com = CoI
                            ' Jumping past the close below is fine, because the port is closed
                            ' again after FindEnd.
                            GoTo FindEnd
                        End If
                    Next
                End If
                If MainForm.ComSP1.IsOpen = True Then MainForm.ComSP1.Close()      '查询不到 进行关闭

                ' A second check catches the flag if it changed after polling ended or when PcomFS
                ' failed. The function returns "" when no port sets it.
                If LED_COM_Ture_Ci <> 0 Then '发现可以用的端口
                    LED_Find_Com = CoI
                    Exit For
                End If

            End If
        Next

FindEnd:
        MainForm.Jindu1.Value = 0
        MainForm.Jindu1.Visible = False

        If MainForm.ComSP1.IsOpen = True Then MainForm.ComSP1.Close()      '查询不到 进行关闭
    End Function

    ''' <summary>
    ''' Every key defaults to "", so a missing key leaves a blank caption. The return value is never
    ''' assigned, so it is 0.
    ''' </summary>
    Public Function SysText_ini() As Short
        MainForm.SetTool.Text = GetINI("MENU", "SETING", "", LanguageFile)
        MainForm.ToolS1.Text = GetINI("MENU", "MENU0", "", LanguageFile)
        MainForm.ToolS2.Text = GetINI("MENU", "MENU1", "", LanguageFile)
        MainForm.ToolS3.Text = GetINI("MENU", "MENU2", "", LanguageFile)
        MainForm.ToolT.Text = GetINI("MENU", "TOOL", "", LanguageFile)
        MainForm.ToolT1.Text = GetINI("MENU", "TOOL1", "", LanguageFile)
        MainForm.ToolT2.Text = GetINI("MENU", "TOOL2", "", LanguageFile)
        MainForm.LanguageT.Text = GetINI("MENU", "LANGUAGE", "", LanguageFile)
        MainForm.LTOOLS0.Text = GetINI("MENU", "AUTOLANGUAGE", "", LanguageFile)
        '-----------------软件工具条-----------------------
        MainForm.X1.Text = "1 " & GetINI("MENU", "TOOLS0", "", LanguageFile)
        ' X1 to X8 all use the TOOLS0 text, each prefixed with its own number.
        MainForm.X2.Text = "2 " & GetINI("MENU", "TOOLS0", "", LanguageFile)
        MainForm.X3.Text = "3 " & GetINI("MENU", "TOOLS0", "", LanguageFile)
        MainForm.X4.Text = "4 " & GetINI("MENU", "TOOLS0", "", LanguageFile)
        MainForm.X5.Text = "5 " & GetINI("MENU", "TOOLS0", "", LanguageFile)
        MainForm.X6.Text = "6 " & GetINI("MENU", "TOOLS0", "", LanguageFile)
        MainForm.X7.Text = "7 " & GetINI("MENU", "TOOLS0", "", LanguageFile)
        MainForm.X8.Text = "8 " & GetINI("MENU", "TOOLS0", "", LanguageFile)

        MainForm.Top11.Text = GetINI("MENU", "TOOLS1", "", LanguageFile)
        MainForm.Top12.Text = GetINI("MENU", "TOOLS2", "", LanguageFile)
        MainForm.Top13.Text = GetINI("MENU", "TOOLS3", "", LanguageFile)
        MainForm.Top15.Text = GetINI("MENU", "TOOLS4", "", LanguageFile)
        MainForm.Label1.Text = GetINI("MENU", "TOOLS5", "", LanguageFile)
        MainForm.Label2.Text = GetINI("MENU", "TOOLS6", "", LanguageFile)

        MainForm.Label4.Text = GetINI("MENU", "TOOLS7", "", LanguageFile)
        MainForm.Label5.Text = GetINI("MENU", "TOOLS8", "", LanguageFile)
        ' The status text comes from the COMtext section, not MENU.
        MainForm.StatusLabel1.Text = GetINI("COMtext", "COMtext0", "", LanguageFile)
    End Function

    '图片按亮度转成点阵
    Public Function YL_COLORS(ByVal BT As Bitmap, ByVal CL As Color) As Bitmap
        ' The output has the same size as BT, starts black, and gets a CL dot for each pixel where
        ' any channel is above 40. For example, (30, 50, 10) is lit because G is 50.
        Dim BTD As Bitmap
        Dim BTY As Color '像素颜色
        Dim WI, GY As Short
        Dim oY, oX As Short

        Dim kk As Pen '画笔
        WI = BT.Width
        GY = BT.Height
        kk = New Pen(CL)

        BTD = New Bitmap(WI, GY)
        Dim cod As Graphics = Graphics.FromImage(BTD)
        cod.Clear(Color.Black)
        ' oX walks the rows (height) and oY the columns (width), which is why GetPixel and
        ' DrawLine take oY first.
        For oX = 0 To GY - 1
            For oY = 0 To WI - 1
                BTY = BT.GetPixel(oY, oX)
                If BTY.R > 40 Or BTY.G > 40 Or BTY.B > 40 Then '大于40的画成点
                    kk.DashStyle = Drawing2D.DashStyle.Dot
                    kk.Width = 1
                    ' A one-pixel dotted line to the right-hand neighbour marks the pixel; its dot
                    ' lights this pixel alone.
                    cod.DrawLine(kk, oY, oX, oY + 1, oX) '画线模拟画点
                End If
            Next
        Next
        ' The pen and the Graphics object are released here, while the new bitmap is returned to
        ' the caller and BT is left unchanged.
        kk.Dispose()
        cod.Dispose()
        YL_COLORS = BTD
    End Function


    Public mRecvByte() As Byte

End Module
