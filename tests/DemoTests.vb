''' <summary>Jobs 1-4: the login window, as the program opens it.</summary>
Public Class DemoTests
    ''' <summary>
    ''' The label shows this text after any failed probe. Below, that happens both when the serial
    ''' link is given ":99" and when the stored password file holds other bytes.
    ''' </summary>
    Private Const Failure = "Open the equipment failure, please check the communication port and hardware equipment and password"

    Public Sub New()
        ' Each test starts from the sensor opened on the udisk link with no password file. A link,
        ' password or flag left by an earlier test therefore does not carry over.
        ResetSensor()
    End Sub

    <Fact>
    Public Sub Start_OpensTheSensor()
        ' LabelAtStart is Label4's text as Demo_Load left it when the program first started,
        ' before any test reopened the sensor.
        Assert.Equal("Finger Sensor Ready", LabelAtStart)
    End Sub

    <Fact>
    Public Sub Probe_TakesTheLinkThatOpensAndConfirmsThePassword()
        ' Reopen sets ZAZ_LINK and calls open_Device on the form's thread, so the label and
        ' bcomusb_flag reflect that one probe: 0 after usb and 2 after udisk.
        Reopen("usb")
        Assert.Equal("Finger Sensor Ready", LabelText())
        Assert.Equal(0, init_form.bcomusb_flag)

        Reopen("udisk")
        Assert.Equal(2, init_form.bcomusb_flag)

        ' The serial link uses the number ending the last port name the system lists. For example,
        ' "COM7" gives "7" and the link "com7:12", which opens and sets the flag to 1.
        Dim port = Text.RegularExpressions.Regex.Match(IO.Ports.SerialPort.GetPortNames().Last(), "\d+$").Value
        Reopen("com" & port & ":12")
        Assert.StartsWith("Open device Usart Success!", LabelText())
        Assert.Equal(1, init_form.bcomusb_flag)

        Reopen("com" & port & ":99")
        Assert.Equal(Failure, LabelText())
        Assert.Equal(255, init_form.bcomusb_flag)

        ' Other bytes in the password file make the udisk probe, which succeeded above, fail.
        ' ResetSensor deletes the file before the next test.
        File.WriteAllBytes(Path.Combine(SensorFolder, "password"), New Byte() {1, 2, 3, 4})
        Reopen("udisk")
        Assert.Equal(Failure, LabelText())
    End Sub

    <Fact>
    Public Sub Verify_FindsTheEnrolledFinger()
        ' The enrolled page1.bmp and the finger on the sensor are both drawn with Rings, so the
        ' scan matches ID 1.
        WritePrint("page1.bmp", AddressOf Rings)
        PutFinger(AddressOf Rings)
        ' bioid is set to -1 first, so the assertion below shows the scan itself wrote the ID.
        init_form.bioid = -1
        Ui(Sub() Main.Button3.PerformClick())
        WaitUntil(Function() LabelText().StartsWith("Finger found! FingerID=1"), "the finger to be found")
        Assert.Equal(1, init_form.bioid)
        ' Button3 is checked only after the thread4 worker has ended, since the scan is still
        ' running until then.
        WaitForWorker(Main, "thread4")
        Assert.True(Ui(Function() Main.Button3.Enabled))

        ' With language 0 the match is kept and the scan ends as well.
        init_form.language = 0
        ' Finally puts language back to 1, so a failed assertion does not leave the other tests
        ' reading the label in another language.
        Try
            init_form.bioid = -1
            Ui(Sub() Main.Button3.PerformClick())
            WaitForWorker(Main, "thread4")
            Assert.StartsWith("找到相同手指！", LabelText())
            Assert.Equal(1, init_form.bioid)
        Finally
            init_form.language = 1
        End Try
    End Sub

    <Fact>
    Public Sub Verify_KeepsScanningUntilTheFingerIsKnown()
        WritePrint("page1.bmp", AddressOf Rings)
        ' The finger differs from the enrolled print, so the scan reports no match and keeps going
        ' with Button3 disabled. Putting the matching finger on later ends it with ID 1.
        PutFinger(AddressOf Slant)
        Ui(Sub() Main.Button3.PerformClick())
        WaitUntil(Function() LabelText() = "Not find same finger！", "the finger not to be found")
        Assert.False(Ui(Function() Main.Button3.Enabled))
        PutFinger(AddressOf Rings)
        WaitUntil(Function() LabelText().StartsWith("Finger found! FingerID=1"), "the next scan to find it")
        WaitForWorker(Main, "thread4")
    End Sub

    <Fact>
    Public Sub Verify_ShowsASensorErrorAndGivesTheButtonsBack()
        ' A uniform image makes the sensor report ZAZ_LITTLE_FEATURE, whose text ZAZErr2Str puts
        ' on the label. Once the worker ends, both Button1 and Button3 are enabled again.
        PutFinger(AddressOf Blank)
        Ui(Sub() Main.Button3.PerformClick())
        WaitUntil(Function() LabelText() = APIt.ZAZErr2Str(APIt.ZAZ_LITTLE_FEATURE), "the sensor's error")
        WaitForWorker(Main, "thread4")
        Assert.True(Ui(Function() Main.Button1.Enabled AndAlso Main.Button3.Enabled))
    End Sub

    ''' <summary>
    ''' The first row has finger 1 and the right password but an empty user name, and still asks for
    ''' both. Finger -1 asks for the finger, a wrong password is refused, and finger 2 is an invalid
    ''' user even with the right name and password.
    ''' </summary>
    <Theory>
    <InlineData("", "admin@123", 1, "Please enter Username and Password")>
    <InlineData("admin", "admin@123", -1, "Please verify Your Finger")>
    <InlineData("admin", "admin@123", 1, "Login Success!!!")>
    <InlineData("admin", "admin123", 1, "Username Or Password incorrect!")>
    <InlineData("admin", "admin@123", 2, "Invalid User!")>
    Public Sub Login_ChecksNamePasswordAndFinger(user As String, password As String, finger As Integer, message As String)
        Ui(Sub()
               Main.TextBox1.Text = user
               Main.TextBox2.Text = password
           End Sub)
        ' bioid is set directly as the finger last matched, so the login needs no scan.
        init_form.bioid = finger
        ' MessageOf clicks through BeginInvoke, waits for the message box, reads its text and
        ' closes it, so the modal box never blocks the test thread.
        Assert.Equal(message, MessageOf(Sub() Main.Button1.PerformClick()))
    End Sub

    <Fact>
    Public Sub PictureClick_TakesOneImage()
        init_form.lxflag = False
        PutFinger(Nothing)
        ' OnClick is protected, so it is called through reflection on the form's thread, which
        ' raises Click as a user's click would.
        Ui(Sub() Main.PictureBox1.GetType().GetMethod("OnClick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Main.PictureBox1, New Object() {EventArgs.Empty}))
        WaitUntil(Function() LabelText() = "Please put your finger to sensor!", "the prompt")
        PutFinger(AddressOf Slant)
        WaitUntil(Function() LabelText().StartsWith("Success! Get image used "), "the image")
        WaitForWorker(Main, "thread1")
        ' Imgarray holds 256 bytes per row with row 0 first, so pixel (7, 287) is at 287 * 256 + 7
        ' = 73479. WritePrint stores rows bottom-up, so these checks require the image to come
        ' back in top-down order.
        Assert.Equal(CByte(Slant(5, 0)), init_form.Imgarray(5))
        Assert.Equal(CByte(Slant(7, 287)), init_form.Imgarray(287 * 256 + 7))
    End Sub
End Class
