' Stand-in for the Access database engine (Jet OLE DB provider), which Mono does not have.
' It offers the few OleDb members that DBFunctionInspect calls and hands the work on to SQLite
' through Mono.Data.Sqlite. The database file is a SQLite file made from stubs/epmDatabase.sql.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace System.Data.OleDb

    Public Class OleDbConnection
        Friend ReadOnly Sqlite As SqliteConnection
        Private ReadOnly Readers As New Collections.Generic.List(Of OleDbDataReader)

        ' Takes the Jet connection string and keeps only its Data Source.
        Public Sub New(ByVal connectionString As String)
            Dim m As Match = Regex.Match(connectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase)
            If Not m.Success Then Throw New ArgumentException("Data Source がありません: " & connectionString)
            Sqlite = New SqliteConnection("Data Source=" & m.Groups(1).Value.Trim().Replace("\"c, "/"c) & ";Version=3;FailIfMissing=True")
        End Sub

        Public Sub Open()
            Sqlite.Open()
        End Sub

        ' Closing the connection ends the readers that are still open on it, as Jet does.
        Public Sub Close()
            For Each r As OleDbDataReader In Readers
                r.Close()
            Next
            Readers.Clear()
            Sqlite.Close()
        End Sub

        Friend Sub AddReader(ByVal r As OleDbDataReader)
            Readers.Add(r)
        End Sub
    End Class

    Public Class OleDbCommand
        Private ReadOnly Connection As OleDbConnection
        Private ReadOnly Sql As String

        Public Sub New(ByVal cmdText As String, ByVal connection As OleDbConnection)
            Sql = cmdText
            Me.Connection = connection
        End Sub

        ' Jet date literals #yyyy/m/d# become parameters holding the date as SQLite text, which
        ' compares in order with the stored dbDateTime values.
        Public Function ExecuteReader() As OleDbDataReader
            Dim cmd As SqliteCommand = Connection.Sqlite.CreateCommand()
            Dim n As Integer = 0
            cmd.CommandText = Regex.Replace(Sql, "#(\d{4})/(\d{1,2})/(\d{1,2})#",
                Function(m As Match) As String
                    Dim name As String = "@jetdate" & n.ToString()
                    n += 1
                    Dim d As New DateTime(Integer.Parse(m.Groups(1).Value), Integer.Parse(m.Groups(2).Value), Integer.Parse(m.Groups(3).Value))
                    cmd.Parameters.Add(New SqliteParameter(name, d.ToString("yyyy-MM-dd")))
                    Return name
                End Function)
            Dim r As New OleDbDataReader(cmd.ExecuteReader())
            Connection.AddReader(r)
            Return r
        End Function
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Reader As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Me.Reader = reader
        End Sub

        Public Function Read() As Boolean
            Return Reader.Read()
        End Function

        Public Function IsDBNull(ByVal i As Integer) As Boolean
            Return Reader.IsDBNull(i)
        End Function

        Public Function GetInt32(ByVal i As Integer) As Integer
            Return Convert.ToInt32(Reader.GetValue(i))
        End Function

        Public Function GetString(ByVal i As Integer) As String
            Return Reader.GetString(i)
        End Function

        Public Function GetDateTime(ByVal i As Integer) As DateTime
            Return Reader.GetDateTime(i)
        End Function

        Public Sub Close()
            If Not Reader.IsClosed Then Reader.Close()
        End Sub
    End Class

End Namespace
