' Captures fingerprint images from a device on a background thread and saves each one as a
' numbered BMP file in a chosen folder. The capture buttons set my_count and start thread1, which
' runs get_img. get_img disables the capture and folder buttons and waits for a finger. It then
' reads the image into a buffer, draws it through the picture box handle, and writes it under the
' number shown in img_num_lx. It then moves that number on by one. Every control change from the
' worker goes through Control.Invoke with the two delegates.
Imports System.Threading

Public Class Finger_DB
    'Declare private variables
    Private my_handle As Long
    Private my_path() As Char
    Private my_count As Integer

    ''' <summary>
    ''' A Thread object can be started only once, so the capture handlers catch the failed Start and
    ''' replace thread1 with a new Thread on get_img.
    ''' </summary>
    Private thread1 As New Thread(AddressOf get_img)
    ''' <summary>
    ''' These delegates are passed to Control.Invoke so the worker thread's text and Enabled changes
    ''' run on the UI thread that owns the controls.
    ''' </summary>
    Private thread_wt_textbox As New textbox_msg(AddressOf Updatatextboxstring)
    Private thread_wt_button As New buttton_en(AddressOf Upstatusbutton)

    Private Delegate Sub textbox_msg(ByVal Target As System.Windows.Forms.TextBox, ByVal Text As String)
    Private Delegate Sub buttton_en(ByVal Target As Button, ByVal Enable As Boolean)

    Private Sub Finger_DB_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        thread1.Abort()
        button_status(True)
    End Sub

    Private Sub Finger_DB_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        thread1.Abort()
        button_status(True)
    End Sub

    Private Sub Finger_DB_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox2.Text = Application.StartupPath
        PictureBox1.Image = Image.FromFile(Application.StartupPath & "/logo.bmp")
        ' The worker passes this window handle to ZAZShowFingerData so each captured image is
        ' drawn into PictureBox1.
        my_handle = PictureBox1.Handle
        my_path = TextBox2.Text
    End Sub

    Private Sub Button_caiji_lx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_caiji_lx.Click
        lxflag = 0
        PictureBox1.Image = Image.FromFile(Application.StartupPath & "/logo.bmp")
        ' Val returns 0 for empty or non-numeric text, but get_img loops Do…Loop While, so at
        ' least one image is still captured.
        my_count = Val(TextBox1.Text)
        '调用线程成员函数开始采集指纹图像

        Try
            thread1.Start()
        Catch ex As Exception
            thread1 = New Thread(AddressOf get_img)
            thread1.Start()
        End Try
    End Sub

    ''' <summary>
    ''' get_img runs on thread1; the number of images taken comes from my_count, which the caller
    ''' must set before starting the thread.
    ''' </summary>
    Public Sub get_img(ByVal lxflag As Boolean)
        Dim i As Integer : i = ZAZ_NO_FINGER : Dim iLength As Integer
        Dim my_imgb(73727) As Byte
        button_status(False)

        Do
            Dim imgnummsg As String
            ' The status is reset on each pass so the poll below waits for a new finger before
            ' every capture.
            i = ZAZ_NO_FINGER
            '获取指纹图像
            While (i = ZAZ_NO_FINGER) 'there is no finger
                i = ZAZGetImage(hHandle(0), DevAddr)  'hHandle(0)---first usb
                Thread.Sleep(1)
            End While
            '读取指纹图像
            i = ZAZUpImage(hHandle(0), DevAddr, my_imgb, iLength)
            '显示指纹图像
            i = ZAZShowFingerData(my_handle, my_imgb)
            '保存指纹图像
            imgnummsg = Val(img_num_lx.Text)
            ' The number is zero-padded to six digits, so "42" becomes "000042" and the file is
            ' saved as 000042.bmp.
            imgnummsg = imgnummsg.Trim.PadLeft(6, "0")

            my_path = TextBox2.Text
            my_path = New String(my_path) & "\" & imgnummsg & ".bmp"

            ZAZImgData2BMP(my_imgb, my_path)

            ' VB adds the string as a number, so "000042" + 1 gives 43, which is stored back as
            ' text and padded to "000043".
            imgnummsg = imgnummsg + 1
            imgnummsg = imgnummsg.Trim.PadLeft(6, "0")
            ' The next pass reads img_num_lx again, so the advanced number must already be written
            ' there.
            textbox_msg_sz(imgnummsg)
            Thread.Sleep(200)
            ' The count drops after each saved image, and the loop stops when it reaches 0.
            my_count = my_count - 1
        Loop While my_count > 0
        button_status(True)
        thread1.Abort()

    End Sub

    Private Sub Buttonselect_lj_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Buttonselect_lj.Click
        '选择指纹库样本的保存路径
        Dim dlg As New FolderBrowserDialog
        dlg.Description = "请选择一个文件夹"
        dlg.RootFolder = Environment.SpecialFolder.MyComputer
        dlg.SelectedPath = Application.StartupPath
        If dlg.ShowDialog() = Windows.Forms.DialogResult.OK Then
            TextBox2.Text = dlg.SelectedPath
            my_path = TextBox2.Text
        End If
    End Sub

    Private Sub Button_cancel_lx_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_cancel_lx.Click
        button_status(True)
        thread1.Abort()
    End Sub
    '用委托的方式进行更新
    Private Sub Updatatextboxstring(ByVal Target As System.Windows.Forms.TextBox, ByVal Text As String)
        Target.Text = Text
    End Sub

    Private Sub textbox_msg_sz(ByVal tt As String)
        ' Invoke blocks until the UI thread has set the text.
        img_num_lx.Invoke(thread_wt_textbox, New Object() {img_num_lx, tt})
    End Sub

    '用委托的方式进行更新
    Private Sub Upstatusbutton(ByVal Target As Button, ByVal Enable As Boolean)
        Target.Enabled = Enable
    End Sub

    ''' <summary>
    ''' Button_cancel and Button_cancel_lx are left alone, so they stay usable while the capture
    ''' runs.
    ''' </summary>
    Private Sub button_status(ByVal tt As Boolean)
        button_status_sz(Button_caiji, tt)
        button_status_sz(Button_caiji_lx, tt)
        button_status_sz(Buttonselect_lj, tt)
    End Sub
    Private Sub button_status_sz(ByVal button_name As Button, ByVal temp As Boolean)
        button_name.Invoke(thread_wt_button, button_name, temp)
    End Sub

    Private Sub Button_cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_cancel.Click
        button_status(True)
        thread1.Abort()
    End Sub

    Private Sub Button_quit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_quit.Click
        button_status(True)
        thread1.Abort()
        Me.Close()
    End Sub

    Private Sub Button_caiji_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_caiji.Click
        lxflag = 0
        PictureBox1.Image = Image.FromFile(Application.StartupPath & "/logo.bmp")
        ' The single-capture button always takes exactly one image.
        my_count = 1

        Try
            thread1.Start()
        Catch ex As Exception
            thread1 = New Thread(AddressOf get_img)
            thread1.Start()
        End Try
    End Sub
End Class
