' Holds the database settings dialog. It saves the dialog's choices in My.Settings and works on
' the database in two ways. Through one shared SqlCeConnection it connects, runs SQL, shrinks,
' compacts, repairs and copies the database file. Through MainFrm's in-memory dataset and grids it
' exports and imports CSV and backs up and restores XML. The engine and SQL helpers rely on
' DBCONNECT having set the connection string first, and DBDISCONNECT refills MainFrm's tables
' afterwards. Every status line goes to MeldungTextBox through Meldung.
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Text
Imports System.Data.SqlServerCe

Public Class EinstellungenDBFrm
    ''' <summary>
    ''' Chooses how CSVExport walks the grid rows; ExportCSVButton_Click picks TABELLE for
    ''' SelComboBox index 0 and SELEKTION for any other index.
    ''' </summary>
    Public Enum ExportModus As Byte
        SELEKTION = 1
        TABELLE = 2
    End Enum
    ''' <summary>
    ''' Chooses whether CSVImport first removes all bound rows (OVERWRITE) or only adds to them
    ''' (APPEND).
    ''' </summary>
    Public Enum ImportModus As Byte
        OVERWRITE = 1
        APPEND = 2
    End Enum

    ''' <summary>
    ''' The one connection used by every DB helper; it has no connection string until DBCONNECT
    ''' assigns it, so the engine helpers and DBSQLCOMMAND need DBCONNECT to have run first.
    ''' </summary>
    Dim con As New System.Data.SqlServerCe.SqlCeConnection

    ''' <summary>
    ''' Disposing on close throws away the form's state, so anything that must survive until the
    ''' next opening has to be stored in My.Settings, which Load reads again.
    ''' </summary>
    Private Sub EinstellungenDBFrm_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Me.Dispose()
    End Sub

    ''' <summary>
    ''' Restores the controls from My.Settings, fills the table list from MainFrm's dataset and sets
    ''' the tooltips; the tab index is stored as a string and converted back with CInt.
    ''' </summary>
    Private Sub EinstellungenDBFrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Einstellungsdialog für Datenbank aufrufen

        DatabaseTabControl.SelectedIndex = CInt(My.Settings.DatabaseTabControlIndex)
        SQLTextBox.Text = My.Settings.SQLCommand
        BackupPathTextBox.Text = My.Settings.BackupPath
        IDCheckBox.Checked = My.Settings.ShowDBID

        Dim i As Integer

        ' The first table is selected as a default, and the saved CSV table name replaces it only
        ' when IndexOf finds it (a result above -1).
        TableComboBox.Items.Clear()
        For i = 0 To MainFrm.DAS5DatabaseDataSet.Tables.Count - 1
            TableComboBox.Items.Add(MainFrm.DAS5DatabaseDataSet.Tables(i).TableName)
        Next
        If TableComboBox.Items.Count > 0 Then
            TableComboBox.SelectedIndex = 0
        End If
        i = TableComboBox.Items.IndexOf(My.Settings.CSVTablename)
        If i > -1 Then
            TableComboBox.SelectedIndex = i
        End If
        ' An empty saved separator selects the first list entry; otherwise the saved text is
        ' looked up among the combo items.
        If My.Settings.CSVSeparator = "" Then
            ExportSeparatorComboBox.SelectedIndex = 0
        Else
            ExportSeparatorComboBox.SelectedIndex = ExportSeparatorComboBox.Items.IndexOf(My.Settings.CSVSeparator)
        End If
        SelComboBox.SelectedIndex = My.Settings.CSVSelIndex
        ModComboBox.SelectedIndex = My.Settings.CSVModIndex
        BackupComboBox.SelectedIndex = My.Settings.AutoBackupIndex

        SetTooltips()

    End Sub
    Private Sub SetTooltips()
        ToolTip.SetToolTip(Me.BackupButton, My.Resources.TTSaveDatabase)
        ToolTip.SetToolTip(Me.RestoreButton, My.Resources.TTRestoreDatabase)
        ToolTip.SetToolTip(Me.DurchsuchenButton, My.Resources.TTChooseSavePath)
        ToolTip.SetToolTip(Me.BackupPathTextBox, My.Resources.TTSavepath)
        ToolTip.SetToolTip(Me.BackupComboBox, My.Resources.TTBackupInterval)
    End Sub

    ' Sub zum Ausgeben von Meldungen
    Private Sub Meldung(ByVal s As String)
        ' Each message is put after a line break, so the first message in an empty box follows an
        ' empty first line.
        MeldungTextBox.Text = MeldungTextBox.Text + vbCrLf + s
        ' scrollt automatisch ans Ende
        MeldungTextBox.SelectionStart = Len(MeldungTextBox.Text)
        MeldungTextBox.ScrollToCaret()

    End Sub

    ''' <summary>
    ''' The connection is closed before the connection string is assigned, because ADO.NET does not
    ''' allow the string to change on an open connection; the string is read at call time, so
    ''' changed settings take effect on the next connect.
    ''' </summary>
    Private Sub DBCONNECT()
        ' verbindet mit der in den Settings definierten Datenbank

        If con.State = ConnectionState.Open Then
            ' Verbindung trennen
            con.Close()
        End If
        ' erst bei Aufruf wird connectionstring ausgelesen
        con.ConnectionString = My.Settings.DAS5DatabaseConnectionString

        Try
            ' Verbindung herstellen und Meldung geben
            con.Open()
        Catch ex As Exception
            Meldung("Fehler beim Öffnen der DB")
        End Try
        ' These status lines are written whether or not Open succeeded; a failure shows up only as
        ' the error line above them.
        Meldung("CONNECT " & con.State.ToString)
        Meldung("Version " & con.ServerVersion.ToString)
        Meldung("Database name " & con.Database.ToString)
        Meldung("Datenquelle " & con.DataSource.ToString)

    End Sub

    ''' <summary>
    ''' Runs any SQL text as a non-query on con, so DBCONNECT must have opened the connection first;
    ''' any failure, including a closed connection, is caught and written out as a message.
    ''' </summary>
    Private Sub DBSQLCOMMAND(ByVal strSQL As String)
        ' beliebigen SQL Befehl auf Datenbank anwenden
        Dim cmd As SqlCeCommand
        Dim returnvalue As Integer
        Try
            cmd = New SqlCeCommand(strSQL, con)

            ' ExecuteNonQuery returns the number of changed rows for INSERT, UPDATE and DELETE and
            ' -1 for other statements, so a DDL command reports -1.
            returnvalue = cmd.ExecuteNonQuery
            Meldung("Rows affected by SQL Command " & returnvalue.ToString)

        Catch ex As Exception
            Meldung("Fehlermeldung: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Closes con and then refills MainFrm's four tables from the database so the grids show
    ''' changes made through SQL or the engine; EnforceConstraints is off while filling so the
    ''' tables can load in any order, and switching it back on checks all loaded rows together.
    ''' </summary>
    Private Sub DBDISCONNECT()
        ' Verbindung zur DB trennen
        con.Close()
        Meldung("DISCONNECT " & con.State.ToString)

        ' Datasets neu laden
        MainFrm.DAS5DatabaseDataSet.EnforceConstraints = False
        MainFrm.MessdatenTableAdapter.Fill(MainFrm.DAS5DatabaseDataSet.Messdaten)
        MainFrm.MessungenTableAdapter.Fill(MainFrm.DAS5DatabaseDataSet.Messungen)
        MainFrm.MessorteTableAdapter.Fill(MainFrm.DAS5DatabaseDataSet.Messorte)
        MainFrm.KundenTableAdapter.Fill(MainFrm.DAS5DatabaseDataSet.Kunden)
        MainFrm.DAS5DatabaseDataSet.EnforceConstraints = True

    End Sub

    ''' <summary>
    ''' SqlCeEngine needs the file without an open connection, so the helper closes con, shrinks,
    ''' and reopens it only if it was open before; the same close, work, restore pattern is used by
    ''' DBRepair, DBCompact, DBBackup and DBRestore.
    ''' </summary>
    Private Sub DBShrink()
        ' Datenbank verkleinern
        Dim DBState As System.Data.ConnectionState
        Dim DBEngine As SqlCeEngine

        ' prüfen, ob DB geöffnet ist, ggf. schliessen.

        DBState = con.State
        ' Comparing State.ToString with "Open" has the same effect as comparing the enum with
        ' ConnectionState.Open.
        If con.State.ToString = "Open" Then con.Close()

        'Objekt vom Typ SQLCEEngine anlegen
        DBEngine = New SqlCeEngine(con.ConnectionString)

        Meldung("Start shrinking...")
        ' Shrink reclaims empty pages inside the same database file.
        DBEngine.Shrink()
        Meldung("Shrinking finished.")

        If DBState.ToString = "Open" Then con.Open()

    End Sub

    ''' <summary>
    ''' Verifies the database file and repairs it with RecoverCorruptedRows when the check fails;
    ''' the result is True only when a repair ran, and False when the file already verified as
    ''' sound.
    ''' </summary>
    Private Function DBRepair() As Boolean
        ' zur testung und reperatur
        Dim DBValid As Boolean = False
        ' prüfen, ob DB geöffnet ist, ggf. schliessen.
        Dim DBEngine As SqlCeEngine = New SqlCeEngine(con.ConnectionString)

        Dim DBState As System.Data.ConnectionState = con.State
        If con.State.ToString = "Open" Then con.Close()

        Meldung("Starting verify...")
        If Not DBEngine.Verify Then
            Meldung("Database is corrupted. Repairing...")
            ' Passing Nothing as the connection string makes Repair write into the source database
            ' itself.
            DBEngine.Repair(Nothing, RepairOption.RecoverCorruptedRows)
            Meldung("Repairing finished")
            DBValid = True
        Else
            Meldung("Database status ok. Nothing to repair.")
        End If

        If DBState.ToString = "Open" Then con.Open()

        Return DBValid
    End Function

    Private Sub DBCompact()
        ' komprimieren
        Dim DBEngine As SqlCeEngine
        ' prüfen, ob DB geöffnet ist, ggf. schliessen.
        Dim DBState As System.Data.ConnectionState = con.State
        If con.State.ToString = "Open" Then con.Close()

        DBEngine = New SqlCeEngine(con.ConnectionString)
        Meldung("Start compacting...")
        ' Compact with Nothing rebuilds the database in place instead of into a new file.
        DBEngine.Compact(Nothing)
        Meldung("Compacting finished.")

        If DBState.ToString = "Open" Then con.Open()

    End Sub

    ''' <summary>
    ''' Copies the database file to sDateiname, overwriting any existing file, and returns True only
    ''' if the target exists afterwards; it uses con.Database as the source path, so con must carry
    ''' a connection string already.
    ''' </summary>
    Private Function DBBackup(ByVal sDateiname As String) As Boolean
        ' Datenbankdatei kopieren
        Dim success As Boolean = False

        Dim DBState As System.Data.ConnectionState
        ' prüfen, ob DB geöffnet ist, ggf. schliessen.
        DBState = con.State
        If con.State.ToString = "Open" Then con.Close()
        ' When the source file is not found, nothing is copied, no message is written and False is
        ' returned.
        If System.IO.File.Exists(con.Database.ToString) Then
            System.IO.File.Copy(con.Database.ToString, sDateiname, True)

            ' Success is judged only by the target existing after the copy, so a file left from an
            ' earlier run with the same name also counts.
            If System.IO.File.Exists(sDateiname) Then
                Meldung("BACKUP to " & sDateiname)
                success = True
            Else
                Meldung("BACKUP to " & sDateiname & " failed.")
            End If
        End If
        If DBState.ToString = "Open" Then con.Open()

        Return success
    End Function

    ''' <summary>
    ''' Copies a backup file over the file named by con.Database, closing and reopening the
    ''' connection around the copy; it returns False without a message when the backup file does not
    ''' exist.
    ''' </summary>
    Private Function DBRestore(ByVal sDateiname As String) As Boolean
        ' Datenbank wiederherstellen
        Dim success As Boolean = False
        ' Wiederherstellen
        Dim DBState As System.Data.ConnectionState
        ' prüfen, ob DB geöffnet ist, ggf. schliessen.
        DBState = con.State
        If con.State.ToString = "Open" Then con.Close()

        ' testen, ob Datei existiert
        If System.IO.File.Exists(sDateiname) Then
            ' The third argument True allows the existing database file to be overwritten.
            System.IO.File.Copy(sDateiname, con.Database, True)
            If System.IO.File.Exists(con.Database) Then
                Meldung("RESTORE to " & con.Database)
                success = True
            End If
        End If
        If DBState.ToString = "Open" Then con.Open()

        Return success

    End Function

    Private Sub DBConnectButton_Click(sender As Object, e As EventArgs) Handles DBConnectButton.Click
        DBCONNECT()
    End Sub

    Private Sub DBDisconnectButton_Click(sender As Object, e As EventArgs) Handles DBDisconnectButton.Click
        DBDISCONNECT()
    End Sub

    Private Sub DBSQLCommandButton_Click(sender As Object, e As EventArgs) Handles DBSQLCommandButton.Click
        DBSQLCOMMAND(SQLTextBox.Text)
    End Sub

    Private Sub DeleteKundenButton_Click(sender As Object, e As EventArgs) Handles DeleteKundenButton.Click
        DBSQLCOMMAND("DELETE FROM Kunden")
    End Sub

    Private Sub DeleteMessorteButton_Click(sender As Object, e As EventArgs) Handles DeleteMessorteButton.Click
        DBSQLCOMMAND("DELETE FROM Messorte")
    End Sub

    Private Sub DeleteMessungenButton_Click(sender As Object, e As EventArgs) Handles DeleteMessungenButton.Click
        DBSQLCOMMAND("DELETE FROM Messungen")
    End Sub

    Private Sub DeleteMessdatenButton_Click(sender As Object, e As EventArgs) Handles DeleteMessdatenButton.Click
        DBSQLCOMMAND("DELETE FROM Messdaten")
    End Sub

    Private Sub CompactButton_Click(sender As Object, e As EventArgs) Handles CompactButton.Click
        DBCompact()
    End Sub

    Private Sub ShrinkButton_Click(sender As Object, e As EventArgs) Handles ShrinkButton.Click
        DBShrink()
    End Sub

    Private Sub RepairButton_Click(sender As Object, e As EventArgs) Handles RepairButton.Click
        DBRepair()
    End Sub
    ''' <summary>
    ''' Maps the selected separator entry to a character; "TAB" becomes a tab, and any entry not in
    ''' the list falls back to a comma.
    ''' </summary>
    Public Function GetCSVSeparator() As Char
        ' Datenbankexporte und Importe mit Separationszeichen durchführen.
        If ExportSeparatorComboBox.Items(ExportSeparatorComboBox.SelectedIndex) = "," Then
            Return CChar(",")
        ElseIf ExportSeparatorComboBox.Items(ExportSeparatorComboBox.SelectedIndex) = ";" Then
            Return CChar(";")
        ElseIf ExportSeparatorComboBox.Items(ExportSeparatorComboBox.SelectedIndex) = "|" Then
            Return CChar("|")
        ElseIf ExportSeparatorComboBox.Items(ExportSeparatorComboBox.SelectedIndex) = "TAB" Then
            Return CChar(vbTab)
        Else
            ' Default when the entry matches none of the known separators.
            Return CChar(",")
        End If

    End Function

    ''' <summary>
    ''' Writes the grid that belongs to Tablename to ExportFile in the system default ANSI encoding,
    ''' overwriting the file: first a header of the visible column captions, then one line per grid
    ''' row; it returns False after an error box if anything throws.
    ''' </summary>
    Private Function CSVExport(ByVal Tablename As String, ByVal ExportFile As String, ByVal ExportMode As ExportModus) As Boolean
        Dim ok As Boolean = True
        Dim i As Integer
        Dim dt As DataTable
        Dim dg As DataGridView
        Dim row As DataGridViewRow
        Dim zeile As String
        Dim csvChar As Char

        csvChar = GetCSVSeparator()

        ' Kunden (table 0) is the default when Tablename matches none of the names; two names are
        ' literals and two come from resources, so the combo entries from the dataset must equal
        ' these strings to reach tables 1 to 3.
        dt = MainFrm.DAS5DatabaseDataSet.Tables(0)
        dg = MainFrm.KundenDataGridView
        If Tablename = "Kunden" Then
            dt = MainFrm.DAS5DatabaseDataSet.Tables(0)
            dg = MainFrm.KundenDataGridView
        End If

        If Tablename = My.Resources.MeasurementSite Then
            dt = MainFrm.DAS5DatabaseDataSet.Tables(1)
            dg = MainFrm.MessorteDataGridView
        End If
        If Tablename = My.Resources.Measurements Then
            dt = MainFrm.DAS5DatabaseDataSet.Tables(2)
            dg = MainFrm.MessungenDataGridView
        End If
        If Tablename = "Messdaten" Then
            dt = MainFrm.DAS5DatabaseDataSet.Tables(3)
            dg = MainFrm.MessdatenDataGridView
        End If

        Try
            ' stream aufbauen
            Using sw As New System.IO.StreamWriter(ExportFile, False, System.Text.Encoding.Default)
                ' header ausgeben
                zeile = ""
                ' Only visible columns go into the header, in grid column order, each followed by
                ' the separator.
                For i = 0 To dg.Columns.Count - 1
                    If dg.Columns(i).Visible = True Then
                        zeile = zeile + dg.Columns(i).HeaderText + csvChar
                    End If
                Next
                ' Drops the trailing separator: with visible headers Name and Ort and ";" the line
                ' builds as "Name;Ort;" and is written as "Name;Ort".
                If zeile.EndsWith(csvChar) Then zeile = zeile.Remove(zeile.Length - 1)
                sw.Write(zeile)
                ' Holds the visible header names.
                Dim schluessel As String() = zeile.Split(csvChar)

                sw.Write(sw.NewLine)

                ' Both modes walk every row of the grid; SELEKTION trims each value and leaves out
                ' cells whose value is Nothing, while TABELLE writes each visible cell's value
                ' unchanged.
                Select Case ExportMode
                    Case ExportModus.SELEKTION
                        Dim rowCount As Integer
                        ' Rows are visited by index from 0 to RowCount - 1, in the grid's current
                        ' display order.
                        For rowCount = 0 To dg.RowCount - 1
                            zeile = ""
                            For i = 0 To dg.Columns.Count - 1
                                If dg.Rows(rowCount).Cells(i).Value IsNot Nothing Then
                                    If dg.Columns(i).Visible = True Then
                                        zeile = zeile + Trim(dg.Rows(rowCount).Cells(i).Value.ToString) + csvChar
                                    End If
                                End If

                            Next
                            If zeile.EndsWith(csvChar) Then zeile = zeile.Remove(zeile.Length - 1)
                            sw.Write(zeile)
                            sw.Write(sw.NewLine)
                        Next

                    ' For Each visits the same rows as the loop above, and each visible cell's
                    ' Value is turned into text with ToString.
                    Case ExportModus.TABELLE
                        For Each row In dg.Rows
                            zeile = ""
                            ' Every visible grid column is written, one field per header.
                            For i = 0 To dg.Columns.Count - 1
                                If dg.Columns(i) IsNot Nothing Then
                                    If dg.Columns(i).Visible = True Then
                                        zeile = zeile + row.Cells(i).Value.ToString() + csvChar
                                    End If
                                End If
                            Next
                            If zeile.EndsWith(csvChar) Then zeile = zeile.Remove(zeile.Length - 1)
                            sw.Write(zeile)
                            sw.Write(sw.NewLine)

                        Next

                End Select
            End Using
        Catch ex As Exception
            ' The Using block has already closed the file at this point, so a partly written
            ' export stays on disk.
            MsgBox("Error building datatable: " & ex.Message)
            ok = False

        End Try

        Return ok
    End Function

    ''' <summary>
    ''' Reads ImportFile in the system default ANSI encoding and adds one new row to the grid's
    ''' BindingSource per data line after the header; with OVERWRITE the existing bound rows are
    ''' removed first, and any exception shows an error box and returns False.
    ''' </summary>
    Private Function CSVImport(ByVal Tablename As String, ByVal ImportFile As String, ByVal ImportMode As ImportModus) As Boolean
        Dim ok As Boolean = True
        Dim col As DataGridViewColumn
        Dim row_array() As String
        Dim dt As DataTable
        Dim dg As DataGridView
        Dim bs As BindingSource
        Dim row As DataGridViewRow
        Dim csvChar As Char

        csvChar = GetCSVSeparator()

        ' The table, grid and binding source are chosen from Tablename with the same rules as in
        ' CSVExport, again with Kunden as the default.
        dt = MainFrm.DAS5DatabaseDataSet.Tables(0)
        dg = MainFrm.KundenDataGridView
        bs = MainFrm.KundenBindingSource

        If Tablename = "Kunden" Then
            dt = MainFrm.DAS5DatabaseDataSet.Tables(0)
            dg = MainFrm.KundenDataGridView
            bs = MainFrm.KundenBindingSource
        End If
        If Tablename = My.Resources.MeasurementSite Then
            dt = MainFrm.DAS5DatabaseDataSet.Tables(1)
            dg = MainFrm.MessorteDataGridView
            bs = MainFrm.MessorteBindingSource
        End If
        If Tablename = My.Resources.Measurements Then
            dt = MainFrm.DAS5DatabaseDataSet.Tables(2)
            dg = MainFrm.MessungenDataGridView
            bs = MainFrm.MessungenBindingSource

        End If
        If Tablename = "Messdaten" Then
            dt = MainFrm.DAS5DatabaseDataSet.Tables(3)
            dg = MainFrm.MessdatenDataGridView
            bs = MainFrm.MessdatenBindingSource

        End If

        Dim sr As System.IO.StreamReader = Nothing
        Try
            Dim myZeile As String
            ' stream aufbauen
            sr = New System.IO.StreamReader(ImportFile, System.Text.Encoding.Default)
            'Datagrid leeren
            If ImportMode = ImportModus.OVERWRITE Then
                ' Selecting all rows and removing each row's DataBoundItem through the
                ' BindingSource deletes the bound records from the underlying table rather than
                ' only hiding them in the grid.
                dg.SelectAll()
                For Each row In dg.SelectedRows
                    bs.Remove(row.DataBoundItem)
                Next
            End If
            'header lesen
            Dim zeile As String = sr.ReadLine
            ' The header line is read and split, but fields are assigned to columns by position
            ' rather than by matching these names.
            Dim schluessel As String() = zeile.Split(csvChar)

            ' Peek returns -1 at the end of the stream, so the loop stops after the last line; an
            ' empty file makes zeile Nothing, the Split above throws, and the import ends in the
            ' error box.
            While sr.Peek <> -1

                myZeile = sr.ReadLine
                row_array = myZeile.Split(csvChar)

                ' AddNew creates the new row and makes it bs.Current, which the loop below fills.
                bs.AddNew()

                For i As Integer = 0 To dg.Columns.Count - 1
                    col = dg.Columns(i)

                    ' Spaltenbezeichnungen müssen übereinstimmen (Header)
                    If i <= row_array.Count - 1 Then
                        ' Field i goes to the data column named by grid column i's HeaderText,
                        ' counting hidden columns too; with the line "1;Meier;Berlin" fields 0 to
                        ' 2 fill grid columns 0 to 2, columns without a field keep their defaults,
                        ' and extra fields are ignored.
                        bs.Current(col.HeaderText) = row_array(i)
                    End If

                Next

                ' EndEdit commits the new row to the DataTable; rows committed before a later
                ' error stay in the table.
                bs.EndEdit()

            End While
            sr.Close()

        Catch ex As Exception
            MsgBox("Error building datatable: " & ex.Message)
            ok = False
        Finally
            ' Runs on both success and error; closing an already closed StreamReader does nothing,
            ' so the earlier Close causes no problem.
            If sr IsNot Nothing Then sr.Close()

        End Try

        Return ok
    End Function

    ''' <summary>
    ''' Unlike OK_Button_Click, the chosen folder is saved to My.Settings right away with Save.
    ''' </summary>
    Private Sub DurchsuchenButton_Click(sender As Object, e As EventArgs) Handles DurchsuchenButton.Click

        If FolderBrowserDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            BackupPathTextBox.Text = FolderBrowserDialog.SelectedPath
            My.Settings.BackupPath = BackupPathTextBox.Text
            My.Settings.Save()
        End If
    End Sub

    ''' <summary>
    ''' Backs up by copying the database file: DBCONNECT supplies the connection string that
    ''' DBBackup needs for con.Database, and DBDISCONNECT afterwards closes con and reloads
    ''' MainFrm's tables.
    ''' </summary>
    Public Sub Sichern_old()
        ' Datenbank über die system.data.Sqlserverce Funktionen sicher
        ' funktioniert nicht ohne SQL-Server Workgroup

        ' settings laden
        BackupPathTextBox.Text = My.Settings.BackupPath
        Dim sDateiname As String

        ' Dateinamen aufbauen
        sDateiname = BackupPathTextBox.Text + "\" + Format(Date.Now, "yyyyddMMHHmm") + ".bak"

        DBCONNECT()

        ' dtLetzteSicherung is set to Now only when the copy is confirmed.
        If DBBackup(sDateiname) Then
            ' sichern durchführen
            MessageBox.Show(My.Resources.DatabaseSavedTo + vbCr & sDateiname + vbCr + "durchgeführt.", My.Resources.SaveDatabase, MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtLetzteSicherung = Now
        Else
            MessageBox.Show(My.Resources.DatabaseCouldntBeSaved + vbCr + sDateiname, My.Resources.SaveDatabase, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        DBDISCONNECT()

    End Sub

    ''' <summary>
    ''' Backs up MainFrm's dataset as XML into the backup folder under a name built from the current
    ''' time; any error is swallowed, and the user only sees a success or failure box.
    ''' </summary>
    Public Sub Sichern()
        ' Datenbank über writexml sichern

        Dim success As Boolean

        ' settings laden
        BackupPathTextBox.Text = My.Settings.BackupPath
        ' The name pattern is year, day, month, 24-hour hour, minute, e.g. 14:05 ends in 1405.bak.
        Dim sDateiname As String

        ' Dateinamen aufbauen
        sDateiname = BackupPathTextBox.Text + "\" + Format(Date.Now, "yyyyddMMHHmm") + ".bak"

        success = False
        Try


            ' Two backups in the same minute get the same name, and CreateText overwrites the
            ' earlier file.
            Using sw As System.IO.StreamWriter = System.IO.File.CreateText(sDateiname)


                ' GetXml writes only the data without a schema, so restoring depends on the typed
                ' dataset already having its tables, which Wiederherstellen reads the file into.
                sw.Write(MainFrm.DAS5DatabaseDataSet.GetXml())
                sw.Flush()
                sw.Close()
            End Using

            ' Reached only if creating and writing the file threw nothing.
            success = True
        Catch ex As Exception

        End Try


        If success Then
            ' sichern durchführen
            MessageBox.Show(My.Resources.DatabaseSavedTo & vbCr & sDateiname, My.Resources.SaveDatabase, MessageBoxButtons.OK, MessageBoxIcon.Information)
            dtLetzteSicherung = Now
        Else
            MessageBox.Show(My.Resources.DatabaseCouldntBeSaved & vbCr & sDateiname, My.Resources.SaveDatabase, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

    End Sub

    Private Sub BackupButton_Click(sender As Object, e As EventArgs) Handles BackupButton.Click
        Sichern()

    End Sub

    Private Sub RestoreButton_Click(sender As Object, e As EventArgs) Handles RestoreButton.Click
        Wiederherstellen()
    End Sub

    ''' <summary>
    ''' Lets RestoreSourceFrm choose a backup file, then replaces the contents of MainFrm's dataset
    ''' with the XML from that file and reports the result.
    ''' </summary>
    Private Sub Wiederherstellen()
        Dim success As Boolean = False
        ' datei auswählen

        If RestoreSourceFrm.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                ' datei wird eingelesen
                MainFrm.DAS5DatabaseDataSet.Clear()
                ' The dataset is cleared before reading, so if ReadXml fails the grids are left
                ' empty or only partly loaded.
                MainFrm.DAS5DatabaseDataSet.ReadXml(RestoreSourceFrm.filename)

                success = True
            Catch ex As Exception

            End Try
            ' The message shows the backup through DateOfFile2Text with the chosen file name, on
            ' both success and failure.
            If success Then
                MessageBox.Show(My.Resources.DatabaseRestoredFrom + vbCr + DateOfFile2Text(RestoreSourceFrm.filename), My.Resources.RestoreDatabase, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                MessageBox.Show(My.Resources.DatabaseCouldntBeRestoredFrom + vbCr + DateOfFile2Text(RestoreSourceFrm.filename), My.Resources.RestoreDatabase, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End If

    End Sub

    ''' <summary>
    ''' The order matters: DBCONNECT supplies the connection string for both engine calls, each
    ''' engine call closes and reopens con itself, and DBDISCONNECT reloads MainFrm's tables after
    ''' the file has been rewritten.
    ''' </summary>
    Private Sub RepairAndCompactButton_Click(sender As Object, e As EventArgs) Handles RepairAndCompactButton.Click

        DBCONNECT()
        DBRepair()
        DBCompact()
        DBDISCONNECT()

        MessageBox.Show("Die Datenbank wurde komprimiert und repariert.", "Komprimierung und Reparatur", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    ''' <summary>
    ''' Asks for a target file, stores its name, chooses the mode from SelComboBox and exports the
    ''' table selected in TableComboBox; a success box appears only when CSVExport returns True,
    ''' since it reports its own errors.
    ''' </summary>
    Private Sub ExportCSVButton_Click(sender As Object, e As EventArgs) Handles ExportCSVButton.Click

        Dim exports As ExportModus

        If My.Settings.CSVFile <> "" Then
            ' Only the file name is kept in My.Settings, so the dialog suggests the last name but
            ' not the last folder.
            SaveFileDialog.FileName = System.IO.Path.GetFileName(My.Settings.CSVFile)
        End If
        With SaveFileDialog
            .Filter = My.Resources.CSVFilter

            .AddExtension = True
            .Title = "Exportdatei speichern"

        End With
        If SaveFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            My.Settings.CSVFile = System.IO.Path.GetFileName(SaveFileDialog.FileName)
            My.Settings.Save()


            ' SelComboBox index 0 means the whole table, so it maps to TABELLE.
            If SelComboBox.SelectedIndex = 0 Then
                exports = ExportModus.TABELLE
            Else
                exports = ExportModus.SELEKTION
            End If


            If CSVExport(CStr(TableComboBox.Items(TableComboBox.SelectedIndex)), SaveFileDialog.FileName, exports) Then

                MessageBox.Show("Der Datenexport wurde in die Datei" & vbCr & SaveFileDialog.FileName & vbCr & "durchgeführt.", "Datenexport", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Asks for a CSV file and imports it into the selected table; ModComboBox index 0 means
    ''' OVERWRITE and needs a confirmation first, and cancelling leaves ok False, so no box is
    ''' shown.
    ''' </summary>
    Private Sub ImportCSVButton_Click(sender As Object, e As EventArgs) Handles ImportCSVButton.Click

        Dim ok As Boolean = False

        Dim [imports] As ImportModus


        If My.Settings.CSVFile <> "" Then
            OpenFileDialog.FileName = System.IO.Path.GetFileName(My.Settings.CSVFile)
        End If
        With OpenFileDialog
            .Filter = My.Resources.CSVFilter
            .AddExtension = True
            .Title = "Importdatei öffnen"

        End With
        If OpenFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            My.Settings.CSVFile = System.IO.Path.GetFileName(OpenFileDialog.FileName)
            My.Settings.Save()

            If ModComboBox.SelectedIndex = 0 Then

                If MessageBox.Show("Achtung: Sie löschen alle Datensätze der Tabelle inklusive der entsprechenden Verweise." + vbCr + "Wollen Sie wirklich fortfahren ?", "Sicherheitsabfrage", MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = Windows.Forms.DialogResult.OK Then
                    [imports] = ImportModus.OVERWRITE
                    ok = CSVImport(CStr(TableComboBox.Items(TableComboBox.SelectedIndex)), OpenFileDialog.FileName, [imports])
                End If
            Else
                [imports] = ImportModus.APPEND
                ok = CSVImport(CStr(TableComboBox.Items(TableComboBox.SelectedIndex)), OpenFileDialog.FileName, [imports])
            End If
            If ok Then
                MessageBox.Show("Der Datenimport wurde aus der Datei" & vbCr & OpenFileDialog.FileName & vbCr & "durchgeführt.", My.Resources.Fileimport, MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Writes the table name and then one line per column with the column name and its .NET type,
    ''' separated by a tab, for example "Name" followed by a tab and "System.String".
    ''' </summary>
    Private Sub ShowTableStructure(aTable As DataTable)
        Dim i As Integer
        Dim fieldname As String
        Dim fieldtype As String

        Meldung("Structure : " + aTable.TableName)
        For i = 0 To aTable.Columns.Count - 1
            fieldname = aTable.Columns(i).ColumnName
            fieldtype = aTable.Columns(i).DataType.ToString
            Meldung(fieldname + vbTab + fieldtype)
        Next
    End Sub

    ''' <summary>
    ''' Lists the structure of the first four tables of MainFrm's dataset, with an empty line after
    ''' each.
    ''' </summary>
    Private Sub ExportDBStruct_Click(sender As Object, e As EventArgs) Handles ExportDBStruct.Click
        ShowTableStructure(MainFrm.DAS5DatabaseDataSet.Tables(0))
        Meldung("")
        ShowTableStructure(MainFrm.DAS5DatabaseDataSet.Tables(1))
        Meldung("")
        ShowTableStructure(MainFrm.DAS5DatabaseDataSet.Tables(2))
        Meldung("")
        ShowTableStructure(MainFrm.DAS5DatabaseDataSet.Tables(3))
        Meldung("")
    End Sub

    Private Sub DBPathButton_Click(sender As Object, e As EventArgs) Handles DBPathButton.Click
        Dim s As String

        ' The database file name from settings is joined to the per-user application data path;
        ' Explorer opens the containing folder; where it can't be started, the folder is named.
        s = Application.LocalUserAppDataPath + "\" + My.Settings.DBFilename

        Try
            System.Diagnostics.Process.Start("explorer.exe", System.IO.Path.GetDirectoryName(s))
        Catch ex As Exception
            Meldung(System.IO.Path.GetDirectoryName(s))
        End Try

    End Sub

    ''' <summary>
    ''' Copies the control values into My.Settings without calling Save here, while
    ''' DurchsuchenButton_Click saves at once; the tab index is stored as a string, matching the
    ''' CInt in Load.
    ''' </summary>
    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        My.Settings.DatabaseTabControlIndex = CStr(DatabaseTabControl.SelectedIndex)
        My.Settings.SQLCommand = SQLTextBox.Text
        My.Settings.BackupPath = BackupPathTextBox.Text
        My.Settings.ShowDBID = IDCheckBox.Checked
        My.Settings.CSVSelIndex = SelComboBox.SelectedIndex
        My.Settings.CSVModIndex = ModComboBox.SelectedIndex
        My.Settings.AutoBackupIndex = CByte(BackupComboBox.SelectedIndex)
        My.Settings.CSVSeparator = CStr(ExportSeparatorComboBox.Items(ExportSeparatorComboBox.SelectedIndex))
        ' Both combo boxes need a selection here, since Items is indexed by SelectedIndex.
        My.Settings.CSVTablename = CStr(TableComboBox.Items(TableComboBox.SelectedIndex))
        Me.Close()

    End Sub

    Private Sub CANCEL_Button_Click(sender As Object, e As EventArgs) Handles CANCEL_Button.Click
        Me.Close()

    End Sub


End Class
