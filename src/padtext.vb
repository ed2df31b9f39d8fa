' Reads and writes the 32-byte pages, numbered 0 to 15, of a notepad on the device opened as
' hHandle(0). Button1 reads the page named in TextBox1 and shows it in TextBox2 as space-separated
' two-digit hex. Button3 parses TextBox2 in that same format back into bytes and writes them to
' the page. Both handlers check the page number first, and language 0 selects the Chinese text
' while any other value selects the English.
Imports System.Text.RegularExpressions
Public Class padtext

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Dim status As Integer = 2
        Dim temp As Integer
        Dim data(0 To 31) As Byte
        ' The notepad has pages 0 to 15. An out-of-range or non-numeric page shows a message and
        ' closes the whole form.
        If (Not IsNumeric(TextBox1.Text) OrElse TextBox1.Text < 0 OrElse TextBox1.Text > 15) Then
            If language = 0 Then
                MsgBox("请输入0-15之间的整数")
            Else
                MsgBox("Please enter an integer between 0-15")
            End If
            Close()
            Exit Sub
        End If
        temp = Val(TextBox1.Text)
        status = APIt.ZAZReadInfo(hHandle(0), APIt.DevAddr, temp, data)
        ' Both boxes are cleared before the status check, so a failed read leaves them empty and
        ' shows no message.
        TextBox2.Text = ""
        Label4.Text = ""
        If (status <> APIt.ZAZ_OK) Then
            Exit Sub
        Else
            Dim i As Integer
            For i = 0 To 31
                ' Format with "x" gives no leading zero, so values up to &HF get one here: 10
                ' becomes "0A " and 200 becomes "C8 ", each byte followed by a space.
                If (data(i) <= &HF) Then
                    TextBox2.Text = TextBox2.Text & "0"
                End If
                TextBox2.Text = TextBox2.Text & UCase(Format(data(i), "x")) & " "
            Next
            If language = 0 Then
                Label4.Text = "状态：读取成功"
            Else
                Label4.Text = "status：read success"
            End If
        End If


    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        TextBox2.Text = ""
        Close()
    End Sub

    Private Sub padtext_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBox1.Text = 0
        TextBox2.Text = ""

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Dim status As Integer = 2
        Dim str As String
        Dim tempStr() As String
        Dim iLen As Integer
        Dim intvalue() As Integer
        Dim high_nibble As Integer
        Dim low_nibble As Integer
        ' A new array is all zeros, so page bytes past the last entered pair go out as 0.
        Dim data(0 To 32) As Byte
        Dim rule_str As New Regex("[A-Fa-f0-9]+$")
        If (Not IsNumeric(TextBox1.Text) OrElse TextBox1.Text < 0 OrElse TextBox1.Text > 15) Then
            If language = 0 Then
                MsgBox("请输入0-15之间的整数")

            Else
                MsgBox("Please enter an integer between 0-15")

            End If

            Close()
            Exit Sub
        End If


        ' Splitting on single spaces means a double space gives an empty token, which fails the
        ' hex check below. iLen counts the pairs, leaving out the empty token after a final space.
        tempStr = Split(TextBox2.Text, " ")
        ' For "00 FF" the tokens are "00" and "FF", UBound is 1, and the non-empty last token
        ' raises iLen to 2; for "00 FF " UBound is 2 and iLen stays 2.
        iLen = UBound(tempStr)
        If tempStr(iLen) <> "" Then iLen = iLen + 1


        If iLen > 32 Then
            If language = 0 Then
                MsgBox("输入数据超过32bytes，请修正")

            Else
                MsgBox("input data > 32bytes，please redify")

            End If
            Exit Sub
        Else
            ReDim intvalue(0 To iLen)
            Dim m As System.Text.RegularExpressions.Match
            Dim h As Integer
            For h = 0 To iLen - 1
                ' A token longer than two characters, or one whose first or second character is
                ' missing or not a hex digit, jumps to theend_2, so nothing is written unless
                ' every token parses.
                If tempStr(h).Length <= 2 Then

                    LSet(tempStr(h), 2)
                    str = Mid(tempStr(h), 1, 1)
                    m = rule_str.Match(str)
                    If (m.Success = False) Then

                        GoTo theend_2
                    Else
                        ' The first character is the high nibble: for "3C", '3' gives 3 × 16 = 48
                        ' and 'C' adds 12, so the byte is 60.
                        high_nibble = asc_to_hex(Asc(str)) * 16
                    End If

                    str = Mid(tempStr(h), 2, 1)
                    m = rule_str.Match(str)
                    If (m.Success = False) Then
                        GoTo theend_2
                    Else
                        low_nibble = asc_to_hex(Asc(str))
                    End If


                    intvalue(h) = high_nibble + low_nibble


                    data(h) = CByte(intvalue(h))
                Else
                    GoTo theend_2
                End If
            Next

            ' Reached only after all iLen tokens parse; the label is cleared first, so a failed
            ' write leaves it empty.
            status = APIt.ZAZWriteInfo(hHandle(0), APIt.DevAddr, Val(TextBox1.Text), data)
            Label4.Text = ""
            If (status <> APIt.ZAZ_OK) Then
                Exit Sub
            Else
                If language = 0 Then
                    Label4.Text = "状态：写入成功"
                Else
                    Label4.Text = "status：write success"
                End If
                Exit Sub
            End If

theend_2:
            If language = 0 Then
                MsgBox("输入格式错误，请重新输入！" & vbNewLine & "格式为：00 FF (每个16进制之间用一个空格隔开)")
            Else
                MsgBox("Input format error,please re-enter!" & vbNewLine & "format: 00 FF (please each filled hexadecimal number 00~FF)")
            End If

        End If


    End Sub
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    'ASC码 转 16进制数
    '''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
    Private Function asc_to_hex(ByVal data As Integer) As Integer
        ' Maps an ASCII code to its hex digit value: '0'-'9' (48-57) subtract 48, 'A'-'F' (65-70)
        ' subtract 55, and 'a'-'f' (97-102) subtract 87, so 'c' (99) gives 12; any other code
        ' gives 0.
        If (data > &H2F And data < &H3A) Then
            data = data - &H30
        ElseIf (data > 64 And data < 71) Then
            data = data - 55
        ElseIf (data > 96 And data < 103) Then
            data = data - 87
        Else
            data = 0
        End If
        Return data
    End Function
End Class
