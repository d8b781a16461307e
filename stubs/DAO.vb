' Stand-in for DAO (the Jet engine's object library) that Windows gave the program: DBEngine,
' Workspaces(0), OpenDatabase, Execute and Close on the same SQLite file as the OLE DB stand-in.
' SQLite text has no width, so "ALTER TABLE ... ALTER COLUMN ... TEXT(n)" is already done.
Imports System.Data.OleDb

Namespace Global.DAO

    Public Class DBEngine
        Public ReadOnly Property Workspaces(ByVal index As Integer) As Workspace
            Get
                Return New Workspace
            End Get
        End Property
    End Class

    Public Class Workspace
        Public Function OpenDatabase(ByVal path As String) As Database
            Return New Database(path)
        End Function
    End Class

    Public Class Database
        Private ReadOnly Con As New OleDbConnection

        Friend Sub New(ByVal path As String)
            Con.ConnectionString = "Data Source=" & path
            Con.Open()
        End Sub

        Public Sub Execute(ByVal sql As String)
            If sql.ToUpper().Contains(" ALTER COLUMN ") Then Exit Sub
            Call New OleDbCommand(sql, Con).ExecuteNonQuery()
        End Sub

        Public Sub Close()
            Con.Close()
        End Sub
    End Class
End Namespace
