' Stand-in for the display itself, the other end of the serial line (run under socat, which hands
' it the line on standard input and output). It checks each frame's checksum, keeps its state in
' memory and answers as the program expects; each frame and answer is logged on standard error.
' Usage: Display.exe [groups=3] [digits=4] [colour type: 0 single colour, 7 RGB] [mode=0]
Imports System.Collections.Generic
Imports System.IO

Module Display
    Dim Groups As Integer = 3
    Dim Digits As Integer = 4
    Dim ColourType As Integer = 0
    Dim Mode As Integer = 0
    Dim Data As New List(Of Byte)
    ReadOnly Version() As Byte = {1, 2}

    Sub Main(ByVal args() As String)
        If args.Length > 0 Then Groups = CInt(args(0))
        If args.Length > 1 Then Digits = CInt(args(1))
        If args.Length > 2 Then ColourType = CInt(args(2))
        If args.Length > 3 Then Mode = CInt(args(3))
        BlankData()
        Console.Error.WriteLine("display ready: " & Groups & " groups x " & Digits & " digits, colour type " & ColourType & ", mode " & Mode)
        Dim input As Stream = Console.OpenStandardInput()
        Dim output As Stream = Console.OpenStandardOutput()
        Dim frame As List(Of Byte) = Nothing
        Dim b As Integer = input.ReadByte()
        ' A frame is 7F, command, fields, checksum, 7F; nothing inside it is 7F.
        Do While b >= 0
            If b = &H7F Then
                If frame IsNot Nothing AndAlso frame.Count > 0 Then
                    Dim reply() As Byte = Answer(frame)
                    Console.Error.WriteLine("frame 7F" & ToHex(frame) & "7F -> " & ToHex(reply))
                    output.Write(reply, 0, reply.Length)
                    output.Flush()
                    frame = Nothing
                Else
                    frame = New List(Of Byte)
                End If
            ElseIf frame IsNot Nothing Then
                frame.Add(CByte(b))
            End If
            b = input.ReadByte()
        Loop
    End Sub

    ' Every digit blank (a space, or white blank in RGB) with the mode 1 byte after each group.
    Sub BlankData()
        Data.Clear()
        For g As Integer = 1 To Groups
            For d As Integer = 1 To Digits
                Data.Add(If(ColourType = 7, &HF4, &H20))
            Next
            If Mode = 1 Then Data.Add(If(ColourType = 7, &HF1, &HB8))
        Next
    End Sub

    Function Answer(ByVal frame As List(Of Byte)) As Byte()
        Dim sum As Integer = 0
        For i As Integer = 0 To frame.Count - 2
            sum += frame(i)
        Next
        sum = sum And &HFF
        If sum = &H7F Then sum = &H7E
        If frame.Count < 2 OrElse sum <> frame(frame.Count - 1) Then Return {&HEE}
        Dim fields As List(Of Byte) = frame.GetRange(1, frame.Count - 2)
        Select Case frame(0)
            Case &HDB
                Dim reply As New List(Of Byte)(New Byte() {AscW("L"c), AscW("C"c), AscW("Y"c), ColourType, Groups, Digits \ 256, Digits Mod 256, Mode, Version(0), Version(1)})
                reply.AddRange(New Byte(3) {})
                Return reply.ToArray()
            Case &HDD
                ' After six zero bytes come the rows, then FF.
                Data = fields.GetRange(6, Math.Min(fields.Count - 7, (Digits + Mode) * Groups))
                Return {&HCC}
            Case &HDC
                Dim reply As New List(Of Byte)({&HCC})
                reply.AddRange(Data)
                Return reply.ToArray()
            Case &HD3
                Console.Error.WriteLine(If(fields(6) = 1, "brightness manual, level " & fields(7), "brightness automatic"))
                Return {&HCC}
            Case &HD8
                Return {AscW("L"c), AscW("C"c), AscW("Y"c), 0, 0, 0, ColourType, Groups, Digits \ 256, Digits Mod 256, Mode}
            Case &HD7
                Groups = fields(6)
                Digits = fields(7) * 256 + fields(8)
                Mode = fields(9)
                ColourType = fields(10)
                BlankData()
                Return {&HCC}
        End Select
        Return {&HEE}
    End Function

    Function ToHex(ByVal bytes As IEnumerable(Of Byte)) As String
        Dim s As String = ""
        For Each b As Byte In bytes
            s &= b.ToString("X2")
        Next
        Return s
    End Function
End Module
