' A Windows Forms tool that keeps download tasks in an SQLite table named config. Each task pairs
' a web page address with a folder, a file name and a cycle in seconds, and the tool saves that
' page to the file whenever the cycle has passed. tasklist fills ListView1 from the table, and the
' other methods read task data back from the ListView columns rather than from the database.
' Button1 adds a row or updates one, depending on the id field that the edit menu sets and a save
' resets to 0. Timer1 runs BeginDown on a worker thread and waits for it to finish, and DownPage
' writes the file and records the result and time in both the table and the list.
Imports System.Threading
Imports System.Net
Imports System.Text
Imports System.IO

Public Class Form1
    ''' <summary>
    ''' ID of the task being edited; 0 means the next save inserts a new task.
    ''' </summary>
    Dim id As Integer = 0
    ''' <summary>
    ''' Set once in Form1_Load from the register check; only Button1_Click reads it, to apply the
    ''' three-task limit.
    ''' </summary>
    Dim regsoft As Boolean
    ''' <summary>
    ''' One WebClient shared by the test menu and the timer downloads.
    ''' </summary>
    Dim client As New WebClient '引入net下的控件,WebClient控件可自行百度查找
    Public Sub tasklist()
        ListView1.Items.Clear()
        Dim Sqlite As New SQLite
        Dim dv As DataView = Sqlite.RunSelectSQL("select * from config")
        If dv.Count > 0 Then
            For i = 0 To dv.Count - 1
                ' Column order is relied on by index elsewhere: 0 ID, 1 addname, 2 PageUrl, 3
                ' addpath, 4 addcycles, 5 addresult, 6 lasttime.
                Dim LV As ListViewItem = Me.ListView1.Items.Add(dv(i)("ID"))
                LV.SubItems.AddRange(New String() {dv(i)("addname"), dv(i)("PageUrl"), dv(i)("addpath"), dv(i)("addcycles"), dv(i)("addresult"), dv(i)("lasttime")})
            Next
        End If
        dv.Dispose()
        Sqlite.Dispose()
        Sqlite.Close()


    End Sub

    Private Sub Form1_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        tasklist()
        ' Turns off the cross-thread check so BeginDown and DownPage, running on a worker thread,
        ' can read and change ListView1.
        CheckForIllegalCrossThreadCalls = False
        Dim configfile As String
        configfile = Application.StartupPath & "\" & "config.txt"
        ' The first line of config.txt, read as gb2312, becomes the window title before the
        ' version text is appended.
        Dim sr As New StreamReader(configfile, Encoding.GetEncoding("gb2312"))
        Text = sr.ReadLine()
        sr.Close()
        sr = Nothing
        '-- 更新标题栏和状态 --
        Dim Sqlite As New SQLite
        Dim dv As DataView = Sqlite.RunSelectSQL("select * from register")
        Dim regcheck As New CheckReg
        ' The first column of the first register row goes to CheckReg.MacAddress; True switches on
        ' registered mode.
        If regcheck.MacAddress(dv(0)(0)) = True Then
            regsoft = True
            LinkLabel1.Visible = False
            Text = Text & "V1.1"
        Else
            regsoft = False
            ' In trial mode the cycle box cannot be edited.
            addcycle.ReadOnly = True
            LinkLabel1.Visible = True
            Text = Text & "V1.1 [试用版]"
        End If
        dv.Dispose()
        Sqlite.Dispose()
        Sqlite.Close()

    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        If FolderBrowserDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            addpath.Text = FolderBrowserDialog1.SelectedPath
        End If


    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click


        If url.Text = "" Then
            MsgBox("请填写网页地址")
            Exit Sub
        ElseIf addpath.Text = "" Then
            MsgBox("请选择生成的路径")
            Exit Sub
        ElseIf addhtml.Text = "" Then
            MsgBox("请填写在生成的名字")
            Exit Sub
        ElseIf Not IsNumeric(addcycle.Text) Then
            MsgBox("生成周期必须为数字")
            Exit Sub
        End If


        ' Unregistered copies may add at most three tasks; saving an edit (id is not 0) adds none.
        If id = 0 And ListView1.Items.Count >= 3 And regsoft = False Then
            MsgBox("对不起，未注册用户只能增加三个任务")
            Exit Sub
        End If
        Dim Sqlite As New SQLite

        If id = 0 Then
            ' Doubling single quotes keeps text such as O'Neil inside the literal as 'O''Neil'. A
            ' new task starts as 未生成 with lasttime set to now, so its first download is due one
            ' cycle later.
            Sqlite.RunDelOrInsSQL("insert into config (addname,PageUrl,addpath,addcycles,addresult,lasttime) values ('" & addhtml.Text.Replace("'", "''") & "','" & url.Text.Replace("'", "''") & "','" & addpath.Text.Replace("'", "''") & "'," & addcycle.Text & ",'未生成','" & DateTime.Now & "')")
            MsgBox("添加任务成功")
        Else
            Sqlite.RunDelOrInsSQL("update config set PageUrl='" & url.Text.Replace("'", "''") & "',addpath='" & addpath.Text.Replace("'", "''") & "',addname='" & addhtml.Text.Replace("'", "''") & "',addcycles=" & addcycle.Text & " where id=" & id)
            MsgBox("修改任务成功")
            ' Return to add mode so the next save inserts.
            id = 0
        End If
        url.Text = ""
        addpath.Text = ""
        addhtml.Text = ""

        Sqlite.Dispose()
        Sqlite.Close()
        tasklist()
    End Sub

    Private Sub 修改ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 修改ToolStripMenuItem.Click
        If ListView1.SelectedItems.Count > 0 Then
            ' The ID column text is converted to Integer for the update's where clause.
            id = ListView1.SelectedItems(0).Text
            url.Text = ListView1.SelectedItems(0).SubItems(2).Text
            addpath.Text = ListView1.SelectedItems(0).SubItems(3).Text
            addhtml.Text = ListView1.SelectedItems(0).SubItems(1).Text
            addcycle.Text = ListView1.SelectedItems(0).SubItems(4).Text
        End If
    End Sub

    Private Sub 删除ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 删除ToolStripMenuItem.Click
        If ListView1.SelectedItems.Count > 0 Then
            Dim Sqlite As New SQLite
            ' Deletes by the ID in the first column of the selected row.
            Sqlite.RunDelOrInsSQL("delete from  config where id=" + ListView1.SelectedItems(0).Text)
            MsgBox("删除任务成功")

            Sqlite.Dispose()
            Sqlite.Close()
            tasklist()
        End If
    End Sub

    Private Sub NotifyIcon1_MouseDoubleClick(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles NotifyIcon1.MouseDoubleClick
        Me.Show()
        Me.ShowInTaskbar = True
        Me.WindowState = FormWindowState.Normal
    End Sub

    Private Sub Form1_Resize(sender As Object, e As System.EventArgs) Handles Me.Resize
        ' Minimizing removes the taskbar button; double-clicking NotifyIcon1 shows the window
        ' again.
        If Me.WindowState = FormWindowState.Minimized Then

            Me.ShowInTaskbar = False
        End If
    End Sub

    Private Sub 测试ToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs) Handles 测试ToolStripMenuItem.Click


        If ListView1.SelectedItems.Count > 0 Then
            Try
                ' Runs the selected task once. Only the list's result column changes; the table
                ' and lasttime are left as they were.
                Dim b() As Byte = client.DownloadData(ListView1.SelectedItems(0).SubItems(2).Text) ''下载网页到byte数组 参数是欲下载的网页的地址
                Dim s As String = System.Text.Encoding.Default.GetString(b) '获得字符串.
                Dim path As String = ListView1.SelectedItems(0).SubItems(3).Text + "\" + ListView1.SelectedItems(0).SubItems(1).Text
                ' Attributes are cleared first so a read-only file can be deleted. If deletion
                ' still fails, the file is renamed to tmp.tmp and moved into the Windows temp
                ' folder to free the name.
                If File.Exists(path) Then
                    Try
                        File.SetAttributes(path, FileAttributes.Normal)
                        My.Computer.FileSystem.DeleteFile(path)

                    Catch ex As Exception
                        File.SetAttributes(path, FileAttributes.Normal)
                        My.Computer.FileSystem.RenameFile(path, "tmp.tmp")
                        My.Computer.FileSystem.MoveFile(ListView1.SelectedItems(0).SubItems(3).Text + "\tmp.tmp", "C:\Windows\temp\tmp.tmp")

                    End Try

                End If
                ' False means the file is overwritten, not appended to.
                Dim myFile As New StreamWriter(path, False, System.Text.Encoding.GetEncoding("gb2312"))

                myFile.Write(s)
                myFile.Flush()
                myFile.Close()

                myFile = Nothing
                ListView1.SelectedItems(0).SubItems(5).Text = "成功"
                MsgBox("测试成功")
            Catch exx As Exception
                ListView1.SelectedItems(0).SubItems(5).Text = "失败"
                MsgBox("测试失败，原因：" + exx.ToString())
            End Try
        End If
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As System.Object, e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Form2.Show()
    End Sub

    Private Sub Timer1_Tick(sender As System.Object, e As System.EventArgs) Handles Timer1.Tick


        ' The timer stays off while the worker runs. Join blocks the UI thread until BeginDown
        ' returns, so passes never overlap.
        Timer1.Enabled = False
        Dim Th As Threading.Thread
        Dim ThSt As New Threading.ThreadStart(AddressOf BeginDown)
        Th = New Threading.Thread(ThSt)
        Th.Start()
        Th.Join()
        Timer1.Enabled = True
    End Sub

    Protected Sub BeginDown()
        If ListView1.Items.Count > 0 Then
            Dim oldtime, t2 As DateTime
            Dim addcyc, i As Integer

            ' One Try covers the whole loop, so a row whose date or cycle cannot be parsed ends
            ' this pass for the rows after it; the next tick tries again.
            Try
                For i = 0 To ListView1.Items.Count - 1
                    oldtime = CDate(ListView1.Items(i).SubItems(6).Text)
                    addcyc = CInt(ListView1.Items(i).SubItems(4).Text)
                    ' The download is due once the last run time plus the cycle has passed. For
                    ' example, lasttime 10:00:00 with a cycle of 60 gives 10:01:00, and the page
                    ' is fetched on the first tick at or after that time.
                    t2 = DateAdd(DateInterval.Second, addcyc, oldtime)
                    If t2 <= DateTime.Now Then
                        DownPage(i)
                    End If
                Next
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try

        End If
    End Sub
    Protected Sub DownPage(ByVal i As Integer)
        Try


            ' The page bytes are decoded with the system default encoding and then written as
            ' gb2312.
            Dim b() As Byte = client.DownloadData(ListView1.Items(i).SubItems(2).Text) ''下载网页到byte数组 参数是欲下载的网页的地址
            Dim s As String = System.Text.Encoding.Default.GetString(b) '获得字符串.
            Dim path As String = ListView1.Items(i).SubItems(3).Text + "\" + ListView1.Items(i).SubItems(1).Text
            If File.Exists(path) Then
                Try
                    File.SetAttributes(path, FileAttributes.Normal)
                    My.Computer.FileSystem.DeleteFile(path)

                Catch ex As Exception
                    File.SetAttributes(path, FileAttributes.Normal)
                    My.Computer.FileSystem.RenameFile(path, "tmp.tmp")
                    My.Computer.FileSystem.MoveFile(ListView1.Items(i).SubItems(3).Text + "\tmp.tmp", "C:\Windows\temp\tmp.tmp")

                End Try

            End If
            Dim myFile As New StreamWriter(path, False, System.Text.Encoding.GetEncoding("gb2312"))

            myFile.Write(s)
            myFile.Flush()
            myFile.Close()
            myFile = Nothing
            ListView1.Items(i).SubItems(5).Text = "成功"
            Dim Sqlite As New SQLite
            ' Success and failure both set lasttime to now, so a failed task also waits a full
            ' cycle before its next try.
            Sqlite.RunDelOrInsSQL("update config set lasttime='" & DateTime.Now & "',addresult='成功' where id=" + ListView1.Items(i).Text)
            Sqlite.Dispose()
            Sqlite.Close()
            ' The list copy must change too, because BeginDown reads lasttime from the list and
            ' not from the table.
            ListView1.Items(i).SubItems(6).Text = DateTime.Now
        Catch ex As Exception
            ListView1.Items(i).SubItems(5).Text = "失败"
            Dim Sqlite As New SQLite
            Sqlite.RunDelOrInsSQL("update config set lasttime='" & DateTime.Now & "',addresult='失败' where id=" + ListView1.Items(i).Text)
            Sqlite.Dispose()
            Sqlite.Close()
            ListView1.Items(i).SubItems(6).Text = DateTime.Now


        End Try


    End Sub
End Class
