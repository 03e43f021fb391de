' Stand-in for System.IO.Ports.SerialPort: Mono's never raises DataReceived, throws on
' ReceivedBytesThreshold and cannot open a pseudo-terminal. The designers' System.IO.Ports.SerialPort
' binds to this class. It reads and writes the port's device file through libc, and raises
' DataReceived from a background thread when bytes arrive.
Imports System.ComponentModel
Imports System.Threading

Namespace Global.System.IO.Ports
    Public Class SerialPort
        Inherits Component

        Private Declare Function posix_open Lib "libc" Alias "open" (ByVal pathname As String, ByVal flags As Integer) As Integer
        Private Declare Function posix_close Lib "libc" Alias "close" (ByVal fd As Integer) As Integer
        Private Declare Function posix_read Lib "libc" Alias "read" (ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr
        Private Declare Function posix_write Lib "libc" Alias "write" (ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr
        Private Declare Function ioctl Lib "libc" (ByVal fd As Integer, ByVal request As IntPtr, ByRef arg As Integer) As Integer
        Private Const O_RDWR_NOCTTY_NONBLOCK As Integer = &H2 Or &H100 Or &H800
        Private Const FIONREAD As Integer = &H541B

        Public Event DataReceived As SerialDataReceivedEventHandler

        Public Property PortName As String = ""
        Public Property BaudRate As Integer = 9600
        Public Property DataBits As Integer = 8
        Public Property Parity As Parity = Parity.None
        Public Property StopBits As StopBits = StopBits.One
        ''' <summary>
        ''' ReceivedBytesThreshold and ReadBufferSize are only stored in this stub. WatchPort raises
        ''' DataReceived as soon as any new byte waits, whereas the .NET class waits for the
        ''' threshold count.
        ''' </summary>
        Public Property ReceivedBytesThreshold As Integer = 1
        Public Property ReadBufferSize As Integer = 4096

        ' fd and the reader thread belong to one Open; Close ends both under the same lock that
        ' Read takes, so no read outlives the Close.
        Private fd As Integer = -1
        Private reader As Thread
        Private ReadOnly portLock As New Object

        Public Sub New(ByVal container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property IsOpen As Boolean
            Get
                Return fd >= 0
            End Get
        End Property

        Public Sub Open()
            If IsOpen Then Throw New InvalidOperationException("The port is already open.")
            ' Raw 8-bit line at the set speed; a pseudo-terminal takes these settings too.
            Dim stty As Diagnostics.Process = Diagnostics.Process.Start(New Diagnostics.ProcessStartInfo("stty", "-F " & PortName & " " & BaudRate & " cs" & DataBits & " raw -echo " & IIf(Parity = Parity.None, "-parenb", IIf(Parity = Parity.Odd, "parenb parodd", "parenb -parodd")) & IIf(StopBits = StopBits.Two, " cstopb", " -cstopb")) With {.UseShellExecute = False, .RedirectStandardError = True})
            stty.WaitForExit()
            Dim handle As Integer = posix_open(PortName, O_RDWR_NOCTTY_NONBLOCK)
            If handle < 0 Then Throw New IOException("The port " & PortName & " cannot be opened.")
            fd = handle
            reader = New Thread(AddressOf WatchPort)
            reader.IsBackground = True
            reader.Start(handle)
        End Sub

        Public Sub Close()
            Dim watcher As Thread = reader
            SyncLock portLock
                If fd >= 0 Then posix_close(fd)
                fd = -1
            End SyncLock
            If watcher IsNot Nothing AndAlso watcher IsNot Thread.CurrentThread Then watcher.Join()
            reader = Nothing
        End Sub

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then Close()
            MyBase.Dispose(disposing)
        End Sub

        Public ReadOnly Property BytesToRead As Integer
            Get
                Dim count As Integer = 0
                SyncLock portLock
                    ' A closed port gives 0 in this stub, whereas the .NET class throws
                    ' InvalidOperationException.
                    If fd >= 0 Then ioctl(fd, New IntPtr(FIONREAD), count)
                End SyncLock
                Return count
            End Get
        End Property

        Public Function Read(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer) As Integer
            Dim data(Math.Max(count, 1) - 1) As Byte
            Dim got As Integer
            SyncLock portLock
                If fd < 0 Then Throw New InvalidOperationException("The port is closed.")
                ' The descriptor is non-blocking, so with nothing waiting the read fails and this
                ' throws IOException, whereas the .NET class waits up to ReadTimeout.
                got = posix_read(fd, data, New IntPtr(count)).ToInt32()
            End SyncLock
            If got < 0 Then Throw New IOException("Reading " & PortName & " failed.")
            Array.Copy(data, 0, buffer, offset, got)
            Return got
        End Function

        Public Sub Write(ByVal buffer() As Byte, ByVal offset As Integer, ByVal count As Integer)
            Dim data(Math.Max(count, 1) - 1) As Byte
            Array.Copy(buffer, offset, data, 0, count)
            SyncLock portLock
                If fd < 0 Then Throw New InvalidOperationException("The port is closed.")
                If posix_write(fd, data, New IntPtr(count)).ToInt32() <> count Then Throw New IOException("Writing " & PortName & " failed.")
            End SyncLock
        End Sub

        ' Raises DataReceived whenever more bytes wait than after the last event, until the Open
        ' that started it is closed.
        Private Sub WatchPort(ByVal handle As Object)
            Dim seen As Integer = 0
            Do While fd = CInt(handle)
                Dim waiting As Integer = BytesToRead
                If waiting > seen Then
                    Try
                        ' The event args are Nothing in this stub, whereas the .NET class passes a
                        ' SerialDataReceivedEventArgs.
                        RaiseEvent DataReceived(Me, Nothing)
                    Catch ex As Exception
                    End Try
                    waiting = BytesToRead
                End If
                seen = waiting
                Thread.Sleep(2)
            Loop
        End Sub
    End Class
End Namespace
