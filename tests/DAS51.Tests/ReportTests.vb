Imports System.IO.Compression
Imports System.Reflection
Imports DAS51

''' <summary>Reports (through the ReportViewer stand-in), printing and the Word export, on measurements made here.</summary>
Public Class ReportTests
    Implements IDisposable

    ''' <summary>
    ''' Each test instance gets its own folder. Exported files are written here, and Dispose deletes
    ''' the folder with everything in it.
    ''' </summary>
    Private ReadOnly Dir As String = App.NeuerOrdner()
    Private ReadOnly F As MainFrm = App.Main()
    Private ReadOnly Ds As DataSet = F.DAS5DatabaseDataSet
    ''' <summary>
    ''' These rows are set once in the constructor. Messung links every new measurement to them, and
    ''' Dispose deletes Kunde.
    ''' </summary>
    Private Kunde, Messort As DataRow

    Public Sub New()
        App.UI(Sub()
                   ' The customer number is built from the folder path's hash, so it differs
                   ' between test instances that run against the same data set.
                   Kunde = Zeile(Ds.Tables("Kunden"), "Kundennummer", "R-" & Dir.GetHashCode(), "Name", "Report Kunde", "Ort", "Hamburg")
                   Messort = Zeile(Ds.Tables("Messorte"), "KUNDENID", Kunde("KUNDENID"), "Anlagennummer", "Kessel 7", "Kessel_Hersteller", "Kesselbau AG")
                   Wähle(F.KundenBindingSource, Kunde)
                   Wähle(F.MessorteBindingSource, Messort)
               End Sub)
    End Sub

    ''' <summary>
    ''' Finds the row by object identity (Is), not by values, so only the exact DataRow returned by
    ''' Zeile matches. If the row is not in the list, FindIndex gives -1 and that value is assigned
    ''' to Position. The position is read back after the assignment.
    ''' </summary>
    Private Shared Function Wähle(bs As BindingSource, r As DataRow) As Integer
        bs.Position = bs.List.Cast(Of DataRowView)().ToList().FindIndex(Function(v) v.Row Is r)
        Return bs.Position
    End Function

    ' A measurement of the selected site with one data row per CO value, selected; returns its index in the grid.
    Private Function Messung(typ As String, bemerkung As String, ParamArray co As Double()) As Integer
        ' Both the inserts and the selection run inside one App.UI call. The returned grid index
        ' can then be passed to Markiere or assigned to a Position.
        Return App.UI(Function()
                          Dim m = Zeile(Ds.Tables("Messungen"), "KUNDENID", Kunde("KUNDENID"), "MESSORTID", Messort("MESSORTID"),
                                        "TypMessung", typ, "Bemerkung", bemerkung, "StartMessung", Now, "Techniker", "Meier")
                          ' Writes one data row per CO value, each stamped one second after the
                          ' previous one. For example, co = {12, 15, 18} gives three rows with CO
                          ' 12, 15 and 18, all with O2 5.5 and fuel "Erdgas".
                          For i = 0 To co.Length - 1
                              Zeile(Ds.Tables("Messdaten"), "MESSUNGID", m("MESSUNGID"), "MESSORTID", m("MESSORTID"), "KUNDENID", m("KUNDENID"),
                                    "DatumUhrzeit", Now.AddSeconds(i), "O2", 5.5, "CO", co(i), "Einheit1_Index", 0, "Brennstoff_Text", "Erdgas")
                          Next
                          Return Wähle(F.MessungenBindingSource, m)
                      End Function)
    End Function

    ' Exports through the button into a new file with the extension; the file has no program to open it here,
    ' which the export says (answered). Keeps the filter that the dialog offered; returns the rendered text.
    Private Function Export(b As Button, ext As String, Optional filter As List(Of String) = Nothing) As String
        ' A random file name keeps repeated exports within one test from overwriting each other.
        Dim pfad = Path.Combine(Dir, Path.GetRandomFileName() & "." & ext)
        Dim texte = App.Answering(Sub() Klick(b), pfad, "OK")
        ' The null-conditional call records the dialog text only when the caller passed a list.
        ' Calls without a filter just skip it.
        filter?.Add(texte(0))
        Return File.ReadAllText(pfad)
    End Function

    ' The report that the text was rendered from (Report1, Report3, Messung), whatever the language.
    Private Shared Function Bericht(text As String) As String
        ' Takes the second line of the text, keeps what follows its last backslash, and cuts at
        ' the first underscore or dot. For example, a second line ending in "\Report1_de.rdlc"
        ' gives "Report1".
        Return text.Split({vbLf}, StringSplitOptions.None)(1).Split("\"c).Last().Split("_"c, "."c)(0)
    End Function

    <Fact>
    Public Sub PdfOfMeasurementWithDiagram()
        ' The diagram file is deleted first, so the File.Exists check at the end can only pass if
        ' this export wrote it again.
        Dim diagramm = Path.Combine(Application.StartupPath, "Diagramm.Bmp")
        File.Delete(diagramm)
        Messung(My.Resources.ContinousMeasurement, "Bemerkung 1", 12, 15, 18)
        App.UI(Sub()
                   Zeige(F.MessdatenTabControl)
                   F.MessdatenTabControl.SelectedIndex = 1
               End Sub)
        Dim pdf = Export(F.ButtonPdfExport, "pdf")
        Assert.Equal("Report1", Bericht(pdf))
        Assert.Contains("Parameter txtBemerkung = Bemerkung 1", pdf)
        Assert.Contains("Parameter txtKundeName = Report Kunde", pdf)
        Assert.Contains("Parameter txtMessortNummer = Kessel 7", pdf)
        Assert.Contains("Parameter txtAnzahlMessdaten = 3", pdf)
        Assert.Contains("DataSource Gasmessung", pdf)
        ' Counts only lines that have "Erdgas" as a whole tab-separated field. Three CO values
        ' (12, 15, 18) must give exactly three data lines.
        Assert.Equal(3, pdf.Split({vbLf}, StringSplitOptions.None).Count(Function(l) l.Contains(vbTab & "Erdgas" & vbTab)))
        Assert.Contains("Parameter txtDiagramm = " & New Uri(diagramm).AbsoluteUri, pdf)
        Assert.True(File.Exists(diagramm))
    End Sub

    ' Selects these rows of the grid.
    Private Shared Sub Markiere(grid As DataGridView, ParamArray zeilen As Integer())
        App.UI(Sub()
                   grid.ClearSelection()
                   For Each i In zeilen
                       grid.Rows(i).Selected = True
                   Next
               End Sub)
    End Sub

    <Fact>
    Public Sub SelectedMessdatenRowsExport()
        Messung(My.Resources.ContinousMeasurement, "Elf", 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11)
        App.UI(Sub() Zeige(F.MessdatenDataGridView))
        Dim filter As New List(Of String)
        ' One of the rows has neither unit index nor fuel.
        App.UI(Sub()
                   ' Binding source item 1 loses both its unit index and its fuel. The export then
                   ' has to cope with DBNull in both columns.
                   CType(F.MessdatenBindingSource(1), DataRowView)("Einheit1_Index") = DBNull.Value
                   CType(F.MessdatenBindingSource(1), DataRowView)("Brennstoff_Text") = DBNull.Value
               End Sub)
        Markiere(F.MessdatenDataGridView, 0, 1, 2)
        Dim pdf = Export(F.ButtonPdfExportPunkt, "pdf", filter)
        Assert.Equal("Report3", Bericht(pdf))
        ' The expected fragment has "Erdgas" fields with empty fields between them, within the
        ' three selected rows.
        Assert.Contains(vbLf & "Erdgas" & vbTab & vbTab & "Erdgas" & vbTab & vbTab, pdf)
        Dim xls = Export(F.ButtonPdfExportPunkt, "xls", filter)
        Assert.Equal("Messung", Bericht(xls))
        Assert.StartsWith("Format: " & My.Resources.EXCEL, xls)
        Assert.Contains("DataSource Daten", xls)
        ' The third export selects all eleven rows.
        Markiere(F.MessdatenDataGridView, Enumerable.Range(0, 11).ToArray())
        Export(F.ButtonPdfExportPunkt, "xls", filter)
        ' The test expects the first two exports, with three rows selected, to offer the PDF/Excel
        ' filter. The export with all eleven rows selected offers only the Excel filter.
        Assert.Equal({My.Resources.PdfExcelAllFilesFilter, My.Resources.PdfExcelAllFilesFilter, My.Resources.ExcelAllFilesFilter}, filter)
    End Sub

    <Fact>
    Public Sub SelectedMeasurementsExportAndTheWarningForMixedTypes()
        ' Creates eleven point measurements, where measurement "Pi" has a single CO value i. The
        ' grid index of each one is kept.
        Dim punkte = Enumerable.Range(1, 11).Select(Function(i) Messung(My.Resources.PointMeasurement, "P" & i, i)).ToArray()
        App.UI(Sub() Zeige(F.MessungenDataGridView))
        Dim filter As New List(Of String)
        Markiere(F.MessungenDataGridView, punkte(0), punkte(1))
        Dim pdf = Export(F.ButtonPdfExportPunktMessungen, "pdf", filter)
        Assert.Equal("Report3", Bericht(pdf))
        Assert.Contains("Parameter Messung2Name = ", pdf)
        Markiere(F.MessungenDataGridView, punkte)
        Dim xls = Export(F.ButtonPdfExportPunktMessungen, "xls", filter)
        Assert.Equal("Messung", Bericht(xls))
        ' With two measurements selected, the dialog offers PDF and Excel. With all eleven
        ' selected, it offers only Excel.
        Assert.Equal({My.Resources.PdfExcelAllFilesFilter, My.Resources.ExcelAllFilesFilter}, filter)

        ' Each data row of two measurements with several reaches the Excel report; the export moves through them,
        ' which shows the warning.
        Markiere(F.MessungenDataGridView, Messung(My.Resources.PointMeasurement, "A", 101, 102, 103), Messung(My.Resources.PointMeasurement, "B", 201, 202))
        Dim datei = Path.Combine(Dir, "mehrere.xls")
        ' Two answers are given, one for the save dialog and one for the warning message box.
        App.Answering(Sub() Klick(F.ButtonPdfExportPunktMessungen), datei, "OK", "OK")
        Dim zeilen = File.ReadAllLines(datei)
        For Each co In {101, 102, 103, 201, 202}
            ' Each of the five CO values must start a line of the file, followed by a tab.
            Assert.Contains(zeilen, Function(z) z.StartsWith(co & vbTab))
        Next

        Dim verlauf = Messung(My.Resources.ContinousMeasurement, "V", 1, 2)
        ' In the PDF report each point measurement keeps the column of its name (CO in row 5), beside a
        ' continuous one, whose column stays empty.
        App.UI(Sub()
                   ' Making P2 the current row lets the lookup below find its single data row
                   ' through the current MESSUNGID.
                   F.MessungenBindingSource.Position = punkte(1)
                   ' A data row with neither unit index nor fuel.
                   Dim zeile = Ds.Tables("Messdaten").Select("MESSUNGID = " & CType(F.MessungenBindingSource.Current, DataRowView)("MESSUNGID"))(0)
                   zeile("Einheit1_Index") = DBNull.Value
                   zeile("Brennstoff_Text") = DBNull.Value
               End Sub)
        Markiere(F.MessungenDataGridView, punkte(0), punkte(1), verlauf)
        datei = Path.Combine(Dir, "verlauf.pdf")
        App.Answering(Sub() Klick(F.ButtonPdfExportPunktMessungen), datei, "OK", "OK")
        zeilen = File.ReadAllLines(datei)
        ' The table row that is checked lies 2 + 5 lines below the "DataSource Messungen" line.
        Dim tabelle = Array.IndexOf(zeilen, "DataSource Messungen")
        For k = 1 To 3
            ' Reads the name for column k from its parameter. For "P2", Substring(1) gives "2",
            ' which is that measurement's CO value, so column k-1 must hold "2". For "V", the
            ' column must be empty.
            Dim name = zeilen.First(Function(z) z.StartsWith("Parameter Messung" & k & "Name = ")).Split("="c)(1).Trim()
            Assert.Equal(If(name = "V", "", name.Substring(1)), zeilen(tabelle + 2 + 5).Split(vbTab(0))(k - 1))
        Next
        App.UI(Sub() F.MessungenBindingSource.Position = punkte(0))
        Markiere(F.MessungenDataGridView, punkte(0), verlauf)
        ' Ctrl+click on the continuous measurement: it becomes the current row, the selection stays.
        Dim texte = App.Answering(Sub() GetType(DataGridView).GetMethod("SetCurrentCellAddressCore", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(
                                      F.MessungenDataGridView, {0, verlauf, True, False, True}), "OK")
        Assert.Equal({My.Resources.WarningExportContinuousMeasurementAndPointMeasurement}, texte)
        ' While the continuous measurement is the current row and a point measurement is also
        ' selected, the export button must be disabled.
        Assert.False(App.UI(Function() F.ButtonPdfExportPunktMessungen.Enabled))
        App.UI(Sub() F.MessungenBindingSource.Position = punkte(1))
        ' Making a point measurement current again must enable the button.
        Assert.True(App.UI(Function() F.ButtonPdfExportPunktMessungen.Enabled))
    End Sub

    <Fact>
    Public Sub OnlineValuesAndPointMeasurementExport()
        Dim werte = Path.Combine(Dir, "readings.txt")
        ' After the four fixed entries, each code is assigned i + 11 by its position i. The first
        ' code gets 11, the second 12, and so on.
        File.WriteAllLines(werte, {"03=6", "C3=3.0", "C4=0", "SN=4711"}.Concat(
            {"04", "21", "05", "28", "06", "29", "4E", "07", "2A", "2F", "4F", "30", "50", "08", "0B", "0A", "4D", "0F", "0D", "3D", "0E", "4C", "09", "2E", "0C", "24", "27", "49", "4A"}.Select(Function(c, i) c & "=" & (i + 11))))
        Dim analyzer = App.Analyzer(werte)
        Try
            App.Verbinde()
            ' The export waits until the online grid has more than 24 rows and the chart has a
            ' title, so both reports have data to render.
            App.WaitFor(Function() F.OnlineDataGrid.RowCount > 24 AndAlso F.OnlineChart.Titles.Count > 0)
            Dim pdf = Export(F.ButtonOnlinePdfExport, "pdf")
            Assert.Equal("Report1", Bericht(pdf))
            Assert.Contains("Parameter txtReportTitle = " & App.UI(Function() F.OnlineChart.Titles(0).Text), pdf)
            Dim punkt = Export(F.ButtonPunktPdfExport, "pdf")
            Assert.Equal("Report3", Bericht(punkt))
            For Each wert In {"O2Proz = 6%", "COppm = 11" & My.Resources.Ppm, "NOppm = 13" & My.Resources.Ppm, "CO2Proz = 28%", "Lambda = 29", "Verluste = 30%",
                              "ETA = 31%", "Zug = 33" & My.Resources.HPa, "BezugO2proz = " & (3.0).ToString("F1") & "%", "COmg = " & (16.5).ToString & My.Resources.MgM3}
                Assert.Contains("Parameter txtValue" & wert, punkt)
            Next
            Assert.Contains("Parameter BerechneteEinheit = " & My.Resources.MgM3 & vbLf, punkt)
            Assert.Contains("Parameter txtCxHyEinheit = [ppm]" & vbLf, punkt)
        Finally
            ' Disconnects only if the protocol is open, because the connection may have failed.
            ' The analyzer process is then stopped in every case.
            If App.UI(Function() F.Protocol.IsOpen) Then App.Trenne()
            analyzer.Kill()
            analyzer.WaitForExit()
        End Try
    End Sub

    <Fact>
    Public Sub FailedExportLetsTheSecondsTimerRunAgain()
        Messung(My.Resources.PointMeasurement, "Fehler", 5)
        Dim ticks = 0
        ' The timer is switched off before the export. The test passes only if the failed export
        ' enables it again and at least one tick is counted.
        Dim zählen As EventHandler = Sub(s, e) ticks += 1
        App.UI(Sub()
                   AddHandler F.SekundenTimer.Tick, zählen
                   F.SekundenTimer.Enabled = False
                   Zeige(F.MessungenDataGridView)
               End Sub)
        ' The report definition is missing.
        Dim bericht = App.UI(Function() F.GetFormularFile_Report3())
        ' Moving the report definition away makes the export fail. The Finally block moves it back
        ' so later tests find it.
        File.Move(bericht, bericht & ".weg")
        Try
            ' No dialog answer after the file path is supplied. Any exception is accepted.
            Assert.ThrowsAny(Of Exception)(Sub() App.Answering(Sub() Klick(F.ButtonPdfExportPunktMessungen), Path.Combine(Dir, "x.pdf")))
            App.WaitFor(Function() ticks > 0, 5)
        Finally
            File.Move(bericht & ".weg", bericht)
            App.UI(Sub() RemoveHandler F.SekundenTimer.Tick, zählen)
        End Try
    End Sub

    ' Drucken on the shown tab to the cups-pdf printer "PDF" (README), its print dialog answered by OK; returns the text
    ' of the PDF that the queue wrote into the user's ~/PDF, a form feed after each page.
    Private Function Drucken() As String
        ' Field 5 of the user's /etc/passwd entry is the home directory, and the print queue
        ' writes into its PDF subfolder.
        Dim ordner = File.ReadLines("/etc/passwd").First(Function(l) l.StartsWith(Environment.UserName & ":")).Split(":"c)(5) & "/PDF"
        ' Files that existed before printing are excluded, so only the newly written PDF is
        ' converted.
        Dim alt = If(Directory.Exists(ordner), Directory.GetFiles(ordner), {})
        App.Answering(Sub() F.DruckenToolStripMenuItem.PerformClick(), "OK")
        Dim text = ""
        ' Each new file is converted with pdftotext, which writes to standard output ("-"). The
        ' wait repeats until one conversion exits with 0, because the file may still be
        ' incomplete. The wait limit is 60.
        App.WaitFor(Function() If(Directory.Exists(ordner), Directory.GetFiles(ordner), {}).Except(alt).Any(
                        Function(pdf)
                            Dim p = Process.Start(New ProcessStartInfo("pdftotext", """" & pdf & """ -") With {.UseShellExecute = False, .RedirectStandardOutput = True})
                            text = p.StandardOutput.ReadToEnd()
                            p.WaitForExit()
                            Return p.ExitCode = 0
                        End Function), 60)
        Return text
    End Function

    <Fact>
    Public Sub DruckenPrintsTheGridOrTheChartOfTheSelectedTab()
        ' Eighty customers make the printed grid span several pages, so between 2 and 20 form
        ' feeds are expected.
        Dim kunden = App.UI(Function() Enumerable.Range(1, 80).Select(Function(i) Zeile(Ds.Tables("Kunden"), "Kundennummer", "D" & i, "Name", "Druck " & i)).ToList())
        App.UI(Sub() Zeige(F.KundenDataGridView))
        Dim text = Drucken()
        Assert.Contains("Kundennummer", text)
        Assert.Contains("Druck 80", text)
        Assert.InRange(text.Count(Function(c) c = vbFormFeed), 2, 20)
        ' The customers are deleted so they do not stay in the shared data set.
        App.UI(Sub() kunden.ForEach(Sub(k) k.Delete()))

        Messung(My.Resources.ContinousMeasurement, "Druck", 12, 30, 18)
        App.UI(Sub()
                   Zeige(F.MessdatenTabControl)
                   F.MessdatenTabControl.SelectedIndex = 1
                   ' With "all points" checked, the chart tab prints on a single page, giving
                   ' exactly one form feed.
                   F.chkAllPoints.Checked = True
               End Sub)
        text = Drucken()
        Assert.Contains("Lambda", text)
        Assert.Equal(1, text.Count(Function(c) c = vbFormFeed))
    End Sub

    <Fact>
    Public Sub WordExportPutsTheValueInPlaceOfThePlaceholder()
        Dim docx = Path.Combine(Dir, "Vorlage.docx")
        ' Builds a minimal .docx that contains only word/document.xml, with one run of text
        ' holding the placeholder Value1.
        Using z = ZipFile.Open(docx, ZipArchiveMode.Create), w As New StreamWriter(z.CreateEntry("word/document.xml").Open())
            w.Write("<w:document xmlns:w=""http://schemas.openxmlformats.org/wordprocessingml/2006/main""><w:body><w:p><w:r><w:t>CO: Value1 ppm</w:t></w:r></w:p></w:body></w:document>")
        End Using
        App.Answering(Sub() Klick(F.ButtonWordExport), docx)
        Using z = ZipFile.OpenRead(docx), r As New StreamReader(z.GetEntry("word/document.xml").Open())
            ' After the export, the same run must read 1234 in place of the placeholder.
            Assert.Contains("<w:t>CO: 1234 ppm</w:t>", r.ReadToEnd())
        End Using
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The customer row is deleted inside App.UI, like all other changes to the data set in
        ' this class. The folder is deleted recursively afterwards.
        App.UI(Sub() Kunde.Delete())
        Directory.Delete(Dir, True)
    End Sub
End Class
