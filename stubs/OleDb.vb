' Stand-in for the Jet OLE DB provider (System.Data.OleDb, Provider=Microsoft.Jet.OLEDB.4.0) that
' Windows gave the program. It keeps the members the program calls and does the work in SQLite
' through Mono.Data.Sqlite. As Jet did: the Data Source path may use "\" and a file name in any
' case, a missing file is an error, "?" binds by position whatever name a parameter is given, and
' SELECT DISTINCTROW is taken.
Imports System.IO
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Public Property ConnectionString As String
        Friend Db As SqliteConnection

        Public Sub Open()
            Dim m As Match = Regex.Match(ConnectionString, "Data Source=([^;]*)", RegexOptions.IgnoreCase)
            Db = New SqliteConnection("Data Source=" & JetPath(m.Groups(1).Value) & ";FailIfMissing=True")
            Db.Open()
        End Sub

        Public Sub Close()
            If Db IsNot Nothing Then Db.Close()
            Db = Nothing
        End Sub

        Public Function CreateCommand() As OleDbCommand
            Return New OleDbCommand("", Me)
        End Function

        ' A path as Windows wrote it: "\" as separator, the file name in any case.
        Friend Shared Function JetPath(ByVal path As String) As String
            path = path.Replace("\", "/")
            Dim dir As String = IO.Path.GetDirectoryName(path)
            If Not File.Exists(path) AndAlso Directory.Exists(dir) Then
                For Each f As String In Directory.GetFiles(dir)
                    If String.Compare(IO.Path.GetFileName(f), IO.Path.GetFileName(path), True) = 0 Then Return f
                Next
            End If
            Return path
        End Function
    End Class

    Public Class OleDbParameterCollection
        Friend Values As New List(Of Object)

        Public Sub AddWithValue(ByVal name As String, ByVal value As Object)
            Values.Add(If(value, DBNull.Value))
        End Sub

        Public Sub Clear()
            Values.Clear()
        End Sub
    End Class

    Public Class OleDbCommand
        Implements IDisposable
        Public Property CommandText As String
        Public ReadOnly Property Parameters As New OleDbParameterCollection
        Private ReadOnly Con As OleDbConnection

        Public Sub New(ByVal sql As String, ByVal connection As OleDbConnection)
            CommandText = sql
            Con = connection
        End Sub

        Private Function Sqlite() As SqliteCommand
            ' As Jet: a command on a connection that is not open fails with InvalidOperationException.
            If Con.Db Is Nothing Then Throw New InvalidOperationException("The command needs an open connection; the connection is closed.")
            Dim cmd As SqliteCommand = Con.Db.CreateCommand()
            cmd.CommandText = Regex.Replace(CommandText, "\bDISTINCTROW\b", "", RegexOptions.IgnoreCase)
            For Each v As Object In Parameters.Values
                cmd.Parameters.Add(New SqliteParameter With {.Value = v})
            Next
            Return cmd
        End Function

        Public Function ExecuteReader() As OleDbDataReader
            Return New OleDbDataReader(Sqlite().ExecuteReader())
        End Function

        Public Function ExecuteNonQuery() As Integer
            Using cmd As SqliteCommand = Sqlite()
                Return cmd.ExecuteNonQuery()
            End Using
        End Function

        Public Function ExecuteScalar() As Object
            Using cmd As SqliteCommand = Sqlite()
                Return cmd.ExecuteScalar()
            End Using
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
        End Sub
    End Class

    Public Class OleDbDataReader
        Private ReadOnly Rd As SqliteDataReader

        Friend Sub New(ByVal reader As SqliteDataReader)
            Rd = reader
        End Sub

        Public Function Read() As Boolean
            Return Rd.Read()
        End Function

        Public Sub Close()
            Rd.Close()
        End Sub

        Default Public ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return Rd(name)
            End Get
        End Property
    End Class
End Namespace
