Imports System.IO

' The display stand-in behind /dev/ttyUSB0, started with socat as the README says; Log gathers
' what it writes on standard error.
Public Class DisplayLine
    Implements IDisposable
    Private ReadOnly Lines As New Text.StringBuilder
    Private ReadOnly Socat As Process

    Public Sub New(ByVal args As String)
        Dim info As New ProcessStartInfo("socat", "pty,link=/dev/ttyUSB0,raw,echo=0 ""EXEC:mono " & Path.Combine(UI.Dir, "Display.exe") & " " & args & """")
        info.UseShellExecute = False
        info.RedirectStandardError = True
        Socat = New Process With {.StartInfo = info}
        ' Standard error lines arrive on another thread, so both the appending and Log lock Lines.
        AddHandler Socat.ErrorDataReceived, Sub(s, e)
                                                SyncLock Lines
                                                    Lines.AppendLine(e.Data)
                                                End SyncLock
                                            End Sub
        Socat.Start()
        Socat.BeginErrorReadLine()
        Assert.True(Pump(Function() Log.Contains("display ready"), 10000))
    End Sub

    Public ReadOnly Property Log As String
        Get
            SyncLock Lines
                Return Lines.ToString()
            End SyncLock
        End Get
    End Property

    Public Sub Dispose() Implements IDisposable.Dispose
        Process.Start("kill", "-TERM " & Socat.Id).WaitForExit()
        Socat.WaitForExit()
    End Sub
End Class
