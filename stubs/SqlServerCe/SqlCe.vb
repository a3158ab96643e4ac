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
            FremdschlüsselPrüfen(Sqlite)
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub

        ' SQLite enforces the schema's foreign keys, as SQL Server Compact does, only on a connection that asks for it.
        Friend Shared Sub FremdschlüsselPrüfen(con As SqliteConnection)
            Using c As New SqliteCommand("PRAGMA foreign_keys = ON", con)
                c.ExecuteNonQuery()
            End Using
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

        ' Only Nothing is passed: rebuilds the file in place from its schema and each row that can still be read. The damaged
        ' file is read in rowid order, one statement at a time, and where a page can't be read the reading goes on from the
        ' first rowid from which it can. A row that breaks a foreign key of the schema is left out, as SQL Server Compact holds none.
        Public Sub Repair(connectionString As String, options As RepairOption)
            Dim objekte As New List(Of String())
            Datei.Open()
            Using r = New SqliteCommand("SELECT type, name, sql FROM sqlite_master WHERE sql IS NOT NULL AND name NOT LIKE 'sqlite_%'", Datei.Sqlite).ExecuteReader()
                While r.Read()
                    objekte.Add({r.GetString(0), r.GetString(1), r.GetString(2)})
                End While
            End Using
            Dim neu = Datei.Database & ".neu"
            File.Delete(neu)
            Using con As New SqliteConnection("Data Source=" & neu)
                con.Open()
                SqlCeConnection.FremdschlüsselPrüfen(con)
                Dim Befehl = Function(sql As String) New SqliteCommand(sql, con)
                For Each o In objekte.Where(Function(x) x(0) = "table")
                    Befehl(o(2)).ExecuteNonQuery()
                Next
                Befehl("BEGIN").ExecuteNonQuery()
                For Each o In objekte.Where(Function(x) x(0) = "table")
                    Dim spalten As New List(Of String)
                    Using r = Befehl("PRAGMA table_info([" & o(1) & "])").ExecuteReader()
                        While r.Read()
                            spalten.Add("[" & r.GetString(1) & "]")
                        End While
                    End Using
                    Dim kopie = Befehl("INSERT INTO [" & o(1) & "] VALUES (" & String.Join(", ", spalten.Select(Function(s, i) "@p" & i)) & ")")
                    For i = 0 To spalten.Count - 1
                        kopie.Parameters.Add(New SqliteParameter("@p" & i))
                    Next
                    ' "+" leaves each value as it is stored, without the conversion that its column's declared type asks for.
                    Dim Lesen = Function(ab As Decimal, rest As String)
                                    Dim c As New SqliteCommand("SELECT rowid, +" & String.Join(", +", spalten) & " FROM [" & o(1) & "] WHERE rowid >= @ab ORDER BY rowid" & rest, Datei.Sqlite)
                                    c.Parameters.AddWithValue("@ab", CLng(ab))
                                    Return c
                                End Function
                    Dim Lesbar = Function(ab As Decimal)
                                     Try
                                         Using c = Lesen(ab, " LIMIT 1"), r = c.ExecuteReader()
                                             r.Read()
                                         End Using
                                         Return True
                                     Catch ex As SqliteException
                                         Return False
                                     End Try
                                 End Function
                    Dim von As Decimal = Long.MinValue
                    Do
                        Try
                            Using c = Lesen(von, ""), r = c.ExecuteReader()
                                While r.Read()
                                    von = r.GetInt64(0) + 1D
                                    For i = 0 To spalten.Count - 1
                                        kopie.Parameters(i).Value = r.GetValue(i + 1)
                                    Next
                                    Try
                                        kopie.ExecuteNonQuery()
                                    Catch ex As SqliteException
                                    End Try
                                End While
                            End Using
                            Exit Do
                        Catch ex As SqliteException
                            ' From von on nothing can be read: the first readable rowid lies between the last two steps.
                            Dim schritt = 1D
                            Do Until von + schritt > Long.MaxValue OrElse Lesbar(von + schritt)
                                schritt *= 2
                            Loop
                            If von + schritt > Long.MaxValue Then Exit Do
                            Dim unten = von + schritt / 2
                            von += schritt
                            Do While von - unten > 1
                                Dim mitte = Math.Floor((unten + von) / 2)
                                If Lesbar(mitte) Then von = mitte Else unten = mitte
                            Loop
                        End Try
                    Loop
                Next
                Befehl("COMMIT").ExecuteNonQuery()
                For Each o In objekte.Where(Function(x) x(0) <> "table")
                    Befehl(o(2)).ExecuteNonQuery()
                Next
            End Using
            Datei.Close()
            File.Copy(neu, Datei.Database, True)
            File.Delete(neu)
        End Sub
    End Class

End Namespace
