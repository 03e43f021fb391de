Imports System.IO
Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' Runs a test's body on a thread of its own that stands as the program's UI thread, with a fresh
' System.ini, and closes what the test left open.
Module UI
    Public ReadOnly Dir As String = AppDomain.CurrentDomain.BaseDirectory

    Public Sub Run(ByVal body As Action, Optional ByVal rows As String = "")
        ' The program reads System.ini beside the test host; here it is the one beside the tests.
        SySpath = Path.Combine(Dir, "System.ini")
        File.WriteAllText(SySpath, "[System]" & vbLf & "Language=English" & vbLf & "LED_8_Groups=3" & vbLf & "LED_8_ZLong=4" & vbLf & "Password=888888" & vbLf & rows)
        LED_RGB_R_Type = "R"
        LED_8_Mode_New = 0
        strDataS = ""
        Dim failure As Exception = Nothing
        Dim t As New Thread(Sub()
                                Try
                                    body()
                                Catch ex As Exception
                                    failure = ex
                                Finally
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        f.Close()
                                    Next
                                End Try
                            End Sub)
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        t.Join()
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    ' Lets the forms handle their messages until done() holds or ms pass.
    Public Function Pump(ByVal done As Func(Of Boolean), Optional ByVal ms As Integer = 3000) As Boolean
        Dim sw As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew()
        Do
            Application.DoEvents()
            If done() Then Return True
            Thread.Sleep(5)
        Loop While sw.ElapsedMilliseconds < ms
        Return False
    End Function

    ' The default MainForm, shown as the program shows it.
    Public Function Main() As MainForm
        Dim f As MainForm = MiniLED_Display升级软件.My.Forms.MainForm
        f.Show()
        Pump(Function() False, 100)
        Return f
    End Function

    Public Function Row(ByVal f As MainForm, ByVal n As Integer) As Control
        Return f.FPanel1.Controls(n - 1)
    End Function

    Public Function Box(ByVal f As MainForm, ByVal n As Integer) As RichTextBox
        Return Row(f, n).Controls("TxT1")
    End Function

    ' Raises a control's event as Windows Forms does, through its protected On... method.
    Public Sub Raise(ByVal c As Control, ByVal name As String, ByVal e As EventArgs)
        GetType(Control).GetMethod("On" & name, BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {e.GetType()}, Nothing).Invoke(c, {e})
    End Sub

    Public Function ColourAt(ByVal box As RichTextBox, ByVal i As Integer) As Color
        box.SelectionStart = i
        box.SelectionLength = 1
        Return box.SelectionColor
    End Function

    ' The preview's pixel at (x, y) as red, green and blue.
    Public Function Pixel(ByVal f As MainForm, ByVal n As Integer, ByVal x As Integer, ByVal y As Integer) As Integer()
        Dim c As Color = CType(CType(Row(f, n).Controls("Pli"), PictureBox).Image, Bitmap).GetPixel(x, y)
        Return {c.R, c.G, c.B}
    End Function
End Module
