Imports DAS51

''' <summary>The jobs of Einstellungen → Datenbank, each on a database (a copy of the one beside the program) and files of its own.</summary>
Public Class DatabaseTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own empty temporary folder, which holds the database copy, the backups
    ''' and the CSV files.
    ''' </summary>
    Private ReadOnly Dir As String = App.NeuerOrdner()
    Private ReadOnly Db As String = Path.Combine(Dir, "DAS5Database.sdf")
    Private ReadOnly F As MainFrm = App.Main()
    Private D As EinstellungenDBFrm

    ''' <summary>
    ''' Pointing DataDirectory at the folder makes the program's "|DataDirectory|\DAS5Database.sdf"
    ''' source resolve to this copy instead of the file beside the program.
    ''' </summary>
    Public Sub New()
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "DAS5Database.sdf"), Db)
        AppDomain.CurrentDomain.SetData("DataDirectory", Dir)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Closes the modeless dialog that Öffnen opened, if it is still open, so the next test
        ' starts without it.
        App.UI(Sub() If D IsNot Nothing AndAlso Not D.IsDisposed Then D.Close())
    End Sub

    ' The dialog as the menu makes it, shown modeless so that the dialogs of its buttons are the only modal forms.
    Private Sub Öffnen(tab As Integer)
        ' The default instance is the same form the menu shows; in these tests tab 0 holds the
        ' backup jobs, tab 1 the CSV jobs and tab 2 the SQL jobs.
        D = App.UI(Function()
                       Dim frm = My.MyProject.Forms.EinstellungenDBFrm
                       frm.Show()
                       frm.DatabaseTabControl.SelectedIndex = tab
                       Return frm
                   End Function)
    End Sub

    Private Function Meldungen() As String
        Return App.UI(Function() D.MeldungTextBox.Text)
    End Function

    ''' <summary>
    ''' Enters the command and runs it with the command button; the result is appended to the
    ''' message box that Meldungen reads.
    ''' </summary>
    Private Sub Sql(befehl As String)
        App.UI(Sub()
            D.SQLTextBox.Text = befehl
            D.DBSQLCommandButton.PerformClick()
        End Sub)
    End Sub

    ' A customer with one site, one measurement and one data row, selected in the main window.
    Private Sub Kunde(nummer As String)
        App.UI(Sub()
                   Dim ds = F.DAS5DatabaseDataSet
                   Dim k = Zeile(ds.Kunden, "Kundennummer", nummer, "Name", "Name " & nummer)
                   Dim o = Zeile(ds.Messorte, "KUNDENID", k("KUNDENID"), "Messortname", "Keller")
                   Dim m = Zeile(ds.Messungen, "MESSORTID", o("MESSORTID"), "KUNDENID", k("KUNDENID"), "Bemerkung", "eins")
                   Zeile(ds.Messdaten, "MESSUNGID", m("MESSUNGID"), "MESSORTID", o("MESSORTID"), "KUNDENID", k("KUNDENID"), "O2", 3.5)
                   ' Find gives the new customer's index in the binding source, which makes that
                   ' customer the current one.
                   F.KundenBindingSource.Position = F.KundenBindingSource.Find("KUNDENID", k("KUNDENID"))
               End Sub)
    End Sub

    <Fact>
    Public Sub OkKeepsChoicesAndCancelNone()
        ' Runs inside the modal settings dialog that the menu opens: it sets a value on each
        ' control and accepts with OK.
        Dim setzen As Action(Of Form) = Sub(frm)
            Dim e = CType(frm, EinstellungenDBFrm)
            e.DatabaseTabControl.SelectedIndex = 2
            e.SQLTextBox.Text = "SELECT 1"
            e.BackupComboBox.SelectedIndex = 3
            e.ExportSeparatorComboBox.SelectedIndex = 3
            e.TableComboBox.SelectedIndex = 1
            e.SelComboBox.SelectedIndex = 1
            e.ModComboBox.SelectedIndex = 1
            e.IDCheckBox.Checked = True
            e.OK_Button.PerformClick()
        End Sub
        ' Answering passes the menu's modal dialog to setzen as its only answer.
        App.Answering(Sub() F.DatenbankToolStripMenuItem.PerformClick(), setzen)
        Dim gezeigt As String = Nothing
        Dim ändernUndAbbrechen As Action(Of Form) = Sub(frm)
            Dim e = CType(frm, EinstellungenDBFrm)
            ' Records what the reopened dialog shows before anything is changed; separator index 3
            ' shows "TAB" and table index 1 shows "Messorte".
            gezeigt = String.Join("|", e.DatabaseTabControl.SelectedIndex, e.SQLTextBox.Text, e.BackupComboBox.SelectedIndex,
                                  e.ExportSeparatorComboBox.Text, e.TableComboBox.Text, e.SelComboBox.SelectedIndex, e.ModComboBox.SelectedIndex, e.IDCheckBox.Checked)
            e.SQLTextBox.Text = "SELECT 2"
            e.IDCheckBox.Checked = False
            e.BackupComboBox.SelectedIndex = 0
            ' Cancel must discard the three changes made just before it.
            e.CANCEL_Button.PerformClick()
        End Sub
        App.Answering(Sub() F.DatenbankToolStripMenuItem.PerformClick(), ändernUndAbbrechen)
        Assert.Equal("2|SELECT 1|3|TAB|Messorte|1|1|True", gezeigt)
        ' The settings still hold the values accepted with OK, and ShowDBID being True makes the
        ' KUNDENID column of the data grid visible.
        Assert.Equal("2|SELECT 1|3|TAB|Messorte|1|1|True|True", App.UI(Function() String.Join("|", My.Settings.DatabaseTabControlIndex, My.Settings.SQLCommand,
            My.Settings.AutoBackupIndex, My.Settings.CSVSeparator, My.Settings.CSVTablename, My.Settings.CSVSelIndex, My.Settings.CSVModIndex, My.Settings.ShowDBID,
            F.MessdatenDataGridView.Columns("KUNDENIDDataGridViewTextBoxColumn").Visible)))
    End Sub

    <Fact>
    Public Sub BackupIsWrittenToTheChosenFolderAndRestored()
        Öffnen(0)
        ' The folder browser is answered through the dialog's own FolderBrowserDialog field,
        ' setting the path before accepting.
        Dim ordner As Action(Of Form) = Sub(frm)
            D.FolderBrowserDialog.SelectedPath = Dir
            frm.DialogResult = DialogResult.OK
        End Sub
        App.Answering(Sub() D.DurchsuchenButton.PerformClick(), ordner)
        Assert.Equal(Dir, App.UI(Function() My.Settings.BackupPath))
        Kunde("BAK-1")
        ' The row count before the backup, compared again after the restore.
        Dim zeilen = App.UI(Function() F.DAS5DatabaseDataSet.Messdaten.Rows.Count)
        ' The backup writes one .bak file into the chosen folder and reports it in a message box
        ' whose text starts with DatabaseSavedTo.
        Dim texte = App.Answering(Sub() D.BackupButton.PerformClick(), "OK")
        Assert.StartsWith(My.Resources.DatabaseSavedTo, texte(0))
        Dim bak = Directory.GetFiles(Dir, "*.bak").Single()
        ' The backup is readable text, and the new customer's number appears in it.
        Assert.Contains("BAK-1", File.ReadAllText(bak))

        App.UI(Sub() F.DAS5DatabaseDataSet.Kunden.Select("Kundennummer = 'BAK-1'")(0).Delete())
        Dim wählen As Action(Of Form) = Sub(frm)
            Dim r = CType(frm, RestoreSourceFrm)
            r.BackupListBox.SelectedItem = Path.GetFileName(bak)
            r.OK_Button.PerformClick()
        End Sub
        ' Two dialogs follow, the list of backups answered by wählen and then the message, so
        ' texte(1) is the message.
        texte = App.Answering(Sub() D.RestoreButton.PerformClick(), wählen, "OK")
        Assert.StartsWith(My.Resources.DatabaseRestoredFrom, texte(1))
        ' Exactly one BAK-1 row returns, and the data row count matches the count taken before the
        ' backup.
        Assert.Single(App.UI(Function() F.DAS5DatabaseDataSet.Kunden.Select("Kundennummer = 'BAK-1'")))
        Assert.Equal(zeilen, App.UI(Function() F.DAS5DatabaseDataSet.Messdaten.Rows.Count))
        App.Answering(Sub() D.RestoreButton.PerformClick(), "Cancel")
        ' After the list is cancelled, the OK button of its default instance is disabled.
        Assert.False(App.UI(Function() My.MyProject.Forms.RestoreSourceFrm.OK_Button.Enabled))
    End Sub

    <Fact>
    Public Sub BackupAndRestoreFailuresAreReported()
        Öffnen(0)
        ' A backup folder that does not exist makes the backup fail with a message.
        App.UI(Sub() My.Settings.BackupPath = Path.Combine(Dir, "fehlt"))
        Assert.StartsWith(My.Resources.DatabaseCouldntBeSaved, App.Answering(Sub() D.BackupButton.PerformClick(), "OK")(0))

        App.UI(Sub() My.Settings.BackupPath = Dir)
        ' A .bak file that is not XML is listed but cannot be restored.
        File.WriteAllText(Path.Combine(Dir, "kaputt.bak"), "<kein xml")
        Dim wählen As Action(Of Form) = Sub(frm)
            Dim r = CType(frm, RestoreSourceFrm)
            ' Only files ending in .bak are listed; the database copy in the same folder is not.
            Assert.Equal({"kaputt.bak"}, r.BackupListBox.Items.Cast(Of String)())
            r.BackupListBox.SelectedIndex = 0
            r.OK_Button.PerformClick()
        End Sub
        Assert.StartsWith(My.Resources.DatabaseCouldntBeRestoredFrom, App.Answering(Sub() D.RestoreButton.PerformClick(), wählen, "OK")(1))
    End Sub

    <Fact>
    Public Sub CsvExportOfEachTableModeAndSeparator()
        Kunde("CSV-1")
        Kunde("CSV-2")
        Öffnen(1)
        Dim tabellen = {"Kunden", "Messorte", "Messungen", "Messdaten"}
        ' One run per branch: each table, each mode and each separator once.
        For trenner = 0 To 3
            ' Table, mode and separator all follow the loop index, with mode = index Mod 2: run 0
            ' exports Kunden in mode 0 with commas, and run 3 exports Messdaten in mode 1 with
            ' tabs.
            Dim tabelle = tabellen(trenner), modus = trenner Mod 2
            Dim datei = Path.Combine(Dir, tabelle & modus & trenner & ".csv")
            App.UI(Sub()
                       D.TableComboBox.SelectedItem = tabelle
                       D.SelComboBox.SelectedIndex = modus
                       D.ExportSeparatorComboBox.SelectedIndex = trenner
                   End Sub)
            ' The file dialog is answered with the path, then the message that ends the export
            ' with OK.
            App.Answering(Sub() D.ExportCSVButton.PerformClick(), datei, "OK")
            ' Separator indexes 0 to 3 stand for comma, semicolon, bar and tab.
            Dim zeichen = {",", ";", "|", vbTab}(trenner)
            Dim grid = {F.KundenDataGridView, F.MessorteDataGridView, F.MessungenDataGridView, F.MessdatenDataGridView}(trenner)
            Dim erwartet = App.UI(Function()
                ' The expected file is a header line of the visible columns' header texts, then
                ' one line per grid row with each visible cell trimmed, in the grid's order.
                Dim spalten = grid.Columns.Cast(Of DataGridViewColumn).Where(Function(c) c.Visible)
                Return {String.Join(zeichen, spalten.Select(Function(c) c.HeaderText))}.Concat(grid.Rows.Cast(Of DataGridViewRow).Select(
                    Function(r) String.Join(zeichen, spalten.Select(Function(c) r.Cells(c.Index).Value.ToString().Trim())))).ToArray()
            End Function)
            ' The export is read back in the system's default encoding.
            Assert.Equal(erwartet, File.ReadAllLines(datei, System.Text.Encoding.Default))
        Next
        ' The mode-0 Kunden export holds the second customer as well.
        Assert.Contains("CSV-2", File.ReadAllText(Path.Combine(Dir, "Kunden00.csv")))
        ' The O2 value 3.5 appears between tabs, formatted in the current culture.
        Assert.Contains(vbTab & (3.5).ToString() & vbTab, File.ReadAllText(Path.Combine(Dir, "Messdaten13.csv")))
    End Sub

    <Fact>
    Public Sub CsvImportAppendsAndOverwritesAfterAsking()
        ' The language switch asks before it takes effect; it is switched back at the end, so
        ' later tests see German messages.
        App.Answering(Sub() F.EnglishToolStripMenuItem.PerformClick(), "Yes")
        Kunde("IMP-0")
        Dim datei = Path.Combine(Dir, "import.CSV")
        ' A header plus two customers, separated by semicolons to match separator index 1.
        File.WriteAllLines(datei, {"Kundennummer;Anrede;Name", "IMP-1;Herr;Eins", "IMP-2;Frau;Zwei"}, System.Text.Encoding.Default)
        Öffnen(1)
        App.UI(Sub()
                   D.TableComboBox.SelectedItem = "Kunden"
                   D.ExportSeparatorComboBox.SelectedIndex = 1
                   ' Mode 1 appends the imported rows, raising the row count by two.
                   D.ModComboBox.SelectedIndex = 1
                   D.OpenFileDialog.InitialDirectory = Dir
               End Sub)
        Dim vorher = App.UI(Function() F.KundenDataGridView.RowCount)
        Dim gelistet As ListViewItem = Nothing
        ' Checks that the file dialog lists a file with the upper-case extension .CSV, then
        ' cancels without importing.
        Dim schauen As Action(Of Form) = Sub(frm)
            gelistet = App.All(frm).OfType(Of ListView)().Single().FindItemWithText("import.CSV")
            frm.DialogResult = DialogResult.Cancel
        End Sub
        App.Answering(Sub() D.ImportCSVButton.PerformClick(), schauen)
        Assert.NotNull(gelistet)
        App.Answering(Sub() D.ImportCSVButton.PerformClick(), datei, "OK")
        Assert.Equal(vorher + 2, App.UI(Function() F.KundenDataGridView.RowCount))
        Assert.Equal("Zwei", App.UI(Function() F.DAS5DatabaseDataSet.Kunden.Select("Kundennummer = 'IMP-2'")(0)("Name")))

        App.UI(Sub() D.ModComboBox.SelectedIndex = 0)
        ' Mode 0 asks before overwriting, and answering Cancel leaves the table unchanged.
        App.Answering(Sub() D.ImportCSVButton.PerformClick(), datei, "Cancel")
        Assert.Equal(vorher + 2, App.UI(Function() F.KundenDataGridView.RowCount))
        ' With OK the table is replaced, so only the two imported customers remain; the second OK
        ' answers the message that follows.
        App.Answering(Sub() D.ImportCSVButton.PerformClick(), datei, "OK", "OK")
        Assert.Equal({"IMP-1", "IMP-2"}, App.UI(Function() F.KundenDataGridView.Rows.Cast(Of DataGridViewRow).Select(Function(r) CStr(r.Cells(0).Value)).ToArray()))
        App.Answering(Sub() F.DeutschToolStripMenuItem.PerformClick(), "Yes")
    End Sub

    <Fact>
    Public Sub SqlConnectCommandsDeleteAndDisconnectRefillsTheMainWindow()
        Öffnen(2)
        Klick(D.DBConnectButton)
        ' The connect log names the state, the engine version, the database file and the data
        ' source as written in the connection string.
        Assert.Contains("CONNECT Open", Meldungen())
        Assert.Contains("Version 3.", Meldungen())
        Assert.Contains("Database name " & Db, Meldungen())
        Assert.Contains("Datenquelle |DataDirectory|\DAS5Database.sdf", Meldungen())
        ' A multi-row VALUES list inserts both customers in one command, reported as 2 rows
        ' affected.
        Sql("INSERT INTO Kunden (Kundennummer) VALUES ('SQL-1'), ('SQL-2')")
        Assert.EndsWith("Rows affected by SQL Command 2", Meldungen())
        ' The copied database holds no customers, so SQL-1 gets KUNDENID 1 and the site refers to
        ' it; deleting all customers then breaks the foreign key.
        Sql("INSERT INTO Messorte (KUNDENID, Messortname) VALUES (1, 'Keller')")
        Klick(D.DeleteKundenButton)
        Assert.EndsWith("FOREIGN KEY constraint failed", Meldungen())
        Sql("UPDATE Kunden SET Nichts = 1")
        ' Errors are written to the log with the database's own message text.
        Assert.EndsWith("no such column: Nichts", Meldungen())
        ' Disconnecting reloads the main window's data set from the file, so the rows inserted by
        ' SQL show up there.
        Klick(D.DBDisconnectButton)
        Assert.Contains("DISCONNECT Closed", Meldungen())
        Assert.Equal({"SQL-1", "SQL-2"}, App.UI(Function() F.DAS5DatabaseDataSet.Kunden.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("Kundennummer"))).ToArray()))
        Assert.Equal("Keller", App.UI(Function() F.DAS5DatabaseDataSet.Messorte.Rows(0)("Messortname")))
        ' Wieeigentümer was not inserted and reads as False.
        Assert.Equal(False, App.UI(Function() F.DAS5DatabaseDataSet.Messorte.Rows(0)("Wieeigentümer")))

        Klick(D.DBConnectButton)
        ' Deleting from child to parent keeps every foreign key satisfied: 0 data rows, 0
        ' measurements, 1 site and 2 customers are reported.
        For Each b In {D.DeleteMessdatenButton, D.DeleteMessungenButton, D.DeleteMessorteButton, D.DeleteKundenButton}
            Klick(b)
        Next
        ' The leading "0" ends the Messdaten line, and the three further counts follow it.
        Assert.EndsWith("0" & vbCrLf & "Rows affected by SQL Command 0" & vbCrLf & "Rows affected by SQL Command 1" & vbCrLf & "Rows affected by SQL Command 2", Meldungen())
        Klick(D.DBDisconnectButton)
        Assert.Equal(0, App.UI(Function() F.DAS5DatabaseDataSet.Kunden.Rows.Count))
    End Sub

    <Fact>
    Public Sub SqlConnectToAMissingDatabaseFails()
        ' Without the file, connecting fails with a German message and the later command reports
        ' an error; neither step creates the file.
        File.Delete(Db)
        Öffnen(2)
        Klick(D.DBConnectButton)
        Assert.Contains("Fehler beim Öffnen der DB" & vbCrLf & "CONNECT Closed", Meldungen())
        Assert.Contains("Database name " & Db, Meldungen())
        Sql("DELETE FROM Kunden")
        Assert.Contains("Fehlermeldung: ", Meldungen())
        Assert.False(File.Exists(Db))
    End Sub

    <Fact>
    Public Sub CompactShrinkAndRepairWorkOnTheFile()
        Öffnen(2)
        Klick(D.DBConnectButton)
        ' A recursive CTE inserts 3000 customers, each named with 200 "x" characters, to grow the
        ' file.
        Sql("INSERT INTO Kunden (Name) WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < 3000) SELECT printf('%.200c', 'x') FROM n")
        ' Deleting most rows leaves free pages that shrinking must give back: the file has to end
        ' up at less than half its size.
        Sql("DELETE FROM Kunden WHERE KUNDENID > 1000")
        Dim größe = New FileInfo(Db).Length
        Klick(D.ShrinkButton)
        Assert.True(New FileInfo(Db).Length < größe / 2)
        Klick(D.CompactButton)
        Assert.EndsWith("Start shrinking..." & vbCrLf & "Shrinking finished." & vbCrLf & "Start compacting..." & vbCrLf & "Compacting finished.", Meldungen())
        Klick(D.RepairButton)
        Assert.EndsWith("Database status ok. Nothing to repair.", Meldungen())

        ' One page in the middle of the Kunden rows overwritten with zeros, then with random bytes
        Dim zufall(4095) As Byte
        ' A fixed seed makes the random page the same on every run.
        Call New Random(1).NextBytes(zufall)
        For Each seite In {New Byte(4095) {}, zufall}
            App.UI(Sub() D.MeldungTextBox.Clear())
            Using s = File.OpenWrite(Db)
                ' Integer division rounds half the file length down to a 4096-byte boundary: a
                ' 409600-byte file is hit at 50 × 4096 = 204800.
                s.Position = (s.Length \ 8192) * 4096
                s.Write(seite, 0, 4096)
            End Using
            ' The only dialog must be the message containing "komprimiert und repariert".
            Assert.Equal({"OK"}, App.Answering(Sub() D.RepairAndCompactButton.PerformClick(), "OK").Select(Function(t) If(t.Contains("komprimiert und repariert"), "OK", t)))
            Assert.Contains("Database is corrupted. Repairing..." & vbCrLf & "Repairing finished" & vbCrLf & "Start compacting..." & vbCrLf & "Compacting finished.", Meldungen())
            ' The damaged page may cost some of the 1000 remaining customers, but between 900 and
            ' 999 of them must survive.
            Assert.InRange(App.UI(Function() F.DAS5DatabaseDataSet.Kunden.Rows.Count), 900, 999)
            ' No file with the suffix .neu may be left beside the database.
            Assert.False(File.Exists(Db & ".neu"))
            ' A fresh connection and repair check must find the repaired file sound.
            Klick(D.DBConnectButton)
            Klick(D.RepairButton)
            Assert.EndsWith("Database status ok. Nothing to repair.", Meldungen())
        Next
    End Sub

    <Fact>
    Public Sub StructureAndPathButtonsNameTablesAndFolder()
        Öffnen(2)
        Klick(D.ExportDBStruct)
        For Each t In {"Kunden", "Messorte", "Messungen", "Messdaten"}
            Assert.Contains("Structure : " & t & vbCrLf, Meldungen())
        Next
        ' Each column is listed with a tab and its .NET type name.
        Assert.Contains("KUNDENID" & vbTab & "System.Int32", Meldungen())
        Assert.Contains("DatumUhrzeit" & vbTab & "System.DateTime", Meldungen())
        Klick(D.DBPathButton)
        ' The path button writes the program's local application data folder as the last log line.
        Assert.EndsWith(vbCrLf & Application.LocalUserAppDataPath, Meldungen())
    End Sub

End Class
