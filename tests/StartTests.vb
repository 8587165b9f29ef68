''' <summary>
''' Tests the start-up state and the registration window through the real windows. Before each test
''' the base class empties config and clears the stored checkcode, so every test starts in the trial
''' state. Start() shows the default Form1 instance. Dispose closes every form that is still open.
''' </summary>
Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub MainWindowShowsTitleAndTasks()
        AddTask("a.html", "http://127.0.0.1/a", folder, #12/15/2026 10:00:00 AM#)
        ' The ID is assigned by the database, so it is read back to build the expected first
        ' column.
        Dim id As String = Rows("select ID from config")(0)(0).ToString()
        Dim main As Form1 = Start()
        Assert.Equal("网页定时生成器V1.1 [试用版]", main.Text)
        ' AddTask stores lasttime with DateTime.ToString(), so the list is expected to show that
        ' same current-culture text.
        Assert.Equal({id, "a.html", "http://127.0.0.1/a", folder, "120", "未生成", #12/15/2026 10:00:00 AM#.ToString()}, Task(main, 0))
    End Sub

    <Fact>
    Public Sub EmptyOrWrongCodeStartsTheTrialVersion()
        ' The main window is reopened for each code. Closing it at the end of the loop lets the
        ' next Start() get a fresh default instance that reads the new checkcode.
        For Each code In {"", "0123456789ABCDEF0123456789ABCDEF"}
            Execute("update register set checkcode=@p0", code)
            Dim main As Form1 = Start()
            Assert.EndsWith("[试用版]", main.Text)
            ' In the trial state the cycle box cannot be edited, and the link that opens
            ' registration is shown.
            Assert.True(main.addcycle.ReadOnly)
            Assert.True(main.LinkLabel1.Visible)
            main.Close()
        Next
    End Sub

    Private Shared Function OpenRegistration(ByVal main As Form1) As Form2
        ' LinkLabel has no PerformClick, so the click is raised through OnLinkClicked on its first
        ' link.
        Raise(main.LinkLabel1, "OnLinkClicked", New LinkLabelLinkClickedEventArgs(main.LinkLabel1.Links(0)))
        Application.DoEvents()
        ' Single() fails if the click opened no registration window or more than one.
        Return Application.OpenForms.OfType(Of Form2).Single()
    End Function

    <Fact>
    Public Sub RegistrationWindowShowsMachineCode()
        Dim reg As Form2 = OpenRegistration(Start())
        Assert.Equal(39, reg.jqm.Text.Length)
        Assert.EndsWith("5BE78A0", reg.jqm.Text)
    End Sub

    <Fact>
    Public Sub EmptyRegistrationCodeIsRefused()
        Dim reg As Form2 = OpenRegistration(Start())
        ' With no code typed, the message is shown, nothing is stored, and the window stays open.
        Assert.Equal("请输入注册码", Answer(AddressOf reg.Button1.PerformClick))
        Assert.Equal("", Rows("select checkcode from register")(0)(0))
        Assert.False(reg.IsDisposed)
    End Sub

    <Fact>
    Public Sub RegistrationCodeIsStoredAndClosesTheProgram()
        Dim main As Form1 = Start()
        Dim reg As Form2 = OpenRegistration(main)
        reg.SerialNumber.Text = "MADE-UP-CODE"
        Assert.Equal("注册码写入成功，请重启软件以确认是否注册成功", Answer(AddressOf reg.Button1.PerformClick))
        Assert.Equal("MADE-UP-CODE", Rows("select checkcode from register")(0)(0))
        Assert.True(reg.IsDisposed)
        ' Storing any code, checked or not, disposes both the registration window and the main
        ' window.
        Assert.True(main.IsDisposed)
    End Sub
End Class
