' Stands in for System.Data.SqlServerCe (SQL Server Compact, which is Windows only): each call is handed on to SQLite
' through Mono.Data.Sqlite; the .sdf file is an SQLite database.
Imports System.Data
Imports System.IO
Imports Mono.Data.Sqlite

Namespace System.Data.SqlServerCe

    Public Enum RepairOption
        RecoverCorruptedRows
    End Enum

    Public Class SqlCeConnection
        Implements IDisposable

        Friend ReadOnly Sqlite As New SqliteConnection()
        Public Property ConnectionString As String = ""

        Public Sub New()
        End Sub

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public ReadOnly Property DataSource As String
            Get
                Return CStr(New Common.DbConnectionStringBuilder() With {.ConnectionString = ConnectionString}("Data Source"))
            End Get
        End Property

        ' Data Source with |DataDirectory| as the AppDomain's DataDirectory, else the exe's folder
        Public ReadOnly Property Database As String
            Get
                Dim ordner = If(CStr(AppDomain.CurrentDomain.GetData("DataDirectory")), AppDomain.CurrentDomain.BaseDirectory)
                Return Path.GetFullPath(DataSource.Replace("|DataDirectory|", ordner & "\").Replace("\"c, Path.DirectorySeparatorChar))
            End Get
        End Property

        Public ReadOnly Property ServerVersion As String
            Get
                Return SqliteConnection.SQLiteVersion
            End Get
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            Sqlite.ConnectionString = "Data Source=" & Database & ";FailIfMissing=True"
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Sqlite.Dispose()
        End Sub
    End Class

    Public Class SqlCeCommand
        Implements IDisposable

        Private ReadOnly Befehl As SqliteCommand

        Public Sub New(commandText As String, connection As SqlCeConnection)
            Befehl = New SqliteCommand(commandText, connection.Sqlite)
        End Sub

        Public Function ExecuteNonQuery() As Integer
            Return Befehl.ExecuteNonQuery()
        End Function

        Public Function ExecuteReader() As IDataReader
            Return Befehl.ExecuteReader()
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            Befehl.Dispose()
        End Sub
    End Class

    ' Works on the closed database file that the connection string names.
    Public Class SqlCeEngine
        Private ReadOnly Datei As SqlCeConnection

        Public Sub New(connectionString As String)
            Datei = New SqlCeConnection(connectionString)
        End Sub

        Private Function Ausführen(sql As String) As Object
            Datei.Open()
            Try
                Return New SqliteCommand(sql, Datei.Sqlite).ExecuteScalar()
            Finally
                Datei.Close()
            End Try
        End Function

        Public Function Verify() As Boolean
            Try
                Return CStr(Ausführen("PRAGMA integrity_check")) = "ok"
            Catch ex As SqliteException When ex.ErrorCode = SQLiteErrorCode.Corrupt
                Return False
            End Try
        End Function

        ' Only Nothing is passed: compacts in place.
        Public Sub Compact(connectionString As String)
            Ausführen("VACUUM")
        End Sub

        Public Sub Shrink()
            Ausführen("VACUUM")
        End Sub

        ' Only Nothing is passed: rebuilds the file in place from its schema and each row that can still be read.
        Public Sub Repair(connectionString As String, options As RepairOption)
            Dim objekte As New List(Of String())
            Datei.Open()
            Using r = New SqliteCommand("SELECT type, name, sql FROM sqlite_master WHERE sql IS NOT NULL AND name NOT LIKE 'sqlite_%'", Datei.Sqlite).ExecuteReader()
                While r.Read()
                    objekte.Add({r.GetString(0), r.GetString(1), r.GetString(2)})
                End While
            End Using
            Datei.Close()
            Dim neu = Datei.Database & ".neu"
            File.Delete(neu)
            Using con As New SqliteConnection("Data Source=" & neu)
                con.Open()
                Dim Befehl = Function(sql As String) New SqliteCommand(sql, con)
                For Each o In objekte.Where(Function(x) x(0) = "table")
                    Befehl(o(2)).ExecuteNonQuery()
                Next
                Dim attach = Befehl("ATTACH DATABASE @datei AS alt")
                attach.Parameters.AddWithValue("@datei", Datei.Database)
                attach.ExecuteNonQuery()
                Befehl("BEGIN").ExecuteNonQuery()
                For Each o In objekte.Where(Function(x) x(0) = "table")
                    Dim ids As New HashSet(Of Long)
                    Try
                        Using r = Befehl("SELECT rowid FROM alt.[" & o(1) & "] NOT INDEXED").ExecuteReader()
                            While r.Read()
                                ids.Add(r.GetInt64(0))
                            End While
                        End Using
                    Catch ex As SqliteException When ex.ErrorCode = SQLiteErrorCode.Corrupt
                    End Try
                    Dim kopie = Befehl("INSERT INTO main.[" & o(1) & "] SELECT * FROM alt.[" & o(1) & "] WHERE rowid = @id")
                    For Each id In ids
                        kopie.Parameters.Clear()
                        kopie.Parameters.AddWithValue("@id", id)
                        Try
                            kopie.ExecuteNonQuery()
                        Catch ex As SqliteException When ex.ErrorCode = SQLiteErrorCode.Corrupt
                        End Try
                    Next
                Next
                Befehl("COMMIT").ExecuteNonQuery()
                Befehl("DETACH DATABASE alt").ExecuteNonQuery()
                For Each o In objekte.Where(Function(x) x(0) <> "table")
                    Befehl(o(2)).ExecuteNonQuery()
                Next
            End Using
            File.Copy(neu, Datei.Database, True)
            File.Delete(neu)
        End Sub
    End Class

End Namespace
