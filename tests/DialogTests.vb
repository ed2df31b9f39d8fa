''' <summary>Jobs 6-10: the dialogs of Demo's Device menu and the thread helpers.</summary>
Public Class DialogTests
    Public Sub New()
        ' Each test starts from the sensor opened on udisk with no password file.
        ResetSensor()
    End Sub

    <Fact>
    Public Sub OpenDevice_ListsPortsAndProbesAgainOnlyOnOpen()
        ' ZAZ_LINK is usb before the dialog opens, so any change of the flag from the 2 that
        ' ResetSensor's udisk probe left shows that the dialog probed again.
        Environment.SetEnvironmentVariable("ZAZ_LINK", "usb")
        ' DataBaseSize is zeroed so that 1000 after Open can only come from the new probe.
        init_form.DataBaseSize = 0
        Ui(Sub() Main.Label4.Text = "before")
        Dim dialog = OpenDialog(Of Form_com)(Main.OpenDeviceToolStripMenuItem)
        ' The combo may list a name twice, so Distinct is applied before comparing with the
        ' system's ports in order.
        Assert.Equal(IO.Ports.SerialPort.GetPortNames(), Ui(Function() dialog.ComboBoxPortName.Items.Cast(Of String)().Distinct().ToArray()))
        ' Button2 closes the dialog without probing: the label keeps "before" and the flag stays
        ' 2.
        Ui(Sub() dialog.Button2.PerformClick())
        WaitForDialogToClose()
        Assert.Equal("before", LabelText())
        Assert.Equal(2, init_form.bcomusb_flag)

        dialog = OpenDialog(Of Form_com)(Main.OpenDeviceToolStripMenuItem)
        ' Button1 probes on the usb link set above, giving the ready label, flag 0 and the
        ' sensor's DataBaseSize of 1000.
        Ui(Sub() dialog.Button1.PerformClick())
        WaitForDialogToClose()
        Assert.Equal("Finger Sensor Ready", LabelText())
        Assert.Equal(0, init_form.bcomusb_flag)
        Assert.Equal(1000, init_form.DataBaseSize)
    End Sub

    <Fact>
    Public Sub OpenDevice_KeepsTheFailureWhenNoSensorAnswers()
        ' ZAZ_DEVICE points at a folder the tests never create, so no sensor answers. Finally
        ' points it back, so later tests find the sensor again.
        Environment.SetEnvironmentVariable("ZAZ_DEVICE", Path.Combine(SensorFolder, "unplugged"))
        Try
            Dim dialog = OpenDialog(Of Form_com)(Main.OpenDeviceToolStripMenuItem)
            Ui(Sub() dialog.Button1.PerformClick())
            WaitForDialogToClose()
            Assert.StartsWith("Open the equipment failure", LabelText())
        Finally
            Environment.SetEnvironmentVariable("ZAZ_DEVICE", SensorFolder)
        End Try
    End Sub

    <Fact>
    Public Sub CollectSamples_SavesNumberedImages()
        Dim folder = Path.Combine(SensorFolder, "samples")
        Directory.CreateDirectory(folder)
        PutFinger(AddressOf Slant)
        Dim dialog = OpenDialog(Of Finger_DB)(Main.CollectSamplesToolStripMenuItem)
        ' The dialog shows an image as soon as it opens and offers the startup folder as the place
        ' to save.
        Assert.NotNull(Ui(Function() dialog.PictureBox1.Image))
        Assert.Equal(Application.StartupPath, Ui(Function() dialog.TextBox2.Text))
        Ui(Sub()
               ' TextBox1 is the number of images and img_num_lx the next file number. A run of 3
               ' from 000000 writes 000000.bmp to 000002.bmp and leaves the counter at 000003.
               dialog.TextBox1.Text = "3"
               dialog.TextBox2.Text = folder
               dialog.img_num_lx.Text = "000000"
               dialog.Button_caiji_lx.PerformClick()
           End Sub)
        WaitUntil(Function() Ui(Function() dialog.img_num_lx.Text) = "000003", "three images")
        WaitForWorker(dialog, "thread1")
        ' Button_caiji takes a single image, saved as 000003.bmp, and moves the counter to 000004.
        Ui(Sub() dialog.Button_caiji.PerformClick())
        WaitUntil(Function() Ui(Function() dialog.img_num_lx.Text) = "000004", "one more image")
        WaitForWorker(dialog, "thread1")
        ' A count of 0 takes one image and stops.
        Ui(Sub()
               dialog.TextBox1.Text = "0"
               dialog.Button_caiji_lx.PerformClick()
           End Sub)
        WaitForWorker(dialog, "thread1")
        ' Three continuous images, one single image and one from the zero count make five files,
        ' numbered with six digits.
        Assert.Equal({"000000.bmp", "000001.bmp", "000002.bmp", "000003.bmp", "000004.bmp"}, Directory.GetFiles(folder).Select(Function(f) Path.GetFileName(f)).OrderBy(Function(f) f))
        ' Skip(1078) drops the 54-byte header and 1024-byte palette that WritePrint writes, so
        ' only the pixel data of the first saved image must equal finger.bmp's.
        Assert.Equal(File.ReadAllBytes(Path.Combine(SensorFolder, "finger.bmp")).Skip(1078), File.ReadAllBytes(Path.Combine(folder, "000000.bmp")).Skip(1078))
        Ui(Sub() dialog.Button_quit.PerformClick())
        WaitForDialogToClose()
    End Sub

    <Fact>
    Public Sub CollectSamples_CancelStopsTheCapture()
        Dim folder = Path.Combine(SensorFolder, "cancelled")
        Directory.CreateDirectory(folder)
        ' With no finger on the sensor the capture waits. Button_caiji turning disabled marks that
        ' it has started.
        PutFinger(Nothing)
        Dim dialog = OpenDialog(Of Finger_DB)(Main.CollectSamplesToolStripMenuItem)
        Ui(Sub()
               dialog.TextBox2.Text = folder
               dialog.Button_caiji_lx.PerformClick()
           End Sub)
        WaitUntil(Function() Not Ui(Function() dialog.Button_caiji.Enabled), "the capture to start")
        Ui(Sub() dialog.Button_cancel_lx.PerformClick())
        ' Cancel gives Button_caiji back at once, without waiting for the worker.
        Assert.True(Ui(Function() dialog.Button_caiji.Enabled))
        PutFinger(AddressOf Slant)
        ' A finger put on after cancelling still yields no file within this pause, so the capture
        ' has stopped rather than merely waiting.
        Thread.Sleep(300)
        Assert.Empty(Directory.GetFiles(folder))
        Ui(Sub() dialog.Button_quit.PerformClick())
        WaitForDialogToClose()
    End Sub

    <Fact>
    Public Sub Notepad_WritesAndReadsAPage()
        Dim dialog = OpenDialog(Of padtext)(Main.NotepadToolStripMenuItem)
        Ui(Sub()
               ' TextBox1 chooses the page, 3 here, and TextBox2 holds the bytes as hex pairs;
               ' Button3 writes and Button1 reads.
               dialog.TextBox1.Text = "3"
               dialog.TextBox2.Text = "01 02 0A FF"
               dialog.Button3.PerformClick()
           End Sub)
        Assert.Equal("status：write success", Ui(Function() dialog.Label4.Text))
        Ui(Sub() dialog.Button1.PerformClick())
        ' A read shows 32 bytes, each as two hex digits and a space: the four written bytes, then
        ' 28 zeros for the rest of the page.
        Assert.Equal("01 02 0A FF " & String.Concat(Enumerable.Repeat("00 ", 28)), Ui(Function() dialog.TextBox2.Text))
        Assert.Equal("status：read success", Ui(Function() dialog.Label4.Text))

        ' What the read shows, with its final space, writes back whole.
        Ui(Sub()
               ' 32 pairs ending in a space, exactly as a read shows them, are accepted and read
               ' back unchanged.
               dialog.TextBox2.Text = "FF " & String.Concat(Enumerable.Repeat("11 ", 31))
               dialog.Button3.PerformClick()
               dialog.Button1.PerformClick()
           End Sub)
        Assert.Equal("FF " & String.Concat(Enumerable.Repeat("11 ", 31)), Ui(Function() dialog.TextBox2.Text))
        Ui(Sub() dialog.Button2.PerformClick())
        WaitForDialogToClose()
    End Sub

    <Fact>
    Public Sub Notepad_RefusesBadPagesAndPairs()
        Dim dialog = OpenDialog(Of padtext)(Main.NotepadToolStripMenuItem)
        Dim format = "Input format error,please re-enter!" & vbNewLine & "format: 00 FF (please each filled hexadecimal number 00~FF)"
        ' Each byte must be two hex digits separated by one space. A single digit, a double space
        ' or a non-hex letter each brings the format message.
        For Each pairs In {"1 2", "01  02", "01 G2"}
            Ui(Sub() dialog.TextBox2.Text = pairs)
            Assert.Equal(format, MessageOf(Sub() dialog.Button3.PerformClick()))
        Next
        ' 33 well-formed pairs are refused with a message of their own, since a page holds 32
        ' bytes.
        Ui(Sub() dialog.TextBox2.Text = String.Join(" ", Enumerable.Repeat("01", 33)))
        Assert.Equal("input data > 32bytes，please redify", MessageOf(Sub() dialog.Button3.PerformClick()))

        Ui(Sub() dialog.TextBox1.Text = "16")
        ' Page 16 is outside 0 to 15 and refused on read.
        Assert.Equal("Please enter an integer between 0-15", MessageOf(Sub() dialog.Button1.PerformClick()))
        WaitForDialogToClose()
        WaitForDialogToClose()

        dialog = OpenDialog(Of padtext)(Main.NotepadToolStripMenuItem)
        ' An empty page number is refused the same way on write.
        Ui(Sub() dialog.TextBox1.Text = "")
        Assert.Equal("Please enter an integer between 0-15", MessageOf(Sub() dialog.Button3.PerformClick()))
        WaitForDialogToClose()
    End Sub

    <Fact>
    Public Sub UserAddress_KeepsAnAddressFrom0To1000()
        Dim dialog = OpenDialog(Of useradd)(Main.UserAddressToolStripMenuItem)
        Ui(Sub()
               dialog.TextBox1.Text = "1"
               ' Address 1 is in range: it is stored in form_fingeradd_addr, form_fingeradd_flag
               ' is set and the dialog closes.
               dialog.Button1.PerformClick()
           End Sub)
        Assert.Equal(1, init_form.form_fingeradd_addr)
        Assert.True(init_form.form_fingeradd_flag)
        WaitForDialogToClose()

        dialog = OpenDialog(Of useradd)(Main.UserAddressToolStripMenuItem)
        ' Reopening the dialog shows the address stored before.
        Assert.Equal("1", Ui(Function() dialog.TextBox1.Text))
        ' 1001 is above 1000 and "abc" is not a number. Each keeps the dialog open, leaves the
        ' flag false and leaves the stored address at 1.
        For Each address In {"1001", "abc"}
            Ui(Sub()
                   dialog.TextBox1.Text = address
                   dialog.Button1.PerformClick()
               End Sub)
            Assert.True(Ui(Function() dialog.Visible))
            Assert.False(init_form.form_fingeradd_flag)
        Next
        Assert.Equal(1, init_form.form_fingeradd_addr)
        Ui(Sub() dialog.Button2.PerformClick())
        WaitForDialogToClose()
    End Sub

    <Fact>
    Public Sub ComboHelper_SetsTextAndStateOnTheControlsThread()
        ' The combo is created on the form's thread and added to Main, so it has a handle. The
        ' helper is then called from the test thread, and the results are read back through Ui.
        Dim combo = Ui(Function()
                           Dim c As New ComboBox
                           Main.Controls.Add(c)
                           Return c
                       End Function)
        Dim helper As New thread_combox_my
        helper.label_msg_send(combo, "COM3", False)
        Assert.Equal("COM3", Ui(Function() combo.Text))
        Assert.False(Ui(Function() combo.Enabled))
        Ui(Sub() Main.Controls.Remove(combo))
    End Sub

    <Fact>
    Public Sub ListHelper_ResetsAddsTheColumnAndRows()
        Dim list = Ui(Function()
                          Dim l As New ListView
                          l.Columns.Add("old")
                          l.Items.Add("old")
                          Main.Controls.Add(l)
                          Return l
                      End Function)
        Dim helper As New thread_list_my
        ' Mode 1 removes columns and rows and sets Details view. Mode 2 adds the Address column
        ' and mode 3 adds a row with the given text; where no text is used, Nothing is passed.
        helper.listview_msg_send(list, Nothing, 1)
        Assert.Equal(0, Ui(Function() list.Columns.Count + list.Items.Count))
        Assert.Equal(View.Details, Ui(Function() list.View))
        helper.listview_msg_send(list, Nothing, 2)
        helper.listview_msg_send(list, "12", 3)
        Assert.Equal("Address", Ui(Function() list.Columns(0).Text))
        Assert.Equal("12", Ui(Function() list.Items(0).Text))
        ' The list is removed so Main keeps only its own controls for the following tests.
        Ui(Sub() Main.Controls.Remove(list))
    End Sub
End Class
