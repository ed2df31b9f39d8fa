' Drives a fingerprint sensor through the APIt calls from a login form. It opens a link to the
' sensor, reads its information page, captures images and searches the sensor's stored templates,
' then checks typed credentials from App.config together with the matched finger ID. Loading the
' form opens the device and, when a link is up, reads the database size that the later search uses
' as its range. Capture and search each run on their own background thread and reach the form only
' through Invoke on Label4 and the buttons. State is shared through init_form fields: the handle,
' the link flag, lxflag for repeated runs, bioid for the last match and the captured image.
Imports System.IO.Ports
Public Class Demo
    ''' <summary>
    ''' A Thread object can be started only once, and starting one that has already run throws. The
    ''' click handlers catch that and build a fresh thread before starting again. The form-closing
    ''' handler aborts whichever instances these fields hold at that moment.
    ''' </summary>
    Dim thread1 As New System.Threading.Thread(AddressOf get_img)
    Dim thread4 As New System.Threading.Thread(AddressOf search_finger)
    ''' <summary>
    ''' These delegate instances are handed to Control.Invoke, so the worker threads change label
    ''' text and button state on the UI thread that owns those controls.
    ''' </summary>
    Dim thread_wt_label As New label_msg(AddressOf Uplabelstring)
    Dim thread_wt_button As New buttton_en(AddressOf Upstatusbutton)

    ''' <summary>
    ''' Finds a working link by trying driver USB, then driverless USB, then every serial port, and
    ''' stops at the first attempt whose open and password check both succeed. Each failed check
    ''' closes the handle again before the next try, so at most one link is left open. The outcome
    ''' is left in init_form.bcomusb_flag and shown on Label4.
    ''' </summary>
    Public Sub open_Device()
        Dim x As Integer = 255
        Dim bpasswd(0 To 3) As Char
        Dim text As String
        Dim com_num_i As Integer
        Dim all_serial_name() As String
        Dim i As Integer

        Try
            ' Any link opened earlier is closed first, so reopening from the menu starts from a
            ' closed handle. A failure here only shows a message box, and the search goes on.
            APIt.ZAZCloseDeviceEx(init_form.hHandle(0))
        Catch ex As Exception
            MsgBox("Failed to close")
        End Try
        ' 255 means no link, and it stays that way unless a password check below succeeds.
        init_form.bcomusb_flag = 255
        Try
            x = APIt.ZAZOpenDeviceEx(init_form.hHandle, APIt.DEVICE_USB, 0, 0, 2, 0)
            If (x = APIt.ZAZ_OK) Then
                ' bpasswd is passed as declared and is never filled in here. A link only counts
                ' once this check returns ZAZ_OK; otherwise the handle is closed and the next kind
                ' of link is tried.
                x = APIt.ZAZVfyPwd(init_form.hHandle(0), APIt.DevAddr, bpasswd)
                If (x = APIt.ZAZ_OK) Then
                    init_form.bcomusb_flag = APIt.DEVICE_USB
                    ' Jumps past the driverless and serial attempts straight to the message step.
                    GoTo open_end
                Else
                    APIt.ZAZCloseDeviceEx(init_form.hHandle(0))
                End If
            End If
        Catch ex As Exception
        End Try

        ' Unlike the driver USB attempt, this one has no Try, so an exception from these calls
        ' leaves the method.
        x = APIt.ZAZOpenDeviceEx(init_form.hHandle, APIt.DEVICE_UDisk, 0, 0, 2, 0)
        If (x = APIt.ZAZ_OK) Then
            x = APIt.ZAZVfyPwd(init_form.hHandle(0), APIt.DevAddr, bpasswd)
            If (x = APIt.ZAZ_OK) Then
                init_form.bcomusb_flag = APIt.DEVICE_UDisk
                GoTo open_end
            Else
                APIt.ZAZCloseDeviceEx(init_form.hHandle(0))
            End If
        End If

        all_serial_name = SerialPort.GetPortNames()
        For i = 0 To all_serial_name.Length - 1
            ' The port number is taken from the digits that end the port name, so COM12 gives 12.
            ' Ports are tried from the end of the GetPortNames list backwards.
            com_num_i = System.Text.RegularExpressions.Regex.Match(all_serial_name(all_serial_name.Length - 1 - i), "\d+$").Value
            ' com_num keeps the last port tried, so after a serial success it names the open port.
            init_form.com_num = com_num_i
            ' Each port is tried with five settings of this argument, in the fixed order 6, 1, 4,
            ' 2, 12. The first one that passes verification ends the port loop through Exit For.
            x = APIt.ZAZOpenDeviceEx(init_form.hHandle, APIt.DEVICE_COM, com_num_i, 6, 2, 0)
            If (x = APIt.ZAZ_OK) Then
                x = APIt.ZAZVfyPwd(init_form.hHandle(0), APIt.DevAddr, bpasswd)
                If (x = APIt.ZAZ_OK) Then
                    init_form.bcomusb_flag = APIt.DEVICE_COM
                    Exit For
                Else
                    APIt.ZAZCloseDeviceEx(init_form.hHandle(0))
                End If
            End If
            x = APIt.ZAZOpenDeviceEx(init_form.hHandle, APIt.DEVICE_COM, com_num_i, 1, 2, 0)
            If (x = APIt.ZAZ_OK) Then
                x = APIt.ZAZVfyPwd(init_form.hHandle(0), APIt.DevAddr, bpasswd)
                If (x = APIt.ZAZ_OK) Then
                    init_form.bcomusb_flag = APIt.DEVICE_COM
                    Exit For
                Else
                    APIt.ZAZCloseDeviceEx(init_form.hHandle(0))
                End If
            End If
            x = APIt.ZAZOpenDeviceEx(init_form.hHandle, APIt.DEVICE_COM, com_num_i, 4, 2, 0)
            If (x = APIt.ZAZ_OK) Then
                x = APIt.ZAZVfyPwd(init_form.hHandle(0), APIt.DevAddr, bpasswd)
                If (x = APIt.ZAZ_OK) Then
                    init_form.bcomusb_flag = APIt.DEVICE_COM
                    Exit For
                Else
                    APIt.ZAZCloseDeviceEx(init_form.hHandle(0))
                End If
            End If
            x = APIt.ZAZOpenDeviceEx(init_form.hHandle, APIt.DEVICE_COM, com_num_i, 2, 2, 0)
            If (x = APIt.ZAZ_OK) Then
                x = APIt.ZAZVfyPwd(init_form.hHandle(0), APIt.DevAddr, bpasswd)
                If (x = APIt.ZAZ_OK) Then
                    init_form.bcomusb_flag = APIt.DEVICE_COM
                    Exit For
                Else
                    APIt.ZAZCloseDeviceEx(init_form.hHandle(0))
                End If
            End If
            x = APIt.ZAZOpenDeviceEx(init_form.hHandle, APIt.DEVICE_COM, com_num_i, 12, 2, 0)
            If (x = APIt.ZAZ_OK) Then
                x = APIt.ZAZVfyPwd(init_form.hHandle(0), APIt.DevAddr, bpasswd)
                If (x = APIt.ZAZ_OK) Then
                    init_form.bcomusb_flag = APIt.DEVICE_COM
                    Exit For
                Else
                    APIt.ZAZCloseDeviceEx(init_form.hHandle(0))
                End If
            End If
            ' Reached only when all five settings failed on this port, so the flag reads as no
            ' link before the next port is tried. If every port fails, the flag ends as 255 and
            ' the failure text is shown.
            init_form.bcomusb_flag = 255
        Next
open_end:
        ' With language 0 each link kind has its own message. Otherwise both USB kinds show the
        ' same ready text, and only serial reports the sensor type.
        If (init_form.bcomusb_flag = APIt.DEVICE_USB) Then
            If (init_form.language = 0) Then
                text = "打开有驱USB通信成功!" + ChrW(&H221A) + ControlChars.NewLine + "传感器类型:" + init_form.finger_type
            Else
                text = "Finger Sensor Ready"
            End If
        ElseIf (init_form.bcomusb_flag = APIt.DEVICE_UDisk) Then
            If (init_form.language = 0) Then
                text = "打开无驱USB通信成功!" + ChrW(&H221A) + ControlChars.NewLine + "传感器类型:" + init_form.finger_type
            Else
                text = "Finger Sensor Ready"
            End If
        ElseIf (init_form.bcomusb_flag = APIt.DEVICE_COM) Then
            If (init_form.language = 0) Then
                text = "打开以串口通信成功!" + ChrW(&H221A) + ControlChars.NewLine + "传感器类型:" + init_form.finger_type
            Else
                text = "Open device Usart Success!" + ChrW(&H221A) + ControlChars.NewLine + "Sensor Type:" + init_form.finger_type
            End If
        Else
            If (init_form.language = 0) Then
                text = "打开设备失败,请检查通信端口和硬件设备及密码"
            Else
                text = "Open the equipment failure, please check the communication port and hardware equipment and password"
            End If
            label_msg_sz(text)
        End If
        label_msg_sz(text)
    End Sub
    ''' <summary>
    ''' Starts continuous capture on thread1, which keeps capturing for as long as init_form.lxflag
    ''' stays True.
    ''' </summary>
    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Try
            thread1.Start()
        Catch
            thread1 = New System.Threading.Thread(AddressOf get_img)
            thread1.Start()
        End Try
    End Sub
    ''' <summary>
    ''' Centres the form, opens a link and then reads the information page, whose database size the
    ''' search needs before it runs.
    ''' </summary>
    Private Sub Demo_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.CenterToParent()
        open_Device()
        ' Device details are read whenever a link opened: 0 driver USB, 1 serial, 2 driverless USB.
        If init_form.bcomusb_flag >= 0 And init_form.bcomusb_flag <= 2 Then
            showhandinformation()
        End If
    End Sub

    ''' <summary>
    ''' End stops the whole application, not only this form.
    ''' </summary>
    Private Sub ZAZDemo_FormClosed(sender As Object, e As FormClosedEventArgs) Handles MyBase.FormClosed
        End
    End Sub
    Private Sub Demo_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' Clears lxflag and aborts both workers before End stops the application.
        init_form.lxflag = False
        thread1.Abort()
        thread4.Abort()
        End
    End Sub

    ''' <summary>
    ''' The delegate signatures match Uplabelstring and Upstatusbutton, which the Invoke calls run.
    ''' </summary>
    Private Delegate Sub label_msg(ByVal Target As Label, ByVal Text As String)
    Private Delegate Sub buttton_en(ByVal Target As Button, ByVal Enable As Boolean)

#Region "Get_Image"
    ''' <summary>
    ''' Captures fingerprints repeatedly until init_form.lxflag is False. On each pass it polls for
    ''' a finger, uploads the 256 by 288 image, draws it through img_handle and stores it in
    ''' init_form.Imgarray with imghaveflag set. Any device error shows its text and ends the
    ''' thread.
    ''' </summary>
    Public Sub get_img(lxflag As Boolean)
        Dim x As Integer = APIt.ZAZ_NO_FINGER
        Dim time As Long = 0
        Dim bmp_data(0 To 73727) As Byte '256*288
        Dim bit As Integer
        Do
            x = APIt.ZAZ_NO_FINGER
            Dim text As String = "Please put your finger to sensor!"
            label_msg_sz(text)
            While (x = APIt.ZAZ_NO_FINGER)
                ' Only the millisecond part of the clock is used, so a wrap past a second is
                ' patched by adding 1000. For example, a start of 950 and an end of 30 give -920,
                ' which becomes 80.
                time = DateTime.Now.Millisecond
                x = APIt.ZAZGetImage(init_form.hHandle(0), APIt.DevAddr)
                time = DateTime.Now.Millisecond - time
                If time < 0 Then
                    time = time + 1000
                End If
                ' The 10 ms pause keeps polling from spinning the CPU while no finger is present.
                Threading.Thread.Sleep(10)
            End While

            ' Any result other than ZAZ_NO_FINGER ends the poll, so only errors remain here. Abort
            ' called on the running thread ends it at this point.
            If (x <> APIt.ZAZ_OK) Then
                text = APIt.ZAZErr2Str(x)
                label_msg_sz(text)
                thread1.Abort()
                Exit Do
            End If
            text = "Finger Data transfering...!"
            label_msg_sz(text)
            x = APIt.ZAZUpImage(init_form.hHandle(0), APIt.DevAddr, bmp_data, bit)
            If (x <> APIt.ZAZ_OK) Then
                text = APIt.ZAZErr2Str(x)
                label_msg_sz(text)
                thread1.Abort()
                Exit Do
            End If

            x = APIt.ZAZShowFingerData(init_form.img_handle, bmp_data)
            If (x <> APIt.ZAZ_OK) Then
                text = APIt.ZAZErr2Str(x)
                label_msg_sz(text)
                thread1.Abort()
                Exit Do
            End If
            ' time holds only the duration of the last poll, the one that saw the finger.
            text = "Success! Get image used " & time & "mS ...!"
            label_msg_sz(text)
            init_form.Imgarray = bmp_data
            init_form.imghaveflag = True
            ' lxflag is read once per pass, so clearing it elsewhere stops capture after the
            ' current image. Otherwise the loop waits 100 ms and asks for a finger again.
            If init_form.lxflag = False Then
                thread1.Abort()
                Exit Do
            End If
            Threading.Thread.Sleep(100)
        Loop
    End Sub

    Private Sub Uplabelstring(ByVal Target As Label, ByVal Text As String)
        Target.Text = Text
    End Sub
    Private Sub label_msg_sz(ByVal tt As String)
        ' Invoke blocks the worker until the UI thread has set Label4, so messages appear in the
        ' order they were sent.
        Label4.Invoke(thread_wt_label, Label4, tt)
    End Sub
#End Region

#Region "Serach_finger"
    ''' <summary>
    ''' Identifies a finger against the sensor's stored templates. It polls for an image, optionally
    ''' uploads and draws it, turns it into features in CHAR_BUFFER_A and searches from page 0
    ''' across DataBaseSize templates. bioid stays -1 until a match is found, and Button1_Click
    ''' relies on that.
    ''' </summary>
    Public Sub search_finger()
        Dim x As Integer = APIt.ZAZ_NO_FINGER
        Dim bmp_data(0 To 73727) As Byte
        Dim score As Integer
        Dim bit As Integer
        Dim text As String
        Dim time As Long = 0
        Dim fingerid As Integer = 0

        init_form.bioid = -1

        Do
            If init_form.language = 0 Then
                text = "请将手指平放在传感器上！"
            Else
                text = "Please place your finger on sensor！"
            End If
            ' The buttons stay disabled while searching, and every exit path calls
            ' button_status(True) to enable them again.
            button_status(False)
            button_status_sz(Button3, False)
            label_msg_sz(text)
            x = APIt.ZAZ_NO_FINGER
            While x = APIt.ZAZ_NO_FINGER
                x = APIt.ZAZGetImage(init_form.hHandle(0), APIt.DevAddr)
                Threading.Thread.Sleep(10)
            End While
            If (x = APIt.ZAZ_OK) Then
                ' The image is uploaded only when form_display_img is set. Feature extraction
                ' below does not take bmp_data as an argument.
                If init_form.form_display_img = True Then
                    x = APIt.ZAZUpImage(init_form.hHandle(0), APIt.DevAddr, bmp_data, bit)
                    If (x <> APIt.ZAZ_OK) Then
                        GoTo search_error
                    End If
                    If init_form.language = 0 Then
                        text = "图像录入成功！" + ControlChars.NewLine + "正在上传...!"
                    Else
                        text = "Success！" + ControlChars.NewLine + "Image transfering...!"
                    End If
                    label_msg_sz(text)
                    x = APIt.ZAZShowFingerData(init_form.img_handle, bmp_data)
                    If (x <> APIt.ZAZ_OK) Then
                        GoTo search_error
                    End If
                    Threading.Thread.Sleep(10)
                End If

                x = APIt.ZAZGenChar(init_form.hHandle(0), APIt.DevAddr, APIt.CHAR_BUFFER_A)
                If (x = APIt.ZAZ_OK) Then
                    If init_form.language = 0 Then
                        text = "图像录入成功,搜索中…… "
                    Else
                        text = "Success to enroll,Searching……"
                    End If
                    label_msg_sz(text)
                    Threading.Thread.Sleep(10)
                    time = DateTime.Now.Millisecond
                    ' The range comes from DataBaseSize, so showhandinformation must have run
                    ' first.
                    x = APIt.ZAZHighSpeedSearch(init_form.hHandle(0), APIt.DevAddr, APIt.CHAR_BUFFER_A, 0, init_form.DataBaseSize, fingerid, score)
                    time = DateTime.Now.Millisecond - time
                    If time < 0 Then
                        time = time + 1000
                    End If
                    If (x = APIt.ZAZ_OK) Then
                        If init_form.language = 0 Then
                            text = "找到相同手指！" & ChrW(&H221A) & "FingerID=" & fingerid & ControlChars.NewLine & "用时: " & time & "毫秒" & ControlChars.NewLine & "得分:" & score
                            ' With language 0 the match is stored and lxflag cleared, so the loop
                            ' ends below once the match is shown.
                            init_form.bioid = fingerid
                            init_form.lxflag = False
                        Else
                            ' Outside language 0, a match ends the thread at once, with bioid
                            ' holding the found ID.
                            text = "Finger found! FingerID=" & fingerid & ControlChars.NewLine
                            init_form.Imgarray = bmp_data
                            init_form.imghaveflag = True
                            init_form.bioid = fingerid

                            label_msg_sz(text)
                            button_status(True)
                            thread4.Abort()
                            Exit Sub
                        End If
                        label_msg_sz(text)
                        x = APIt.ZAZSetledsound(init_form.hHandle(0), APIt.DevAddr, 0, &HFE, &HFE, &H80, 8)
                    Else
                        If init_form.language = 0 Then
                            text = "没有找到相同的手指！" & ControlChars.NewLine & "用时: " & time & "毫秒"
                        Else
                            text = "Not find same finger！"
                        End If
                        label_msg_sz(text)
                        x = APIt.ZAZSetledsound(init_form.hHandle(0), APIt.DevAddr, &HAA, 0, &HAA, &H80, 8)
                    End If
                    ' After a miss, lxflag is still True from Button3_Click, so the search repeats
                    ' after 500 ms. It keeps going until a finger matches or the flag is cleared
                    ' elsewhere.
                    If init_form.lxflag = False Then
                        Exit Do
                    End If
                    Threading.Thread.Sleep(500)
                Else
                    GoTo search_error
                End If
            Else
' This is the shared exit for capture, upload, display and feature errors. It shows the device
' error text, re-enables the buttons and ends the thread.
search_error:
                text = APIt.ZAZErr2Str(x)
                label_msg_sz(text)
                x = APIt.ZAZSetledsound(init_form.hHandle(0), APIt.DevAddr, &HAA, 0, &HAA, &H80, 8)
                button_status(True)
                thread4.Abort()
                Exit Sub
            End If

        Loop
        ' Reached through Exit Do, either after a language 0 match or after a miss once lxflag has
        ' been cleared.
        button_status(True)
        thread4.Abort()
        Exit Sub
    End Sub

    Private Sub Upstatusbutton(ByVal Target As Button, ByVal Enable As Boolean)
        Target.Enabled = Enable
    End Sub
    ''' <summary>
    ''' Sets both buttons and always clears imghaveflag, whether it is enabling or disabling them.
    ''' </summary>
    Private Sub button_status(ByVal tt As Boolean)
        button_status_sz(Button1, tt)
        button_status_sz(Button3, tt)
        init_form.imghaveflag = False
    End Sub
    Private Sub button_status_sz(ByVal button_name As Object, ByVal temp As Boolean)
        ' button_name is typed Object, so this Invoke call is late-bound and needs Option Strict
        ' Off.
        button_name.Invoke(thread_wt_button, button_name, temp)
    End Sub
#End Region

#Region "CMD_Demo"
    ''' <summary>
    ''' Reads the sensor's information page and unpacks fields stored at fixed offsets as two bytes
    ''' each, high byte first.
    ''' </summary>
    Private Sub showhandinformation()
        Dim nRet As Integer = 255
        Dim buffer(512) As Byte
        Dim temp As String

        nRet = APIt.ZAZReadInfPage(init_form.hHandle(0), APIt.DevAddr, buffer)
        If (nRet <> APIt.ZAZ_OK) Then
            temp = APIt.ZAZErr2Str(nRet)
            label_msg_sz(temp)
        Else
            ' Bytes 4 and 5 give the template capacity that the search uses as its range. For
            ' example, 0x01 and 0x2C give 1*256+44 = 300.
            init_form.DataBaseSize = buffer(4) * 256 + buffer(5)
            temp = init_form.handiofo_temp1 & init_form.DataBaseSize & ControlChars.NewLine

            temp = temp + init_form.handiofo_temp2 & buffer(6) * 256 + buffer(7) & ControlChars.NewLine

            ' Hex drops leading zeros, so a byte of 0x05 shows as 5 in this run of four bytes.
            temp = temp + init_form.handiofo_temp3 + Hex(buffer(8)) + Hex(buffer(9)) + _
            Hex(buffer(10)) + Hex(buffer(11)) & ControlChars.NewLine
            ' The packet size field is an exponent: a value of 2 gives 2^2*32 = 128 bytes.
            Dim packetsize As Integer = buffer(12) * 256 + buffer(13)
            temp = temp + "数据包大小：" + (Math.Pow(2, packetsize) * 32).ToString & ControlChars.NewLine
            ' The baud field is a multiple of 9600: a value of 6 gives 57600.
            Dim BaudSet As Integer = buffer(14) * 256 + buffer(15)
            temp = temp + "波特率：" + (BaudSet * 9600).ToString & ControlChars.NewLine

            ' Bytes 28 to 35 and 36 to 43 are each shown as eight characters, and bytes 44 to 50
            ' as seven.
            temp = temp + init_form.handiofo_temp4 + Chr(buffer(28)) + Chr(buffer(29)) + Chr(buffer(30)) + Chr(buffer(31)) + _
              Chr(buffer(32)) + Chr(buffer(33)) + Chr(buffer(34)) + Chr(buffer(35)) & ControlChars.NewLine

            temp = temp + init_form.handiofo_temp5 + Chr(buffer(36)) + Chr(buffer(37)) + Chr(buffer(38)) + Chr(buffer(39)) + _
              Chr(buffer(40)) + Chr(buffer(41)) + Chr(buffer(42)) + Chr(buffer(43)) & ControlChars.NewLine

            temp = temp + init_form.handiofo_temp6 + Chr(buffer(44)) + Chr(buffer(45)) + Chr(buffer(46)) + Chr(buffer(47)) + _
              Chr(buffer(48)) + Chr(buffer(49)) + Chr(buffer(50))

            ' The same fields are also stored on init_form: level from bytes 6 and 7, the packet
            ' size as text with Bytes appended, and the baud rate as a number.
            init_form.level = buffer(6) * 256 + buffer(7)
            init_form.SPackSize = (Math.Pow(2, buffer(12) * 256 + buffer(13)) * 32).ToString + "Bytes"
            init_form.SBaud = (buffer(14) * 256 + buffer(15)) * 9600
        End If
    End Sub
#End Region

#Region "Create DataBase"
    ''' <summary>
    ''' With correct credentials but a bioid of 3, both the third and fourth tests are false, so the
    ''' message is Invalid User!
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim username As String
        Dim password As String
        username = TextBox1.Text
        password = TextBox2.Text
        ' Checks run in order: empty fields, then a missing finger match, then credentials
        ' together with finger ID 1. The account is the Username and Password of App.config.
        If username.Length = 0 Or password.Length = 0 Then
            MsgBox("Please enter Username and Password")
        ElseIf init_form.bioid = -1 Then
            MsgBox("Please verify Your Finger")
        ElseIf username = ConfigurationManager.AppSettings("Username") And password = ConfigurationManager.AppSettings("Password") And init_form.bioid = 1 Then
            MsgBox("Login Success!!!")
        ElseIf username <> ConfigurationManager.AppSettings("Username") Or password <> ConfigurationManager.AppSettings("Password") Then
            MsgBox("Username Or Password incorrect!")
        Else
            MsgBox("Invalid User!")
        End If


    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' lxflag is set before the start, so a miss makes the search retry rather than end.
        init_form.lxflag = True
        Try
            thread4.Start()
        Catch
            thread4 = New System.Threading.Thread(AddressOf search_finger)
            thread4.Start()
        End Try
    End Sub

#End Region

#Region "Menu"
    Private Sub OpenDeviceToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenDeviceToolStripMenuItem.Click
        ' ShowDialog blocks until Form_com closes, so the flag is read after the user's choice.
        Form_com.ShowDialog()
        ' Form_com's open button sets the flag to -1; its cancel leaves it as it was.
        If init_form.bcomusb_flag = -1 Then
            ' Rerunning the load handler reopens a link and rereads the information page.
            Demo_Load(sender, e)
        End If
    End Sub

    Private Sub CollectSamplesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CollectSamplesToolStripMenuItem.Click
        ' Each menu item opens its form modally and waits for it to close.
        Finger_DB.ShowDialog()
    End Sub

    Private Sub NotepadToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NotepadToolStripMenuItem.Click
        padtext.ShowDialog()
    End Sub

    Private Sub UserAddressToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UserAddressToolStripMenuItem.Click
        useradd.ShowDialog()
    End Sub
#End Region

End Class
