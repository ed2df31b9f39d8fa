' Updates a ListView from any thread by passing a code and a value through Invoke to
' Upda_listview, which runs on the control's own thread. Code 1 clears the list and sets up a
' details view with grid lines and full-row selection. Code 2 adds an Address column, and code 3
' adds one row holding the given text; any other code does nothing.
Imports System.Windows.Forms

Public Class thread_list_my
    Private thread_listview As New listview_msg(AddressOf Upda_listview)

    Private Delegate Sub listview_msg(ByVal Target As ListView, ByVal Text As Object, ByVal summary As Int16)
    Private Sub Upda_listview(ByVal Target As ListView, ByVal Text As Object, ByVal summary As Int16)
        If summary = 1 Then
            initview_handle(Target)
        ElseIf summary = 2 Then
            listview_lie(Target)
        ElseIf summary = 3 Then
            initview_hang(Target, Text)

        End If
    End Sub
    Public Sub listview_msg_send(ByVal listview_name As System.Windows.Forms.ListView, ByVal temp As Object, ByVal summary As Int16)
        listview_name.Invoke(thread_listview, listview_name, temp, summary)


    End Sub
    'listview初始化///////////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub initview_handle(ByVal Target As ListView)
        ' Clear drops columns as well as items, so code 1 must come before code 2 and before any
        ' code 3 rows.
        Target.Clear()
        Target.View = View.Details
        Target.LabelEdit = False
        Target.AllowColumnReorder = True
        Target.CheckBoxes = False
        Target.FullRowSelect = True
        Target.GridLines = True
        Target.Sorting = SortOrder.None
    End Sub
    '11. listview 列///////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub listview_lie(ByVal Target As ListView)
        Target.Columns.Add("Address", 150, HorizontalAlignment.Left)
    End Sub
    'listview 行///////////////////////////////////////////////////////////////////////////////////////////////////////
    Private Sub initview_hang(ByVal Target As ListView, ByVal item_add As String)
        Dim lvi1 As New ListViewItem(item_add)
        Target.Items.AddRange(New ListViewItem() {lvi1})

    End Sub
End Class
