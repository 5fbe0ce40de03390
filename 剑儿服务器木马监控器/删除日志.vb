''' <summary>
''' Deletes operation-log rows dated before a chosen day, one pass per ticked action-type checkbox.
''' The Load handler sets the picker to seven days back and turns off cross-thread checks. The click
''' handler validates the date and the selections, shows the busy image, and starts a thread running
''' 操作. 操作 reads the controls directly, issues the deletes, then hides the image, reports completion
''' and closes the form.
''' </summary>
Public Class 删除日志

    Private Sub 删除日志_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            DateTimePicker1.Value = Now.AddDays(-7)
            ' With this off, 操作 can read and change controls from its worker thread without an
            ' exception being thrown.
            CheckForIllegalCrossThreadCalls = False
        Catch ex As Exception

        End Try


    End Sub

    Private Sub Button确定删除_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button确定删除.Click
        Try
            If DateTimePicker1.Checked = False Then
                MsgBox("请选择时间！")
                Exit Sub
            End If
            ' Only days strictly before today pass, because any time today compares at or above
            ' Now.Date.
            If DateTimePicker1.Value >= Now.Date Then
                MsgBox("请选择当天之前的数据！")
                Exit Sub
            End If
            If CheckBox新建文件.Checked = False And CheckBox重命名.Checked = False And CheckBox删除文件.Checked = False And CheckBox发现木马特征.Checked = False And CheckBox编辑文件.Checked = False Then
                MsgBox("请选择需要删除的选项！")
                Exit Sub
            End If
            PictureBox1.Visible = True
            Dim ns As New System.Threading.Thread(AddressOf 操作)
            ns.Start()

        Catch ex As Exception

        End Try


    End Sub
    Public Sub 操作()
        Dim sql As String = ""
        Dim time As Date = DateTimePicker1.Value
        Dim xinwenben As String = ""
        ' Only year, month and day go into the Access date literal, so the cutoff is midnight at
        ' the start of the picked day.
        xinwenben = time.Year & "年" & time.Month & "月" & time.Day
        sql = sql + "时间<#" & xinwenben & "#"
        If CheckBox新建文件.Checked = True Then
            ' Each ticked type gets its own DELETE and a three-second pause, so a run with three
            ' boxes ticked takes at least nine seconds.
            accessdb.执行数据库("Delete from 操作日志表 where " & sql & " And 操作类型='新建文件'")
            System.Threading.Thread.Sleep(3000)
        End If
        If CheckBox重命名.Checked = True Then
            accessdb.执行数据库("Delete from 操作日志表 where " & sql & " And 操作类型='重命名'")
            System.Threading.Thread.Sleep(3000)
        End If
        If CheckBox编辑文件.Checked = True Then
            accessdb.执行数据库("Delete from 操作日志表 where " & sql & " And 操作类型='编辑文件'")
            System.Threading.Thread.Sleep(3000)
        End If
        If CheckBox删除文件.Checked = True Then
            accessdb.执行数据库("Delete from 操作日志表 where " & sql & " And 操作类型='删除文件'")
            System.Threading.Thread.Sleep(3000)
        End If
        If CheckBox发现木马特征.Checked = True Then
            accessdb.执行数据库("Delete from 操作日志表 where " & sql & " And 操作类型='发现木马特征'")
            System.Threading.Thread.Sleep(3000)
        End If
        ' These UI updates run on the worker thread and depend on the cross-thread check set in
        ' Load.
        PictureBox1.Visible = False
        MsgBox("删除完毕")
        Me.Close()

    End Sub


End Class
