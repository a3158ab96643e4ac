Imports DAS51
Imports Res = DAS51.My.Resources.Resources

''' <summary>Recording (point, continuous, demo), the card imports and the transfer of customers to the card.</summary>
Public Class MeasurementTests
    Implements IDisposable

    ''' <summary>
    ''' This class uses the window that is already running. Each test adds its own customer under Nr
    ''' instead of relying on the shared data.
    ''' </summary>
    Private ReadOnly F As MainFrm = App.Main()
    Private ReadOnly Dir As String = App.NeuerOrdner()
    ''' <summary>
    ''' "M" plus six characters of a random file name makes a customer number per instance, so the
    ''' lookups by number find exactly one row.
    ''' </summary>
    Private ReadOnly Nr As String = "M" & Path.GetRandomFileName().Substring(0, 6)
    ''' <summary>
    ''' Card file at the file system root. The import test writes it, and Dispose deletes it after
    ''' every test.
    ''' </summary>
    Private Const Karte As String = "/J2KDV.TXT"

    Public Sub Dispose() Implements IDisposable.Dispose
        File.Delete(Karte)
        App.UI(Sub()
                   ' ToList copies the open dialogs first, so stopping them does not change
                   ' OpenForms while the loop walks it. Calling the stop handler directly ends any
                   ' continuous run a failed test left writing rows.
                   For Each d In Application.OpenForms.OfType(Of NeueMessungFrm)().ToList()
                       d.VerlaufOnlineStopButton_Click(Nothing, Nothing)
                   Next
               End Sub)
    End Sub

    ' A new customer with one site, selected in the main window.
    Private Sub KundeMitMessort()
        ' AddNew and EndEdit commit the customer and leave it current. The site "A1" is then
        ' created for it, so recording has somewhere to store measurements.
        App.UI(Sub()
                   F.KundenBindingSource.AddNew()
                   F.KundenBindingSource.Current("Kundennummer") = Nr
                   F.KundenBindingSource.EndEdit()
                   F.StandardMessortAnlegen("A1", "Kessel")
               End Sub)
    End Sub

    Private Function Messungen(Optional kunde As String = Nothing) As DataRow()
        Return App.UI(Function()
                          ' Kundennummer is text, so the number is quoted in the filter. Single
                          ' fails unless exactly one customer has it.
                          Dim k = F.DAS5DatabaseDataSet.Kunden.Select("Kundennummer = '" & If(kunde, Nr) & "'").Single()
                          ' Sorting by MESSUNGID gives the order of creation, which Last and
                          ' Single below depend on.
                          Return F.DAS5DatabaseDataSet.Messungen.Select("KUNDENID = " & k("KUNDENID"), "MESSUNGID")
                      End Function)
    End Function

    Private Function Messdaten(m As DataRow) As DataRow()
        Return App.UI(Function() F.DAS5DatabaseDataSet.Messdaten.Select("MESSUNGID = " & m("MESSUNGID"), "MESSDATENID"))
    End Function

    ''' <summary>
    ''' The new-measurement button is on the measurements tab, which is selected first. The dialog
    ''' is then the single open NeueMessungFrm.
    ''' </summary>
    Private Function Dialog() As NeueMessungFrm
        App.UI(Sub()
                   F.MainTabControl.SelectedTab = F.MessungenTabPage
                   F.NeueMessungButton.PerformClick()
               End Sub)
        Return App.UI(Function() Application.OpenForms.OfType(Of NeueMessungFrm)().Single())
    End Function

    ' A line in the analyzer's CSV layout: date, time, O2 in field 2, the unit index in 28, comment, site and customer in 36 to 38.
    Private Shared Function Zeile(datum As String, zeit As String, o2 As String, Optional text As String = "", Optional messort As String = "", Optional kunde As String = "") As String
        ' felder(66) has 67 fields. Join leaves the unset ones empty, so a call with only a date,
        ' a time and an O2 value gives those three, 64 empty fields and "0" in field 28.
        Dim felder(66) As String
        felder(0) = datum : felder(1) = zeit : felder(2) = o2 : felder(28) = "0"
        felder(36) = text : felder(37) = messort : felder(38) = kunde
        Return String.Join(",", felder)
    End Function

    <Fact>
    Public Sub PunktmessungInDemoAndWithoutDevice()
        KundeMitMessort()
        Dim d = Dialog()
        App.UI(Sub()
                   ' With no device name and the first type chosen, adding fails with a message,
                   ' and nothing is stored for the customer.
                   GlobalModule.MessgeraetName = ""
                   d.TypComboBox.SelectedIndex = 0
               End Sub)
        Assert.Equal({Res.NoConnectionToDevice}, App.Answering(Sub() d.PunktOnlineDataAddButton.PerformClick(), "OK"))
        Assert.Empty(Messungen())

        ' The DEMO device needs no connection. The dialog stores one measurement and closes,
        ' taking the technician and remark given here.
        App.UI(Sub()
                   GlobalModule.MessgeraetName = Res.DEMO
                   GlobalModule.Techniker = "Huber"
                   d.BemerkungTextBox.Text = "Abgas"
                   d.PunktOnlineDataAddButton.PerformClick()
               End Sub)
        Assert.True(App.UI(Function() d.IsDisposed))
        Dim m = Messungen().Single()
        ' A point measurement starts and ends at the same moment.
        Assert.Equal(m("StartMessung"), m("EndeMessung"))
        Assert.Equal({Res.PointMeasurement, "Huber", Res.DEMO, "Abgas"}, {m("TypMessung"), m("Techniker"), m("Messgerät"), m("Bemerkung")})
        Dim row = Messdaten(m).Single()
        Assert.Equal(3.2, CDbl(row("O2")), 3)
        Assert.Equal("Erdgas", row("Brennstoff_Text"))
    End Sub

    ' With the analyzer stand-in connected over TCP; disconnecting afterwards leaves the measurement as it is.
    <Fact>
    Public Sub PunktmessungWithAnalyzer()
        KundeMitMessort()
        ' The values file is handed to App.Analyzer. The test waits until the main window shows O2
        ' 7.5 before it opens the dialog.
        Dim werte = Path.Combine(Dir, "werte.txt")
        File.WriteAllLines(werte, {"03=7.5", "SN=4711"})
        Using analyzer = App.Analyzer(werte)
            Try
                App.UI(Sub() GlobalModule.MessgeraetName = "")
                App.Verbinde()
                App.WaitFor(Function() F.HM_O2_Value = "7.5")
                Dim d = Dialog()
                App.UI(Sub() d.PunktOnlineDataAddButton.PerformClick())
                App.Trenne()
            Finally
                ' The process is killed in Finally, so it does not outlive a failed assertion.
                analyzer.Kill()
            End Try
        End Using
        Dim m = Messungen().Single()
        Assert.Equal(m("StartMessung"), m("EndeMessung"))
        ' The stored row carries the value read from the connected device.
        Assert.Equal(7.5, CDbl(Messdaten(m).Single()("O2")), 3)
    End Sub

    <Fact>
    Public Sub VerlaufsmessungCountsAsksAndStops()
        KundeMitMessort()
        Dim d = Dialog()
        App.UI(Sub()
                   GlobalModule.MessgeraetName = Res.DEMO
                   ' Type index 1 is the continuous measurement. Duration index 0 lets it run
                   ' until it is stopped, here by closing the dialog.
                   d.TypComboBox.SelectedIndex = 1
                   d.INTERVAL_ComboBox.SelectedItem = "1 s"
                   d.DURATION_ComboBox.SelectedIndex = 0
                   d.VerlaufOnlineStartButton.PerformClick()
               End Sub)
        ' The status label counts the rows. Waiting for it to read three gives enough rows before
        ' the close.
        App.WaitFor(Function() F.ToolStripStatusLabel1.Text.StartsWith("3 "), 10)
        ' Closing while running asks first. "No" keeps the dialog open, and "Yes" stops the run
        ' and closes it.
        Assert.Equal({Res.WindowCloseMeasurementStopQuestion}, App.Answering(Sub() d.Close(), "No"))
        Assert.False(App.UI(Function() d.IsDisposed))
        App.Answering(Sub() d.Close(), "Yes")
        Assert.True(App.UI(Function() d.IsDisposed))
        Dim m = Messungen().Single()
        Dim rows = Messdaten(m)
        Assert.Equal(Res.ContinousMeasurement, m("TypMessung"))
        Assert.IsType(Of Date)(m("EndeMessung"))
        ' A range of 2 to 4 allows for rows written between the status check and the stop. The
        ' first two rows must be exactly one interval apart.
        Assert.InRange(rows.Length, 2, 4)
        Assert.Equal(TimeSpan.FromSeconds(1), CDate(rows(1)("DatumUhrzeit")) - CDate(rows(0)("DatumUhrzeit")))

        ' With a duration, it stops by itself: one row per interval.
        d = Dialog()
        App.UI(Sub()
                   d.TypComboBox.SelectedIndex = 1
                   d.INTERVAL_ComboBox.SelectedItem = "30 s"
                   d.DURATION_ComboBox.SelectedItem = "1 m"
                   ' A poll of the dialog's timer is due as the run starts; only the timer's first tick writes a row.
                   Threading.Thread.Sleep(200)
                   d.VerlaufOnlineStartButton.PerformClick()
               End Sub)
        ' Two seconds in, only the row of the first tick exists.
        Threading.Thread.Sleep(2000)
        Assert.Single(Messdaten(Messungen().Last()))
        ' The dialog closes itself when the duration ends, leaving two rows 30 seconds apart.
        App.WaitFor(Function() d.IsDisposed, 45)
        rows = Messdaten(Messungen().Last())
        Assert.Equal(2, rows.Length)
        Assert.Equal(TimeSpan.FromSeconds(30), CDate(rows(1)("DatumUhrzeit")) - CDate(rows(0)("DatumUhrzeit")))
    End Sub

    <Fact>
    Public Sub VerlaufsmessungVonKarteEinlesen()
        App.UI(Sub()
                   F.KundenBindingSource.AddNew()
                   F.KundenBindingSource.Current("Kundennummer") = Nr & "O"
                   F.KundenBindingSource.EndEdit()
               End Sub)
        ' A customer without a site cannot take the import. The message names the customer's
        ' number.
        Assert.Equal({Res.NoMeasuringPlaceForCustomer & Nr & "O"}, App.Answering(Sub() F.VerlaufsmessungVonKarteEinlesenToolStripMenuItem.PerformClick(), "OK"))
        KundeMitMessort()
        Dim datei = Path.Combine(Dir, "J2KDL00.CSV")
        ' Two heading lines come first. Then there are two good rows, one with a broken time, a
        ' short line and a last full line.
        File.WriteAllLines(datei, {"Bemerkung", "Spalten",
            Zeile("15.01.2024", "10:00:00", "3.1"), Zeile("15.01.2024", "10:00:10", "3.2"), Zeile("15.01.2024", "10:0x", "3.3"),
            "1,2,3", Zeile("15.01.2024", "10:00:40", "3.5")})
        ' The file path answers the file dialog. The second message reports the count.
        Dim texts = App.Answering(Sub() F.VerlaufsmessungVonKarteEinlesenToolStripMenuItem.PerformClick(), datei, "OK")
        ' Three rows are counted: the row with the broken time is kept, while the short line and
        ' the last line give none.
        Assert.Equal(Res.ThereWere & "3 " & Res.DatarowsImported & ".", texts(1))
        ' EndEdit commits the import's pending row before the data table is read.
        App.UI(Sub() F.MessdatenBindingSource.EndEdit())
        Dim m = Messungen().Single()
        Assert.Equal(Res.ContinousMeasurement, m("TypMessung"))
        ' The end time still comes from the last line, although its O2 value is not among the
        ' stored rows.
        Assert.Equal({New Date(2024, 1, 15, 10, 0, 0), New Date(2024, 1, 15, 10, 0, 40)}, {m("StartMessung"), m("EndeMessung")})
        Dim rows = Messdaten(m)
        Assert.Equal({3.1, 3.2, 3.3}, rows.Select(Function(r) CDbl(r("O2"))))
        ' The row with the unreadable time gets a fixed fallback timestamp instead of being
        ' skipped.
        Assert.Equal(New Date(1980, 1, 1, 12, 0, 0), rows(2)("DatumUhrzeit"))
    End Sub

    <Fact>
    Public Sub ImportFromCardFindsOrCreatesCustomerAndSite()
        KundeMitMessort()
        Dim neu = Nr & "N"
        ' One line belongs to the existing customer and site, and one has a new number and site.
        ' The trailing empty line is not counted.
        File.WriteAllLines(Karte, {Zeile("15.01.2024", "09:30:00", "4.1", "Kessel 1", "A1", Nr),
                                   Zeile("16.01.2024", "11:00:00", "5.2", "Neu", "B7", neu), ""})
        Dim texts = App.Answering(Sub() F.ImportToolStripMenuItem.PerformClick(), "OK")
        Assert.Equal(Res.ThereWere & "2" & Res.PointmeasurementReadAndAccounted, texts.Single())
        Dim m = Messungen().Single()
        ' The space in the card's comment is gone in the stored remark, and the end time is the
        ' line's date and time.
        Assert.Equal({Res.PointMeasurement, "Kessel1", New Date(2024, 1, 15, 9, 30, 0)}, {m("TypMessung"), m("Bemerkung"), m("EndeMessung")})
        Assert.Equal(4.1, CDbl(Messdaten(m).Single()("O2")), 3)
        m = Messungen(neu).Single()
        ' The unknown customer and its site are created, and the site takes the number from the
        ' line.
        Assert.Equal("B7", App.UI(Function() F.DAS5DatabaseDataSet.Messorte.Select("MESSORTID = " & m("MESSORTID")).Single()("Anlagennummer")))

        File.Delete(Karte)
        ' Without the card file, the import only reports that it cannot access the file.
        texts = App.Answering(Sub() F.ImportToolStripMenuItem.PerformClick(), "OK")
        Assert.StartsWith(Res.NoAccessOnFile, texts.Single())
    End Sub

    <Fact>
    Public Sub ExportAndTransferWriteCardFileOverwritingOnlyAfterYes()
        KundeMitMessort()
        Dim datei = Path.Combine(Dir, Res.J2KDVTXT)
        App.UI(Sub()
                   ' The export folder is given with a trailing separator. Only the current
                   ' customer's row is selected in the grid, so the export writes that customer
                   ' alone.
                   DAS51.My.MySettings.Default.CSVIOFolder = Dir & "/"
                   F.KundenDataGridView.ClearSelection()
                   F.KundenDataGridView.Rows(F.KundenBindingSource.Position).Selected = True
               End Sub)
        ' The answers are a count, a comment and the closing OK. The comma in the comment comes
        ' back as a semicolon, so it cannot split the CSV fields.
        App.Answering(Sub() F.ExportKundenToolStripMenuItem.PerformClick(), "2", "Mess,ung", "OK")
        Dim lines = File.ReadAllLines(datei, Text.Encoding.Default)
        Assert.Equal(2, lines.Length)
        Assert.Equal({"Mess;ung 2", "A1", Nr}, lines(1).Split(","c).Skip(36).Take(3))
        ' The file has a heading line and one line per exported site, and that line is expected to
        ' be 510 characters long.
        Assert.Equal(510, lines(1).Length)

        ' Cancel and then No leave the existing file as it was after two prompts.
        Assert.Equal(2, App.Answering(Sub() F.ÜbertragenToolStripMenuItem.PerformClick(), "Cancel", "No").Count)
        Assert.Equal(2, File.ReadAllLines(datei).Length)
        ' Answering Yes allows the overwrite, and the file then holds a single line.
        App.Answering(Sub() F.ÜbertragenToolStripMenuItem.PerformClick(), "1", "Yes", "Messung", "OK")
        Assert.Single(File.ReadAllLines(datei))
    End Sub

End Class
