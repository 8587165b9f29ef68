' Wraps one lazily opened SQLite connection to data.db in the application folder and reuses it
' across calls. Open creates the connection on first use or reopens it if it is closed.
' RunSelectSQL and RunDelOrInsSQL each call Open first, so callers need not open the connection
' themselves. Dispose releases the connection and clears it, after which the next Open builds a
' new one.
Imports System.Data
Imports System.Data.SQLite

Public Class SQLite
    Implements IDisposable
    Private SqlConn As SQLiteConnection

    Public Shared sConn As String = "Data Source=" & Application.StartupPath & "\data.db"

    Public Sub Dispose() Implements IDisposable.Dispose
        dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

    Protected Sub dispose(ByVal disposing As Boolean)
        ' Only the explicit Dispose path releases the connection; when disposing is false, nothing
        ' happens.
        If Not disposing Then Exit Sub
        If Not SqlConn Is Nothing Then
            SqlConn.Dispose()
            SqlConn = Nothing
        End If
    End Sub

    Public Sub Open()
        '打开数据库连接
        If SqlConn Is Nothing Then
            SqlConn = New SQLiteConnection(sConn)
            SqlConn.Open()
        ElseIf SqlConn.State = ConnectionState.Closed Then
            SqlConn.Open()
        End If

    End Sub
    Public Sub Close()
        '关闭数据库连接
        If Not SqlConn Is Nothing Then
            SqlConn.Close()
        End If


    End Sub
    ''' <summary>
    ''' 执行查询语句
    ''' </summary>
    ''' <returns>返回DataView</returns>
    Public Function RunSelectSQL(ByVal sSQLString As String) As DataView
        Dim oData As DataView
        Dim oDataAdapter As SQLiteDataAdapter
        Dim oDataSet As DataSet

        '打开数据库
        Open()

        oDataSet = New DataSet
        oDataAdapter = New SQLiteDataAdapter(sSQLString, SqlConn)
        oDataAdapter.Fill(oDataSet)
        ' Only the first result table is exposed, through its default view.
        oData = oDataSet.Tables(0).DefaultView

        Return oData

    End Function

    ''' <summary>
    ''' 执行不返回值查询语句
    ''' </summary>
    Public Sub RunDelOrInsSQL(ByVal sSQLString As String)

        Dim Cmd As SQLiteCommand
        Dim sqlTran As System.Data.Common.DbTransaction
        '打开数据库
        Open()

        Cmd = New SQLiteCommand
        Cmd.Connection = SqlConn
        Cmd.CommandType = CommandType.Text
        Cmd.CommandText = sSQLString

        sqlTran = SqlConn.BeginTransaction
        Try
            Cmd.ExecuteNonQuery()
        Catch
            ' On failure, the transaction is rolled back and the original exception is rethrown
            ' unchanged; the connection stays open for later calls.
            sqlTran.Rollback()
            Throw
        End Try
        Cmd.Dispose()
        sqlTran.Commit()

    End Sub

End Class
