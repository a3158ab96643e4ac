Imports System.Globalization
Imports System.Reflection
Imports DAS51
Imports Res = DAS51.My.Resources.Resources

''' <summary>The main window's jobs on customers, sites and measurements, each from a start on a DB.xml made here.</summary>
Public Class MainWindowTests
    Implements IDisposable

    ''' <summary>
    ''' Folder from App.NeuerOrdner; only the backup test points My.Settings.BackupPath at it, so
    ''' the single *.bak found there comes from that test's Beenden.
    ''' </summary>
    Private ReadOnly Dir As String = App.NeuerOrdner()
    ''' <summary>
    ''' The window under test. Starte replaces it on every restart, so each test must read F again
    ''' after calling Starte instead of keeping an older reference.
    ''' </summary>
    Private F As MainFrm

    ' Customer 1001 with sites A-17 (two measurements: one data row in unit 1 normalised to 3 %, two in ppm)
    ' and A-18 (its own address, none); customer 1002 without sites.
    Private Const DB As String = "<DAS5DatabaseDataSet>" &
        "<Kunden><KUNDENID>1</KUNDENID><Kundennummer>1001</Kundennummer><Name>Huber Anton</Name><Ort>Rosenheim</Ort></Kunden>" &
        "<Kunden><KUNDENID>2</KUNDENID><Kundennummer>1002</Kundennummer><Name>Maier Berta</Name><Ort>Prien</Ort></Kunden>" &
        "<Messorte><MESSORTID>1</MESSORTID><KUNDENID>1</KUNDENID><Anlagennummer>A-17</Anlagennummer><Wieeigentümer>true</Wieeigentümer></Messorte>" &
        "<Messorte><MESSORTID>2</MESSORTID><KUNDENID>1</KUNDENID><Anlagennummer>A-18</Anlagennummer><Wieeigentümer>false</Wieeigentümer><Strasse>Hofweg 1</Strasse></Messorte>" &
        "<Messungen><MESSUNGID>1</MESSUNGID><MESSORTID>1</MESSORTID><KUNDENID>1</KUNDENID><Bemerkung>Jahresmessung</Bemerkung><StartMessung>2024-03-01T10:00:00</StartMessung></Messungen>" &
        "<Messungen><MESSUNGID>2</MESSUNGID><MESSORTID>1</MESSORTID><KUNDENID>1</KUNDENID><Bemerkung>Nachmessung</Bemerkung><StartMessung>2024-03-02T09:00:00</StartMessung></Messungen>" &
        "<Messdaten><MESSDATENID>1</MESSDATENID><MESSUNGID>1</MESSUNGID><MESSORTID>1</MESSORTID><KUNDENID>1</KUNDENID><DatumUhrzeit>2024-03-01T10:00:00</DatumUhrzeit><O2>3.5</O2><CO_Einheit1>15</CO_Einheit1><Einheit1_Index>1</Einheit1_Index><Normiert>N</Normiert><O2_Bezug>3</O2_Bezug></Messdaten>" &
        "<Messdaten><MESSDATENID>2</MESSDATENID><MESSUNGID>2</MESSUNGID><MESSORTID>1</MESSORTID><KUNDENID>1</KUNDENID><DatumUhrzeit>2024-03-02T09:00:00</DatumUhrzeit><O2>4.1</O2><Einheit1_Index>0</Einheit1_Index></Messdaten>" &
        "<Messdaten><MESSDATENID>3</MESSDATENID><MESSUNGID>2</MESSUNGID><MESSORTID>1</MESSORTID><KUNDENID>1</KUNDENID><DatumUhrzeit>2024-03-02T09:01:00</DatumUhrzeit><O2>4.3</O2><Einheit1_Index>0</Einheit1_Index></Messdaten>" &
        "</DAS5DatabaseDataSet>"

    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test starts from a restart on the DB
    ''' text above, with the first customer and its first site selected.
    ''' </summary>
    Public Sub New()
        ' Settings are changed only on the window's thread through App.UI. The backup index is
        ' cleared before Starte closes the running window, so a value left by another test does
        ' not reach this close.
        App.UI(Sub() My.Settings.AutoBackupIndex = 0)
        F = Starte(DB)
        ' Both positions are reset after the restart, so every test begins on customer 1001 and
        ' its site A-17, whatever selection the saved state restored.
        App.UI(Sub()
                   F.KundenBindingSource.Position = 0
                   F.MessorteBindingSource.Position = 0
               End Sub)
    End Sub

    ''' <summary>
    ''' My.Settings outlives this instance and is shared by all tests. The two backup settings that
    ''' BeendenSavesAndBacksUpWhenDue changes are put back here, even when that test fails partway.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        App.UI(Sub()
                   My.Settings.AutoBackupIndex = 0
                   My.Settings.BackupPath = ""
               End Sub)
    End Sub

    ''' <summary>
    ''' The database file the program loads and saves is the DBFilename setting under the per-user
    ''' local application data folder. It is read on the UI thread because it touches settings and
    ''' Application.
    ''' </summary>
    Private Shared Function DbPfad() As String
        Return App.UI(Function() Path.Combine(Application.LocalUserAppDataPath, My.Settings.DBFilename))
    End Function

    ' Closes the running program, which saves its DB.xml, writes db (if given) in its place and starts the program again.
    Private Shared Function Starte(Optional db As String = Nothing) As MainFrm
        ' Whatever window App.Main reports now is the one to close. Its reference is kept so the
        ' restarted window can be told apart from it below.
        Dim alt = App.Main()
        Dim pfad = DbPfad()
        ' The close runs on the window's thread. The loop then polls IsDisposed every 50 ms until
        ' the close, and with it the save, has finished.
        App.UI(Sub() alt.Close())
        ' One 30-second deadline covers both waits, the close and the restart.
        Dim deadline = Now.AddSeconds(30)
        Do Until alt.IsDisposed
            If Now > deadline Then Throw New TimeoutException("the main window did not close")
            Threading.Thread.Sleep(50)
        Loop
        ' db is written only after the old window is disposed, because its close saves the
        ' database and would overwrite db. Without db, the restart loads exactly what the close
        ' just saved.
        If db IsNot Nothing Then File.WriteAllText(pfad, db)
        Dim neu As MainFrm = Nothing
        ' App.Main can still return the disposed old window until the program has started again,
        ' so the loop waits for a different instance.
        Do While neu Is Nothing OrElse neu Is alt
            If Now > deadline Then Throw New TimeoutException("the main window did not start again")
            Threading.Thread.Sleep(50)
            neu = App.Main()
        Loop
        Return neu
    End Function

    ' Types the text into a bound box and leaves it.
    Private Shared Sub Tippe(box As TextBox, text As String)
        Zeige(box)
        box.Text = text
        box.DataBindings("Text").WriteValue()
    End Sub

    ''' <summary>
    ''' Each cell of the named column is read in the grid's row order and turned into a string with
    ''' CStr. Assertions can therefore compare whole columns as arrays.
    ''' </summary>
    Private Function Spalte(grid As DataGridView, name As String) As String()
        Return App.UI(Function() grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CStr(r.Cells(name).Value)).ToArray())
    End Function

    <Fact>
    Public Sub StartShowsDbXmlAndClosingSavesIt()
        ' Customers appear in the order the DB text lists them.
        Assert.Equal({"1001", "1002"}, Spalte(F.KundenDataGridView, "Kundennummer"))
        ' Four kinds of state are changed before the restart: a customer's name, a column width,
        ' the selected measurement and the selected data tab. Moving back to position 0 makes
        ' measurement index 1 the second measurement of customer 1001.
        App.UI(Sub()
                   F.KundenBindingSource.Position = 1
                   Tippe(F.NameTextBox, "Maier Anna")
                   F.KundenDataGridView.Columns("Anrede").Width = 77
                   F.KundenBindingSource.Position = 0
                   F.MessungenBindingSource.Position = 1
                   F.MessdatenTabControl.SelectedIndex = 1
               End Sub)
        ' Starte without text reloads the database that the close saved.
        F = Starte()
        Assert.Contains("<Name>Maier Anna</Name>", File.ReadAllText(DbPfad()))
        ' Besides the data, the restart brings back the selected measurement of the current site
        ' and the selected data tab.
        Assert.Equal({"Nachmessung", "1"}, App.UI(Function() {F.MessungenBindingSource.Current("Bemerkung"), F.MessdatenTabControl.SelectedIndex.ToString()}))
        Assert.Equal(77, App.UI(Function() F.KundenDataGridView.Columns("Anrede").Width))
        ' The data folder holds the version alone, so that a new build finds the data.
        Assert.Equal("5.1.0", GetType(MainFrm).Assembly.GetCustomAttribute(Of AssemblyInformationalVersionAttribute)().InformationalVersion)
    End Sub

    <Fact>
    Public Sub CustomersAddEditAndDeleteAfterAsking()
        ' A new customer is added through the button. EndEdit commits the new row so the grid and
        ' the child sources see it.
        App.UI(Sub()
                   Zeige(F.BtnAddCustomer)
                   F.BtnAddCustomer.PerformClick()
                   Tippe(F.KundennummerTextBox, "1003")
                   F.KundenBindingSource.EndEdit()
               End Sub)
        ' The new customer is appended after the two loaded ones and becomes current.
        Assert.Equal({"1001", "1002", "1003"}, Spalte(F.KundenDataGridView, "Kundennummer"))
        ' The site source follows the current customer, and the new one has no sites yet.
        Assert.Equal(0, App.UI(Function() F.MessorteBindingSource.Count))

        App.UI(Sub() F.KundenBindingSource.Position = 0)
        ' Answering returns the texts of the message boxes it answered. Answering "No" to the
        ' delete question must leave all three customers, as the count below shows.
        Assert.Equal({Res.DeleteQuestion}, App.Answering(Sub() F.KundenBindingNavigatorOwnDeleteItem.PerformClick(), "No"))
        Assert.Equal(3, App.UI(Function() F.KundenBindingSource.Count))
        ' The form's own delete button asks the same way. "Yes" on position 0 removes customer
        ' 1001.
        App.Answering(Sub() F.BtnDelCustomer.PerformClick(), "Yes")
        Assert.Equal({"1002", "1003"}, Spalte(F.KundenDataGridView, "Kundennummer"))
        ' The relations take the customer's sites, measurements and data rows with it.
        Assert.Equal(0, App.UI(Function() F.DAS5DatabaseDataSet.Messorte.Rows.Count + F.DAS5DatabaseDataSet.Messungen.Rows.Count + F.DAS5DatabaseDataSet.Messdaten.Rows.Count))
    End Sub

    <Fact>
    Public Sub NumberSelectsCustomerAndEnterSearchesAllFields()
        ' The search box is expected to be 150 pixels wide.
        Dim suche = F.KundenSucheToolStripTextBox
        Assert.Equal(150, App.UI(Function() suche.Bounds.Width))
        ' Typing a complete customer number selects that customer at once, without Enter.
        App.UI(Sub() suche.Text = "1002")
        Assert.Equal("1002", App.UI(Function() F.KundenBindingSource.Current("Kundennummer")))
        ' The position is moved away first, so the search has to move it to the second customer.
        ' ToolStripTextBox.OnKeyDown is protected, so it is invoked through reflection to raise
        ' Enter.
        App.UI(Sub()
                   F.KundenBindingSource.Position = 0
                   suche.Text = "prien"
                   GetType(ToolStripTextBox).GetMethod("OnKeyDown", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(suche, {New KeyEventArgs(Keys.Enter)})
               End Sub)
        ' "prien" in lower case matches the place "Prien". The Enter search therefore looks beyond
        ' the number and does not depend on case.
        Assert.Equal("Maier Berta", App.UI(Function() F.KundenBindingSource.Current("Name")))
    End Sub

    <Fact>
    Public Sub SitesOfTheCurrentCustomerAddEditDelete()
        ' A site that is the owner's takes no address of its own; the other does until its box is ticked.
        Assert.False(App.UI(Function() F.StrasseTextBox1.Enabled))
        ' Site A-18 has Wieeigentümer false, so its own address box is enabled.
        App.UI(Sub() F.MessorteBindingSource.Position = 1)
        Assert.True(App.UI(Function() F.StrasseTextBox1.Enabled))
        ' CheckBox.OnClick is protected and is invoked through reflection. Because of AutoCheck it
        ' toggles Checked as a user's click would, and the change reaches the bound column.
        App.UI(Sub()
                   Zeige(F.WieeigentümerCheckBox)
                   GetType(CheckBox).GetMethod("OnClick", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(F.WieeigentümerCheckBox, {EventArgs.Empty})
               End Sub)
        Assert.False(App.UI(Function() F.StrasseTextBox1.Enabled))
        Assert.True(App.UI(Function() F.MessorteBindingSource.Current("Wieeigentümer")))

        ' Customer 1002 has no site, so there is nothing the site delete button could remove.
        App.UI(Sub() F.KundenBindingSource.Position = 1)
        Assert.False(App.UI(Function() F.MessorteBindingNavigatorMessorteDelete.Enabled))
        App.UI(Sub()
                   Zeige(F.BtnAddMeasurementplace)
                   ' The new site is added while customer 1002 is current. The relation gives it
                   ' KUNDENID 2, which is what the Select below filters on.
                   F.BtnAddMeasurementplace.PerformClick()
                   Tippe(F.AnlagennummerTextBox, "B-1")
                   F.MessorteBindingSource.EndEdit()
               End Sub)
        Assert.Equal({"B-1"}, App.UI(Function() F.DAS5DatabaseDataSet.Messorte.Select("KUNDENID = 2").Select(Function(r) r("Anlagennummer").ToString()).ToArray()))
        Assert.True(App.UI(Function() F.MessorteBindingNavigatorMessorteDelete.Enabled))

        ' Deleting a site asks the same question as deleting a customer.
        Assert.Equal({Res.DeleteQuestion}, App.Answering(Sub() F.MessorteBindingNavigatorMessorteDelete.PerformClick(), "Yes"))
        Assert.Empty(App.UI(Function() F.DAS5DatabaseDataSet.Messorte.Select("KUNDENID = 2")))
    End Sub

    ' Clicks the navigator's button with the mouse, as a user does (PerformClick bypasses the navigator).
    Private Shared Sub Maus(knopf As ToolStripItem)
        ' Item bounds are in the owner ToolStrip's coordinates, so the centre point is passed to
        ' the owner's handlers. For example, an item at X 25 and width 24 is hit at 25 + 24 \ 2 =
        ' 37.
        Dim mitte = New MouseEventArgs(MouseButtons.Left, 1, knopf.Bounds.X + knopf.Bounds.Width \ 2, knopf.Bounds.Y + knopf.Bounds.Height \ 2, 0)
        ' The protected handlers are called in the order a real click produces them: move, down,
        ' up.
        For Each ereignis In {"OnMouseMove", "OnMouseDown", "OnMouseUp"}
            GetType(ToolStrip).GetMethod(ereignis, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(knopf.Owner, {mitte})
        Next
    End Sub

    <Fact>
    Public Sub DetailEditReachesItsRecordBeforeANavigatorButtonActs()
        ' Both edits set Text on a focused box without WriteValue. Only the form's handling of a
        ' mouse click on a navigator button can move them into their rows.
        App.UI(Sub()
                   Zeige(F.StrasseTextBox1)
                   F.MessorteBindingSource.Position = 1
                   F.StrasseTextBox1.Focus()
                   F.StrasseTextBox1.Text = "Hofweg 9"
                   Maus(F.ToolStripButton1)
                   Zeige(F.TelefonTextBox)
                   F.TelefonTextBox.Focus()
                   F.TelefonTextBox.Text = "040-555"
                   ' The second edit is on the customer, and the click moves to the next customer,
                   ' so the edit must be written before the move.
                   Maus(F.BindingNavigatorMoveNextItem)
               End Sub)
        ' Row 0 of Kunden is customer 1001 and row 1 of Messorte is site A-18. The current
        ' customer 1002 shows that the move still took place after the writes.
        Assert.Equal({"040-555", "Hofweg 9", "1002"}, App.UI(Function() {F.DAS5DatabaseDataSet.Kunden.Rows(0)("Telefon"), F.DAS5DatabaseDataSet.Messorte.Rows(1)("Strasse"), F.KundenBindingSource.Current("Kundennummer")}))
    End Sub

    <Fact>
    Public Sub SiteDetailsShowNothingWhileTheCustomerHasNoSite()
        ' Selecting a customer without sites must clear the site details rather than leave A-17's
        ' values on screen.
        App.UI(Sub()
                   Zeige(F.WieeigentümerCheckBox)
                   F.KundenBindingSource.Position = 1
               End Sub)
        Assert.Equal({"", "False"}, App.UI(Function() {F.AnlagennummerTextBox.Text, F.WieeigentümerCheckBox.Checked.ToString()}))
        App.UI(Sub() F.KundenBindingSource.Position = 0)
        ' Returning to the first customer shows its first site again.
        Assert.Equal({"A-17", "True"}, App.UI(Function() {F.AnlagennummerTextBox.Text, F.WieeigentümerCheckBox.Checked.ToString()}))
    End Sub

    <Fact>
    Public Sub MeasurementsAndDataRowsFollowTheSelection()
        ' The first measurement has one data row, in unit index 1, normalised to O2 3.
        App.UI(Sub() F.MessungenBindingSource.Position = 0)
        Assert.Equal({"Jahresmessung", "Nachmessung"}, Spalte(F.MessungenDataGridView, "Bemerkung"))
        Assert.Equal({"1"}, Spalte(F.MessdatenDataGridView, "MESSDATENIDDataGridViewTextBoxColumn"))
        Assert.StartsWith("1001 Huber Anton | A-17", App.UI(Function() F.MessdatenInfoLabel.Text))
        Assert.Contains("Jahresmessung", App.UI(Function() F.MessdatenInfoLabel.Text))
        ' The expected header is built on the UI thread, so resources and the number format use
        ' the same culture as the form. It is the CO name, the mg/m³ unit in brackets, then the O2
        ' reference and "%".
        Assert.Equal(App.UI(Function() Res.CO & " [" & Res.MgM3 & "]" & (3.0).ToString() & "%"), App.UI(Function() F.MessdatenDataGridView.Columns("CO_Einheit1").HeaderText))

        App.UI(Sub() F.MessungenBindingSource.Position = 1)
        ' The second measurement's two rows use unit index 0, so the header shows ppm and no
        ' reference.
        Assert.Equal({"2", "3"}, Spalte(F.MessdatenDataGridView, "MESSDATENIDDataGridViewTextBoxColumn"))
        Assert.Contains("Nachmessung", App.UI(Function() F.MessdatenInfoLabel.Text))
        Assert.Equal(Res.CO & " [ppm]", App.UI(Function() F.MessdatenDataGridView.Columns("CO_Einheit1").HeaderText))

        ' Deleting the current measurement removes its two data rows through the relation, which
        ' leaves one row in Messdaten. The label moves to the remaining measurement.
        Assert.Equal({Res.DeleteQuestion}, App.Answering(Sub() F.MessungenBindingNavigatorDeleteItem.PerformClick(), "Yes"))
        Assert.Equal({"Jahresmessung"}, Spalte(F.MessungenDataGridView, "Bemerkung"))
        Assert.Equal(1, App.UI(Function() F.DAS5DatabaseDataSet.Messdaten.Rows.Count))
        Assert.Contains("Jahresmessung", App.UI(Function() F.MessdatenInfoLabel.Text))

        ' Site A-18 has no measurements. Both grids are empty, and the label keeps its separators
        ' with empty parts.
        App.UI(Sub() F.MessorteBindingSource.Position = 1)
        Assert.Equal(0, App.UI(Function() F.MessungenDataGridView.Rows.Count + F.MessdatenDataGridView.Rows.Count))
        Assert.Equal("1001 Huber Anton | A-18  | ", App.UI(Function() F.MessdatenInfoLabel.Text))
        App.UI(Sub() F.KundenBindingSource.Position = 1)
        ' A customer without a site leaves both the site part and the measurement part empty.
        Assert.Equal("1002 Maier Berta |  | ", App.UI(Function() F.MessdatenInfoLabel.Text))
    End Sub

    <Fact>
    Public Sub LanguageSwitchKeepsDataAndSelection()
        ' The IP box is not bound to the dataset, so it shows whether unbound entries also survive
        ' the switch.
        App.UI(Sub()
                   F.MessungenBindingSource.Position = 1
                   F.txtIpAddress.Text = "127.0.0.1"
               End Sub)
        ' The switch asks for confirmation first. Menu texts are then compared with the resource
        ' read for en-US.
        Assert.Equal({Res.ReallyWantToChangeLanguage}, App.Answering(Sub() F.EnglishToolStripMenuItem.PerformClick(), "Yes"))
        Assert.Equal(Res.ResourceManager.GetString("MenuExit", New CultureInfo("en-US")), App.UI(Function() F.BeendenToolStripMenuItem.Text))
        Assert.Equal({"1001", "1002"}, Spalte(F.KundenDataGridView, "Kundennummer"))
        Assert.Equal("Nachmessung", App.UI(Function() F.MessungenBindingSource.Current("Bemerkung")))
        Assert.Equal("127.0.0.1", App.UI(Function() F.txtIpAddress.Text))
        ' The rebuilt detail views show and edit the current rows; the unit headers follow the data rows.
        Assert.Equal({"Huber Anton", "A-17"}, App.UI(Function() {F.NameTextBox.Text, F.AnlagennummerTextBox.Text}))
        ' After the switch, typing into the name box must still write to the current customer.
        ' That shows the rebuilt boxes are bound to the live source.
        App.UI(Sub()
                   Tippe(F.NameTextBox, "Huber Toni")
                   Zeige(F.MessdatenDataGridView)
               End Sub)
        Assert.Equal("Huber Toni", App.UI(Function() F.KundenBindingSource.Current("Name")))
        ' The unit headers are set only once the data grid is shown, so the test waits for them
        ' instead of asserting at once.
        App.WaitFor(Function() F.MessdatenDataGridView.Columns("CO_Einheit1").HeaderText = Res.CO & " [ppm]")

        App.Answering(Sub() F.DeutschToolStripMenuItem.PerformClick(), "Yes")
        Assert.Equal(Res.ResourceManager.GetString("MenuExit", New CultureInfo("de-DE")), App.UI(Function() F.BeendenToolStripMenuItem.Text))
        Assert.Equal("Nachmessung", App.UI(Function() F.MessungenBindingSource.Current("Bemerkung")))
    End Sub

    <Fact>
    Public Sub EigeneDatenKeepsOkAndDropsCancel()
        ' The result is a handler that Answering calls with the opened dialog. It fills both boxes
        ' with text that names the button, then clicks that button. Find searches nested controls,
        ' and Single needs exactly one match per name.
        Dim Ausfüllen = Function(knopf As String) New Action(Of Form)(
            Sub(d)
                d.Controls.Find("MyCompanyTextBox", True).Single().Text = "Heizungsbau " & knopf
                d.Controls.Find("MyTechnikerTextBox", True).Single().Text = "Schmid " & knopf
                CType(d.Controls.Find(knopf, True).Single(), Button).PerformClick()
            End Sub)
        ' The OK run stores its values. The Cancel run that follows must not overwrite them, so
        ' the OK texts remain.
        App.Answering(Sub() F.EigeneDatenToolStripMenuItem.PerformClick(), Ausfüllen("OK_Button"))
        App.Answering(Sub() F.EigeneDatenToolStripMenuItem.PerformClick(), Ausfüllen("Cancel_Button"))
        Assert.Equal("Heizungsbau OK_Button", App.UI(Function() My.Settings.MyCompany))
        Assert.Equal("Schmid OK_Button", App.UI(Function() GlobalModule.Techniker))
    End Sub

    <Fact>
    Public Sub InformationNamesProgramAndVersion()
        ' The information box shows the program name and the four-part assembly version, unlike
        ' the three-part informational version checked earlier.
        Dim texte = App.Answering(Sub() F.InformationToolStripMenuItem.PerformClick(), "OK")
        Assert.Equal("DAS51 5.1.0.0", texte.Single())
    End Sub

    <Fact>
    Public Sub BeendenSavesAndBacksUpWhenDue()
        ' With the backup folder set, an index of 1 and a last backup two days back, a backup is
        ' due at the next Beenden. A changed place marks the data that must reach both files.
        App.UI(Sub()
                   My.Settings.BackupPath = Dir
                   My.Settings.AutoBackupIndex = 1
                   GlobalModule.dtLetzteSicherung = Now.AddDays(-2)
                   F.KundenBindingSource.Position = 1
                   Tippe(F.OrtTextBox, "Aschau")
               End Sub)
        ' Beenden shows a single message that starts with the saved-to text, and it writes the
        ' edit both into a *.bak in Dir and into the database file.
        Dim texte = App.Answering(Sub() F.BeendenToolStripMenuItem.PerformClick(), "OK")
        Assert.StartsWith(Res.DatabaseSavedTo, texte.Single())
        Assert.Contains("<Ort>Aschau</Ort>", File.ReadAllText(Directory.GetFiles(Dir, "*.bak").Single()))
        Assert.Contains("<Ort>Aschau</Ort>", File.ReadAllText(DbPfad()))

        ' Saved a moment ago, so the daily backup is not due at the next end.
        F = Starte()
        ' The backup time survives the restart within a five-minute window. Because of that, the
        ' second Beenden below shows no message.
        Assert.InRange(App.UI(Function() GlobalModule.dtLetzteSicherung), Now.AddMinutes(-5), Now)
        Assert.Empty(App.Answering(Sub() F.BeendenToolStripMenuItem.PerformClick()))
        ' Beenden closed the window, so the current main window is fetched again.
        F = App.Main()
    End Sub

    <Fact>
    Public Sub HilfeStartsTheShippedManualElseSaysWhereItIs()
        ' Mono hands a document to no viewer, so Hilfe names the manual that the build put beside the program.
        Dim handbuch = Path.Combine(App.UI(Function() Application.StartupPath), Res.HELPPDF)
        ' The only message shown is the manual's full path beside the program.
        Assert.Equal({handbuch}, App.Answering(Sub() F.HilfeToolStripMenuItem.PerformClick(), "OK"))
        Assert.StartsWith("%PDF", File.ReadAllText(handbuch))
        ' The menu item stays usable after the message.
        Assert.True(App.UI(Function() F.HilfeToolStripMenuItem.Enabled))
    End Sub

End Class
