<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' The program started once for all tests as its users start it, through its own Main, with the
''' sensor stand-in on a folder of its own. Its forms live on the program's thread; tests reach
''' them through Invoke, as a user's clicks would.
''' </summary>
Public Module Program
    Public ReadOnly SensorFolder As String = Path.Combine(Path.GetTempPath(), "elmefen-tests-" & Process.GetCurrentProcess().Id)
    Private demoForm As Demo
    Private startText As String

    Public ReadOnly Property Main As Demo
        Get
            If demoForm Is Nothing Then
                Directory.CreateDirectory(SensorFolder)
                Environment.SetEnvironmentVariable("ZAZ_DEVICE", SensorFolder)
                Environment.SetEnvironmentVariable("ZAZ_LINK", "udisk")
                Dim starter As New Thread(Sub() ElmeFen.My.MyApplication.Main(New String() {}))
                starter.IsBackground = True
                starter.SetApartmentState(ApartmentState.STA)
                starter.Start()
                WaitUntil(Function()
                              demoForm = Application.OpenForms.OfType(Of Demo)().FirstOrDefault()
                              Return demoForm IsNot Nothing AndAlso demoForm.IsHandleCreated
                          End Function, "Demo to open")
                WaitUntil(Function()
                              startText = Ui(Function() demoForm.Label4.Text)
                              Return startText <> "Label4"
                          End Function, "Demo_Load to probe the sensor")
            End If
            Return demoForm
        End Get
    End Property

    ''' <summary>Label4's text as Demo_Load left it.</summary>
    Public ReadOnly Property LabelAtStart As String
        Get
            Dim form = Main
            Return startText
        End Get
    End Property

    Public Function Ui(Of T)(read As Func(Of T)) As T
        Return Main.Invoke(read)
    End Function

    Public Sub Ui(action As Action)
        Main.Invoke(action)
    End Sub

    Public Sub WaitUntil(condition As Func(Of Boolean), what As String)
        Dim deadline = DateTime.Now.AddSeconds(15)
        While Not condition()
            If DateTime.Now > deadline Then Throw New TimeoutException("Waited for " & what)
            Thread.Sleep(20)
        End While
    End Sub

    Public Function LabelText() As String
        Return Ui(Function() Main.Label4.Text)
    End Function

    Private dialogClick As IAsyncResult

    ''' <summary>Clicks a menu item of Demo and returns the dialog it opened modally.</summary>
    Public Function OpenDialog(Of T As Form)(item As ToolStripMenuItem) As T
        dialogClick = Main.BeginInvoke(New Action(AddressOf item.PerformClick))
        Dim dialog As T = Nothing
        WaitUntil(Function()
                      dialog = Ui(Function() Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible))
                      Return dialog IsNot Nothing
                  End Function, GetType(T).Name & " to open")
        Return dialog
    End Function

    ''' <summary>Waits until the dialog has closed and the menu item's click has run to its end.</summary>
    Public Sub WaitForDialogToClose()
        WaitUntil(Function() dialogClick.IsCompleted, "the dialog to close")
    End Sub

    ''' <summary>Runs a click that ends in a MsgBox, closes the box and returns its text.</summary>
    Public Function MessageOf(click As Action) As String
        Dim clicked = Main.BeginInvoke(click)
        Dim box As Form = Nothing
        WaitUntil(Function()
                      box = Ui(Function() Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible))
                      Return box IsNot Nothing
                  End Function, "a message box")
        Dim text = box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(box)
        Ui(Sub() box.Close())
        WaitUntil(Function() clicked.IsCompleted, "the click to end")
        Ui(Sub() box.Dispose())
        Return text
    End Function

    ''' <summary>Waits until a form's worker thread, which ends itself by Abort, has ended.</summary>
    Public Sub WaitForWorker(form As Form, name As String)
        Dim worker = form.GetType().GetField(name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
        WaitUntil(Function() Not CType(worker.GetValue(form), Thread).IsAlive, name & " to end")
    End Sub

    ''' <summary>
    ''' Writes a 256 x 288 8-bit grayscale BMP, as the sensor keeps prints, into its folder. It is
    ''' moved in whole, so the sensor never reads half a print.
    ''' </summary>
    Public Sub WritePrint(name As String, shade As Func(Of Integer, Integer, Double))
        Dim target = Path.Combine(SensorFolder, name)
        Using w As New BinaryWriter(File.Create(target & ".new"))
            w.Write(New Byte() {66, 77}) : w.Write(1078 + 73728) : w.Write(0) : w.Write(1078)
            w.Write(40) : w.Write(256) : w.Write(288) : w.Write(CShort(1)) : w.Write(CShort(8))
            w.Write(0) : w.Write(73728) : w.Write(0) : w.Write(0) : w.Write(256) : w.Write(0)
            For i = 0 To 255
                w.Write(New Byte() {i, i, i, 0})
            Next
            For y = 287 To 0 Step -1
                For x = 0 To 255
                    w.Write(CByte(shade(x, y)))
                Next
            Next
        End Using
        File.Delete(target)
        File.Move(target & ".new", target)
    End Sub

    Public Function Rings(x As Integer, y As Integer) As Double
        Return 128 + 100 * Math.Sin(Math.Sqrt((x - 128) ^ 2 + (y - 144) ^ 2) / 3)
    End Function

    Public Function Slant(x As Integer, y As Integer) As Double
        Return 128 + 100 * Math.Sin((x * 0.88 + y * 0.48) / 3)
    End Function

    Public Function Blank(x As Integer, y As Integer) As Double
        Return 200
    End Function

    ''' <summary>Takes the finger off the sensor, or puts one on it.</summary>
    Public Sub PutFinger(shade As Func(Of Integer, Integer, Double))
        File.Delete(Path.Combine(SensorFolder, "finger.bmp"))
        If shade IsNot Nothing Then WritePrint("finger.bmp", shade)
    End Sub

    ''' <summary>Starts the program if need be, and opens the sensor on driverless USB with its password.</summary>
    Public Sub ResetSensor()
        Dim started = Main
        File.Delete(Path.Combine(SensorFolder, "password"))
        Reopen("udisk")
    End Sub

    ''' <summary>Probes the sensor again on the given link, as Demo does at its start.</summary>
    Public Sub Reopen(link As String)
        Environment.SetEnvironmentVariable("ZAZ_LINK", link)
        Ui(Sub() Main.open_Device())
    End Sub
End Module
