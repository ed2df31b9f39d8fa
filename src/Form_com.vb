' Lists the computer's serial ports in a combo box and preselects the first one. It stores the
' number of ports found in the shared init_form.com_count. Button1 sets init_form.bcomusb_flag to
' -1 before closing, while Button2 closes without changing it.
Imports System
Public Class Form_com
  Public SerialPort1 As New System.IO.Ports.SerialPort()
 
  Private Sub Form_com_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
 
    Dim comboport As String()
    comboport = System.IO.Ports.SerialPort.GetPortNames()
    ' The count is reset before the loop, so reopening the form does not add to an earlier total.
    init_form.com_count = 0 '串口数目
    Dim port As String
    For Each port In comboport
      Me.ComboBoxPortName.Items.Add(port)
      init_form.com_count = init_form.com_count + 1
    Next port
    ' If no ports are found, the combo box text is left unchanged.
    If Me.ComboBoxPortName.Items.Count > 0 Then
      Me.ComboBoxPortName.Text = CStr(Me.ComboBoxPortName.Items(0))
    End If
 
    Label2.Text = "软件会先搜索USB和UDISK设备" & vbCrLf & "然后搜索串口 " & vbCrLf & "需要先设置串口号"
  End Sub

  Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
    init_form.bcomusb_flag = -1
    Me.Close()
  End Sub

  Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
    Me.Close()
  End Sub
End Class
