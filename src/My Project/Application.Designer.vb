Namespace My

    Partial Friend Class MyApplication

        '启动时创建主窗体：默认实例 Form1，注册窗口关闭的也是它。
        <Global.System.Diagnostics.DebuggerStepThroughAttribute()> _
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.CreateHtml.Form1
        End Sub
    End Class
End Namespace
