Public Class useradd

    Private Sub useradd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = form_fingeradd_addr
    End Sub

    ''' <summary>
    ''' The flag stays True only for addresses 0 to 1000, which also closes the form. Out of range
    ''' or not a number, the form stays open with the flag False.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        form_fingeradd_flag = True
        If (Not IsNumeric(TextBox1.Text) OrElse TextBox1.Text < 0 OrElse TextBox1.Text > 1000) Then
            form_fingeradd_flag = False
        Else
            ' Only a number gets here, so Val reads it whole: " 12 " is stored as 12.
            form_fingeradd_addr = Val(TextBox1.Text)
            Close()
        End If

    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        form_fingeradd_flag = False
        Close()
    End Sub
End Class
