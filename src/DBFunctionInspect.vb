Option Strict Off
Option Explicit On
Imports System.Data.OleDb
''' <summary>
''' データベース（Access）アクセス処理。Code は失敗した処理を利用者に示す番号。
''' </summary>
Module DBFunctionInspect
    ''' <summary>
    ''' cn1 is the connection shared by the calculation code, which opens it with DBOpen and closes
    ''' it with DBClose. Two command and reader pairs let dr2 stay on a user list while dr1 runs sum
    ''' queries on the same connection.
    ''' </summary>
    Public cn1 As OleDbConnection
    Public cmd1 As OleDbCommand
    Public dr1 As OleDbDataReader
    Public cmd2 As OleDbCommand
    Public dr2 As OleDbDataReader

    '接続
    Public Function DBOpen(ByRef cn As OleDbConnection, ByVal DBPath As String, ByVal Code As String) As Boolean
        Try
            ' DBPath is pasted straight into a Jet 4.0 connection string, so it must be a plain
            ' path to the database file.
            cn = New OleDbConnection("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & DBPath)
            cn.Open()
        Catch ex As Exception
            ' On failure the message box is shown and False is returned. cn may already hold a new
            ' connection that never opened.
            Return DBError("データベースに接続できません。", Code, ex)
        End Try
        Return True
    End Function

    '切断
    Public Function DBClose(ByRef cn As OleDbConnection, ByVal Code As String) As Boolean
        Try
            ' If cn is Nothing, the call throws NullReferenceException, which is reported like any
            ' other close failure.
            cn.Close()
        Catch ex As Exception
            Return DBError("データベースの切断に失敗しました。", Code, ex)
        End Try
        Return True
    End Function

    'レコード数取得
    Public Function RecordCountGet(ByRef cn As OleDbConnection, ByRef cmd As OleDbCommand, ByRef dr As OleDbDataReader, ByVal DBPath As String, ByVal Table As String, ByVal Where As String, ByRef Count As Integer, ByVal Code As String) As Boolean
        ' Table and Where go into the SQL text unchanged, so the caller must quote any string
        ' values itself.
        Return ScalarGet(cn, cmd, dr, "SELECT COUNT(*) FROM " & Table & WhereEdit(Where), Count, Code)
    End Function

    '重複を除いたレコード数取得
    Public Function RecordDistinctCountGet(ByRef cn As OleDbConnection, ByRef cmd As OleDbCommand, ByRef dr As OleDbDataReader, ByVal DBPath As String, ByVal Table As String, ByVal Where As String, ByVal Column As String, ByRef Count As Integer, ByVal Code As String) As Boolean
        ' The inner query lists each distinct Column value once and the outer query counts them,
        ' so the values A, A, B give 2.
        Return ScalarGet(cn, cmd, dr, "SELECT COUNT(*) FROM (SELECT DISTINCT " & Column & " FROM " & Table & WhereEdit(Where) & ")", Count, Code)
    End Function

    '合計取得（該当なしは０）
    Public Function RecordSum(ByRef cn As OleDbConnection, ByRef cmd As OleDbCommand, ByRef dr As OleDbDataReader, ByVal DBPath As String, ByVal Table As String, ByVal Where As String, ByRef Sum As Integer, ByVal Column As String, ByVal Code As String) As Boolean
        Return ScalarGet(cn, cmd, dr, "SELECT SUM(" & Column & ") FROM " & Table & WhereEdit(Where), Sum, Code)
    End Function

    'レコード取得（Index が０で検索し、呼ぶ度に次の行を読んで Index を１進める）
    Public Function RecordGet(ByRef cn As OleDbConnection, ByRef cmd As OleDbCommand, ByRef dr As OleDbDataReader, ByVal DBPath As String, ByVal Table As String, ByVal Where As String, ByRef Index As Integer, ByVal Code As String) As Boolean
        ' A caller first gets the row count and then calls this exactly that many times, passing
        ' the same cmd, dr and Index each time.
        Return RowGet(cn, cmd, dr, "SELECT * FROM " & Table & WhereEdit(Where), Index, Code)
    End Function

    '重複を除いたレコード取得
    Public Function RecordDistinctGet(ByRef cn As OleDbConnection, ByRef cmd As OleDbCommand, ByRef dr As OleDbDataReader, ByVal DBPath As String, ByVal Table As String, ByVal Where As String, ByVal Column As String, ByRef Index As Integer, ByVal Code As String) As Boolean
        Return RowGet(cn, cmd, dr, "SELECT DISTINCT " & Column & " FROM " & Table & WhereEdit(Where), Index, Code)
    End Function

    Private Function WhereEdit(ByVal Where As String) As String
        ' An empty condition adds nothing, while "SectionID = 3" becomes " WHERE SectionID = 3".
        If Where = "" Then Return ""
        Return " WHERE " & Where
    End Function

    Private Function ScalarGet(ByRef cn As OleDbConnection, ByRef cmd As OleDbCommand, ByRef dr As OleDbDataReader, ByVal SQL As String, ByRef Value As Integer, ByVal Code As String) As Boolean
        Try
            cmd = New OleDbCommand(SQL, cn)
            dr = cmd.ExecuteReader()
            dr.Read()
            ' Value is reset first so that a NULL aggregate, such as SUM over no rows, yields 0
            ' and not the caller's old value.
            Value = 0
            If dr.IsDBNull(0) = False Then
                ' GetInt32 throws if the column is not a 32-bit integer. That is caught below and
                ' reported as a failed aggregate.
                Value = dr.GetInt32(0)
            End If
            ' Closing the reader frees the connection for the next command.
            dr.Close()
        Catch ex As Exception
            Return DBError("データの集計に失敗しました。", Code, ex)
        End Try
        Return True
    End Function

    Private Function RowGet(ByRef cn As OleDbConnection, ByRef cmd As OleDbCommand, ByRef dr As OleDbDataReader, ByVal SQL As String, ByRef Index As Integer, ByVal Code As String) As Boolean
        Try
            ' Only Index 0 runs the query. Any other value keeps reading the reader left in dr by
            ' the caller's earlier call.
            If Index = 0 Then
                cmd = New OleDbCommand(SQL, cn)
                dr = cmd.ExecuteReader()
            End If
            ' Running past the last row is treated as a failure, with no exception text shown.
            If dr.Read() = False Then
                Return DBError("データの取得に失敗しました。", Code, Nothing)
            End If
            ' After three successful calls Index is 3.
            Index = Index + 1
        Catch ex As Exception
            Return DBError("データの取得に失敗しました。", Code, ex)
        End Try
        Return True
    End Function

    Private Function DBError(ByVal Msg As String, ByVal Code As String, ByVal ex As Exception) As Boolean
        If ex IsNot Nothing Then Msg = Msg & vbCrLf & ex.Message
        ' The code is shown in brackets after the message. The function always returns False, so
        ' callers can Return its result directly.
        MsgBox(Msg & vbCrLf & "(エラーコード：" & Code & ")", MsgBoxStyle.Critical, "epmConsolePortable")
        Return False
    End Function
End Module
