''' <summary>
''' Lists the rows of the trust table (ID, time, path) in the list view when the form loads. When it
''' closes, it rebuilds the main form's trusted-file list from the same table, so deletions made
''' here show there. The context menu opens a selected entry's file in a viewer or deletes the
''' selected entries. Errors in every handler are swallowed silently.
''' </summary>
Public Class 信任文件

    ''' <summary>
    ''' Shared by all instances; entries are weak references, so the list does not keep a closed
    ''' form from being collected.
    ''' </summary>
    Private Shared dataForms As New ArrayList()
    Public Sub New()
        '将新建的窗体添加到ArrayList中
        dataForms.Add(New WeakReference(Me))
        '初始化窗体的控件
        InitializeComponent()
    End Sub

    Private Sub 信任文件_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Try
            ' The column order fixes the sub-item indexes used below: 0 is ID, 1 is time, 2 is
            ' path.
            Dim data As DataTable = 读取数据库("select ID,time,path from trust")
            Me.ListView_信任文件.Items.Clear()
            If data.Rows.Count > 0 Then
                For Each rows As DataRow In data.Rows
                    Dim item = New ListViewItem
                    With item
                        .Text = rows("ID")
                        .SubItems.Add(rows("time"))
                        .SubItems.Add(rows("path"))
                    End With
                    Me.ListView_信任文件.Items.Add(item)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub 信任文件_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles MyBase.FormClosing
        Try
            ' Only the path column is copied into the main form's list box.
            Dim data = 读取数据库("select * from trust")
            Form1.ListBox_信任文件.Items.Clear()
            If data.Rows.Count > 0 Then
                For Each rows As DataRow In data.Rows
                    Form1.ListBox_信任文件.Items.Add(rows("path"))
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub 查看源码ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 查看源码ToolStripMenuItem.Click
        Try
            ' With nothing selected, SelectedItems(0) throws, and the catch means no dialog opens.
            Dim 当前路径 = Me.ListView_信任文件.SelectedItems(0).SubItems(2).Text
            ' For "a→b(文件被修改)", the text after the first arrow is taken ("b(文件被修改)"), then the
            ' marker is stripped, giving "b". An arrow at index 0 is not split.
            If 当前路径.LastIndexOf("→") > 0 Then
                Dim s() As String = 当前路径.Split("→"c)
                当前路径 = s(1)
            End If
            Dim path = 当前路径.Replace("(文件被修改)", "")
            Dim form = New 查看内容
            form.路径地址 = path
            form.ShowDialog()
        Catch ex As Exception
        End Try
    End Sub

    Private Sub 删除该信任ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 删除该信任ToolStripMenuItem.Click
        Try
            ' Only the first selection's ID is checked for empty; a non-numeric ID makes CLng
            ' throw, ending the loop.
            Dim id = Me.ListView_信任文件.SelectedItems(0).SubItems(0).Text
            If id <> "" Then
                ' Every selected row leaves the table, as it leaves the list.
                For Each item As ListViewItem In Me.ListView_信任文件.SelectedItems
                    执行数据库("delete from trust where ID=" & CLng(item.Text))
                    Me.ListView_信任文件.Items.Remove(item)
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
