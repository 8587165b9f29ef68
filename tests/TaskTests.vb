Imports System.IO
Imports System.Text

Public Class TaskTests
    Inherits ProgramTest

    ''' <summary>
    ''' A valid save writes one config row with the default cycle and result. It also shows that row
    ''' in the list and empties the three input boxes.
    ''' </summary>
    <Fact>
    Public Sub SaveAddsTask()
        Dim main As Form1 = Start()
        main.url.Text = "http://127.0.0.1/page"
        main.addpath.Text = folder
        main.addhtml.Text = "page.html"
        Assert.Equal("添加任务成功", Answer(AddressOf main.Button1.PerformClick))
        Dim row As DataRowView = Rows("select * from config").Cast(Of DataRowView).Single()
        Assert.Equal({"page.html", "http://127.0.0.1/page", folder, "120", "未生成"}, {row("addname"), row("PageUrl"), row("addpath"), row("addcycles").ToString(), row("addresult")})
        ' lasttime is taken as the save moment, so it must fall within the last ten seconds.
        Assert.InRange(CDate(row("lasttime")), DateTime.Now.AddSeconds(-10), DateTime.Now)
        Assert.Equal({row("ID").ToString(), "page.html", "http://127.0.0.1/page", folder, "120", "未生成", row("lasttime")}, Task(main, 0))
        Assert.Equal({"", "", ""}, {main.url.Text, main.addpath.Text, main.addhtml.Text})
    End Sub

    <Fact>
    Public Sub SaveWithoutAddressAddsNothing()
        Dim main As Form1 = Start()
        main.addpath.Text = folder
        main.addhtml.Text = "page.html"
        ' Without an address the save stops at the message, and neither the table nor the list
        ' gains a row.
        Assert.Equal("请填写网页地址", Answer(AddressOf main.Button1.PerformClick))
        Assert.Equal(0, Rows("select * from config").Count)
        Assert.Equal(0, main.ListView1.Items.Count)
    End Sub

    <Fact>
    Public Sub TrialRefusesFourthTask()
        ' The three rows are inserted directly, so the window opens already at the trial limit.
        ' The fourth save must then be refused and leave three rows.
        For Each name In {"1.html", "2.html", "3.html"}
            AddTask(name, "http://127.0.0.1/page", folder, DateTime.Now)
        Next
        Dim main As Form1 = Start()
        main.url.Text = "http://127.0.0.1/page"
        main.addpath.Text = folder
        main.addhtml.Text = "4.html"
        Assert.Equal("对不起，未注册用户只能增加三个任务", Answer(AddressOf main.Button1.PerformClick))
        Assert.Equal(3, Rows("select * from config").Count)
    End Sub

    <Fact>
    Public Sub EditSavesTheSelectedTaskInTheTrialVersion()
        For Each name In {"1.html", "2.html", "3.html"}
            AddTask(name, "http://127.0.0.1/" & name, folder, DateTime.Now)
        Next
        Dim main As Form1 = Start()
        ' Selecting the second row and choosing edit loads that task into the input boxes. Button1
        ' then updates that row instead of inserting, even though three tasks already exist.
        main.ListView1.Items(1).Selected = True
        main.修改ToolStripMenuItem.PerformClick()
        Assert.Equal({"http://127.0.0.1/2.html", folder, "2.html", "120"}, {main.url.Text, main.addpath.Text, main.addhtml.Text, main.addcycle.Text})
        main.addhtml.Text = "two.html"
        Assert.Equal("修改任务成功", Answer(AddressOf main.Button1.PerformClick))
        ' Ordering by ID keeps insertion order, which shows that only the middle row changed.
        Assert.Equal({"1.html", "two.html", "3.html"}, Rows("select addname from config order by ID").Cast(Of DataRowView).Select(Function(r) r(0)))
        Assert.Equal("two.html", Task(main, 1)(1))
    End Sub

    <Fact>
    Public Sub DeleteRemovesTheSelectedTask()
        AddTask("1.html", "http://127.0.0.1/page", folder, DateTime.Now)
        AddTask("2.html", "http://127.0.0.1/page", folder, DateTime.Now)
        Dim main As Form1 = Start()
        main.ListView1.Items(0).Selected = True
        ' Only the selected first row goes, and the list is rebuilt so the remaining task moves to
        ' index 0.
        Assert.Equal("删除任务成功", Answer(AddressOf main.删除ToolStripMenuItem.PerformClick))
        Assert.Equal({"2.html"}, Rows("select addname from config").Cast(Of DataRowView).Select(Function(r) r(0)))
        Assert.Equal("2.html", Task(main, 0)(1))
        Assert.Equal(1, main.ListView1.Items.Count)
    End Sub

    <Fact>
    Public Sub DatabaseStaysUsableAfterCloseOrAFailedStatement()
        ' The program's SQLite class is used directly. After Close() it must still run statements,
        ' and an insert with two values for one column must throw without stopping the next
        ' insert. The result is rows 1 and 3 only.
        Dim db As New SQLite
        db.RunSelectSQL("select * from config")
        db.Close()
        db.RunDelOrInsSQL("insert into config (addname) values ('1.html')")
        Assert.ThrowsAny(Of Exception)(Sub() db.RunDelOrInsSQL("insert into config (addname) values ('2.html',1)"))
        db.RunDelOrInsSQL("insert into config (addname) values ('3.html')")
        db.Dispose()
        Assert.Equal({"1.html", "3.html"}, Rows("select addname from config order by ID").Cast(Of DataRowView).Select(Function(r) r(0)))
    End Sub

    <Fact>
    Public Sub TestWritesThePageOrShowsTheFailure()
        ' The first task points at the local test server. The second points at port 1 on the
        ' loopback address, where the test expects the download to fail.
        AddTask("page.html", Serve(Encoding.Default.GetBytes("<p>网页</p>")), folder, DateTime.Now)
        AddTask("none.html", "http://127.0.0.1:1/page", folder, DateTime.Now)
        Dim main As Form1 = Start()
        main.ListView1.Items(0).Selected = True
        Assert.Equal("测试成功", Answer(AddressOf main.测试ToolStripMenuItem.PerformClick))
        ' The written file must hold the page text encoded as gb2312.
        Assert.Equal(Encoding.GetEncoding("gb2312").GetBytes("<p>网页</p>"), File.ReadAllBytes(Path.Combine(folder, "page.html")))
        ' Column 5 of the list row is addresult.
        Assert.Equal("成功", Task(main, 0)(5))
        main.ListView1.Items(1).Selected = True
        Assert.StartsWith("测试失败，原因：", Answer(AddressOf main.测试ToolStripMenuItem.PerformClick))
        Assert.Equal("失败", Task(main, 1)(5))
    End Sub

    <Fact>
    Public Sub TimerGeneratesDueTasks()
        ' A lasttime one hour back, with addcycles 120, is expected to make both tasks due as soon
        ' as the window's timer runs.
        Dim due As DateTime = DateTime.Now.AddHours(-1)
        AddTask("page.html", Serve(Encoding.Default.GetBytes("<p>网页</p>")), folder, due)
        AddTask("none.html", "http://127.0.0.1:1/page", folder, due)
        Dim main As Form1 = Start()
        ' The failing task is the second row, so the wait stops once its result leaves the initial
        ' value, or after ten seconds.
        WaitFor(Function() Task(main, 1)(5) <> "未生成", 10000)
        Assert.Equal(Encoding.GetEncoding("gb2312").GetBytes("<p>网页</p>"), File.ReadAllBytes(Path.Combine(folder, "page.html")))
        Dim stored As DataView = Rows("select addresult, lasttime from config order by ID")
        For Each row In {0, 1}
            Assert.Equal(If(row = 0, "成功", "失败"), stored(row)("addresult"))
            Assert.Equal(stored(row)("addresult"), Task(main, row)(5))
            ' Both the stored and the shown lasttime must move to the moment of generation, for
            ' success and failure alike.
            Assert.InRange(CDate(stored(row)("lasttime")), DateTime.Now.AddSeconds(-10), DateTime.Now)
            Assert.InRange(CDate(Task(main, row)(6)), DateTime.Now.AddSeconds(-10), DateTime.Now)
        Next
    End Sub

    <Fact>
    Public Sub TrayIconRestoresTheMinimizedWindow()
        Dim main As Form1 = Start()
        main.WindowState = FormWindowState.Minimized
        ' The window drops out of the taskbar only when a later message is handled, so the test
        ' pumps messages for up to three seconds.
        WaitFor(Function() Not main.ShowInTaskbar, 3000)
        Assert.False(main.ShowInTaskbar)
        ' A double-click on the tray icon, raised through OnMouseDoubleClick, must restore the
        ' normal state and the taskbar entry together.
        Raise(main.NotifyIcon1, "OnMouseDoubleClick", New MouseEventArgs(MouseButtons.Left, 2, 0, 0, 0))
        Assert.Equal(FormWindowState.Normal, main.WindowState)
        Assert.True(main.ShowInTaskbar)
    End Sub

    <Fact>
    Public Sub FolderButtonFillsThePath()
        Dim main As Form1 = Start()
        main.FolderBrowserDialog1.SelectedPath = folder
        ' Answer confirms the folder dialog with its accept button, so the preset SelectedPath is
        ' what Button2 copies into addpath.
        Answer(AddressOf main.Button2.PerformClick)
        Assert.Equal(folder, main.addpath.Text)
    End Sub
End Class
