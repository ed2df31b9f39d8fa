''' <summary>
''' Sets a ComboBox's text and enabled state from any thread: label_msg_send passes the values
''' through Invoke, so Upda_combox runs on the thread that owns the control.
''' </summary>
Public Class thread_combox_my
    Private thread_combox As New combox_msg(AddressOf Upda_combox)
    Private Delegate Sub combox_msg(ByVal Target As ComboBox, ByVal Text As String, ByVal stuas As Boolean)

    Private Sub Upda_combox(ByVal Target As ComboBox, ByVal Text As String, ByVal stuas As Boolean)
        Target.Text = Text
        Target.Enabled = stuas

    End Sub
    Public Sub label_msg_send(ByVal combox_name As System.Windows.Forms.ComboBox, ByVal temp As String, ByVal stuas As Boolean)

        combox_name.Invoke(thread_combox, combox_name, temp, stuas)

    End Sub
End Class
