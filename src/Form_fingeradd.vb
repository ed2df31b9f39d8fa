''' <summary>
''' Dialog that edits the shared init_form.form_fingeradd_addr. Loading shows that value and clears
''' form_fingeradd_flag. OK stores the number parsed by Val, where "12abc" gives 12 and "abc" gives
''' 0, and sets the flag. Cancel leaves the flag False.
''' </summary>
Public Class Form_fingeradd

 
  Private Sub OK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK.Click
    init_form.form_fingeradd_flag = True
    init_form.form_fingeradd_addr = CInt(Val(TextBox1.Text))
    Me.Close()
  End Sub

  Private Sub Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel.Click
    init_form.form_fingeradd_flag = False
    Me.Close()
  End Sub

  Private Sub Form_fingeradd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    init_form.form_fingeradd_flag = False
    TextBox1.Text = CStr(init_form.form_fingeradd_addr)
  End Sub
End Class
