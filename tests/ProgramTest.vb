Imports System.Data.SQLite
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Threading

' The tests share data.db and the program's windows, so they run one at a time.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Base of the tests: drives the program's windows as a user would, on the data.db beside the
''' program, which each test starts empty of tasks and with no registration code.
''' </summary>
Public MustInherit Class ProgramTest
    Implements IDisposable

    Protected ReadOnly folder As String = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString("N"))
    Private server As HttpListener

    Protected Sub New()
        Directory.CreateDirectory(folder)
        Execute("delete from config")
        Execute("update register set checkcode=@p0", "")
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToArray()
            f.Close()
        Next
        If server IsNot Nothing Then server.Close()
        Directory.Delete(folder, True)
    End Sub

    ''' <summary>Opens the main window as the program creates it, the default instance Form1.</summary>
    Protected Shared Function Start() As Form1
        Dim main As Form1 = Global.CreateHtml.My.MyProject.Forms.Form1
        main.Show()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>
    ''' Runs a click that ends in a modal window: a message box is closed and its text returned, a
    ''' dialog is confirmed with its OK button.
    ''' </summary>
    Protected Shared Function Answer(ByVal click As Action) As String
        Dim text As String = Nothing
        Dim closer As New Windows.Forms.Timer With {.Interval = 100}
        AddHandler closer.Tick,
            Sub()
                For Each box As Form In Application.OpenForms.Cast(Of Form).ToArray()
                    If box.GetType().Name = "MessageBoxForm" Then
                        text = box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)
                        box.Close()
                    ElseIf box.AcceptButton IsNot Nothing Then
                        box.AcceptButton.PerformClick()
                    End If
                Next
            End Sub
        closer.Start()
        click()
        closer.Dispose()
        Return text
    End Function

    ''' <summary>The list's row as it shows: ID, addname, PageUrl, addpath, addcycles, addresult, lasttime.</summary>
    Protected Shared Function Task(ByVal main As Form1, ByVal row As Integer) As String()
        Return main.ListView1.Items(row).SubItems.Cast(Of ListViewItem.ListViewSubItem).Select(Function(s) s.Text).ToArray()
    End Function

    ''' <summary>Lets the program handle its messages until the condition holds or the time is up.</summary>
    Protected Shared Sub WaitFor(ByVal condition As Func(Of Boolean), ByVal milliseconds As Integer)
        Dim waited As Stopwatch = Stopwatch.StartNew()
        While Not condition() AndAlso waited.ElapsedMilliseconds < milliseconds
            Application.DoEvents()
        End While
    End Sub

    ''' <summary>Raises a component's event through its own On... method, as the user's action does.</summary>
    Protected Shared Sub Raise(ByVal target As Object, ByVal method As String, ByVal e As EventArgs)
        target.GetType().GetMethod(method, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(target, {e})
    End Sub

    Protected Shared Sub Execute(ByVal sql As String, ByVal ParamArray values() As Object)
        Using con As New SQLiteConnection(SQLite.sConn)
            con.Open()
            Using cmd As New SQLiteCommand(sql, con)
                For i = 0 To values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, values(i))
                Next
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Protected Shared Sub AddTask(ByVal name As String, ByVal url As String, ByVal path As String, ByVal lasttime As DateTime)
        Execute("insert into config (addname,PageUrl,addpath,addcycles,addresult,lasttime) values (@p0,@p1,@p2,120,'未生成',@p3)", name, url, path, lasttime.ToString())
    End Sub

    ''' <summary>Reads data.db through the program's own SQLite class.</summary>
    Protected Shared Function Rows(ByVal sql As String) As DataView
        Dim db As New SQLite
        Rows = db.RunSelectSQL(sql)
        db.Dispose()
    End Function

    ''' <summary>Serves the page at an address on 127.0.0.1 until the test ends.</summary>
    Protected Function Serve(ByVal page As Byte()) As String
        Dim probe As New Sockets.TcpListener(IPAddress.Loopback, 0)
        probe.Start()
        Dim url As String = "http://127.0.0.1:" & CType(probe.LocalEndpoint, IPEndPoint).Port & "/"
        probe.Stop()
        server = New HttpListener
        server.Prefixes.Add(url)
        server.Start()
        Dim answering As New Thread(
            Sub()
                Try
                    Do
                        Dim request As HttpListenerContext = server.GetContext()
                        request.Response.OutputStream.Write(page, 0, page.Length)
                        request.Response.Close()
                    Loop
                Catch ex As Exception
                End Try
            End Sub)
        answering.IsBackground = True
        answering.Start()
        Return url & "page"
    End Function
End Class
