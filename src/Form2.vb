' Shows a machine code derived from a network adapter's MAC address and saves a user-entered
' registration code into the local SQLite database. On load, MacAddress queries WMI for adapter
' configurations, hashes the MAC of an IP-enabled adapter with Enmd5 and shows the result in jqm.
' Clicking Button1 writes SerialNumber's text into the checkcode column of every row in the
' register table, then closes this form and Form1.
Imports System.Windows.Forms
Imports TextSecurity
Imports TextSecurity.Security
Imports System.Management

Public Class Form2
    ''' <summary>
    ''' Enmd5 对字符串进行MD5加密，返回32位字符串
    ''' </summary>
    ''' <param name="t">字符串</param>
    ''' <returns>32位字符串</returns>
    Public Function Enmd5(ByVal t As String)
        Dim str1 As String = Nothing
        Dim b() As Byte = System.Text.Encoding.Default.GetBytes(t)
        Dim md5 As System.Security.Cryptography.MD5 = New System.Security.Cryptography.MD5CryptoServiceProvider
        Dim md5s As Byte() = md5.ComputeHash(b)
        ' BitConverter produces dash-separated byte pairs; removing the dashes leaves 32 hex
        ' digits for the 16-byte hash, in uppercase.
        str1 = BitConverter.ToString(md5s).Replace("-", "").ToUpper
        Return str1
    End Function
    Public Sub MacAddress()
        Dim s As New TextSecurity.Security
        Dim query As New ManagementObjectSearcher("SELECT * FROM Win32_NetworkAdapterConfiguration")
        For Each mo As ManagementObject In query.Get
            ' Each IP-enabled adapter overwrites jqm, so when several are enabled, the last one
            ' enumerated decides the code shown.
            If CBool(mo.Item("IPEnabled")) = True Then
                jqm.Text = Enmd5("HYP" & (mo.Item("MACAddress"))) & "5BE78A0"
            End If
        Next
    End Sub
    Private Sub Form2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        MacAddress()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' An empty entry is rejected before any database connection is opened.
        If SerialNumber.Text = "" Then
            MsgBox("请输入注册码")
            Return
        End If
        Dim con As New System.Data.SQLite.SQLiteConnection
        con.ConnectionString = "Data Source=" & Application.StartupPath & "\data.db"
        con.Open()
        Try
            Dim tran As System.Data.Common.DbTransaction
            Dim cmd As New System.Data.SQLite.SQLiteCommand
            cmd.Connection = con
            cmd.CommandType = CommandType.Text
            cmd.CommandText = "update register set checkcode=@checkcode"
            cmd.Parameters.AddWithValue("@checkcode", SerialNumber.Text)
            tran = con.BeginTransaction
            cmd.ExecuteNonQuery()
            cmd.Dispose()
            tran.Commit()
        Catch ex As Exception
            MsgBox(ex.Message)
            Return
        End Try
        con.Close()
        MsgBox("注册码写入成功，请重启软件以确认是否注册成功")
        Me.Close()
        ' Closing Form1 through its default instance follows the prompt to restart the program.
        Form1.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://wpa.qq.com/msgrd?v=3&uin=10001000&site=qq&menu=yes")
    End Sub
End Class
