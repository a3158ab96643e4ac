Imports System.Collections.Specialized

Partial Public Class MainFrm

    ''' <summary>
    ''' Also called by ChangeLanguage after the form is rebuilt: it loads the data into the new data set and
    ''' restores what SaveGridSettings, SaveGlobalVars, ChangeLanguage and FormClosing kept.
    ''' </summary>
    Private Sub MainFrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Mono saves a setting that was never assigned as empty, so each one is assigned its own value.
        For Each Eigenschaft As System.Configuration.SettingsProperty In My.Settings.Properties
            My.Settings.Item(Eigenschaft.Name) = My.Settings.Item(Eigenschaft.Name)
        Next
        ' Mono binds a control's DataBindings and a grid's rows only when its BindingContext changes, which the
        ' controls that ChangeLanguage rebuilds on the shown form would otherwise never see.
        BindingContext = New BindingContext()
        SetzeBindingContext(Me)
        LoadDatabase()
        KundenBindingSource.ResetBindings(False)
        GlobalModule.Techniker = My.Settings.MyTechniker
        MessgeraetName = My.Settings.Messgeraet
        Messungstyp = My.Settings.Messungstyp
        ImportMessungPath = My.Settings.ImportMPath
        Date.TryParse(My.Settings.LastBackup, dtLetzteSicherung)

        LadeGridSettings(KundenDataGridView, My.Settings.KundenGridViewSetting)
        LadeGridSettings(MessorteDataGridView, My.Settings.MessorteGridViewSetting)
        LadeGridSettings(MessungenDataGridView, My.Settings.MessungenGridViewSetting)
        LadeGridSettings(MessdatenDataGridView, My.Settings.MessdatenGridViewSetting)

        ' The positions come first: a new site or measurement selects the numeric data tab.
        KundenBindingSource.Position = My.Settings.KundenPosition
        MessorteBindingSource.Position = My.Settings.MessortePosition
        MessungenBindingSource.Position = My.Settings.MessungenPosition
        MainTabControl.SelectedIndex = My.Settings.MainTabControlIndex
        KundenTabControl.SelectedIndex = My.Settings.KundenTabControlIndex
        MessorteTabControl.SelectedIndex = My.Settings.MessorteTabControlIndex
        MessungenTabControl.SelectedIndex = My.Settings.MessungenTabControlIndex
        MessdatenTabControl.SelectedIndex = My.Settings.MessdatenTabControlIndex

        PrüfeEingabefreigabeKunden()
        PrüfeEingabefreigabeMessorte()
        RefreshEinheit1()
        UpdateInfofelder()
        MainFrm_LoadOnline()
    End Sub

    Private Sub SetzeBindingContext(Steuerelement As Control)
        For Each Kind As Control In Steuerelement.Controls
            Kind.BindingContext = BindingContext
            SetzeBindingContext(Kind)
        Next
    End Sub

    Private Sub MainFrm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        KundenBindingSource.EndEdit()
        MessorteBindingSource.EndEdit()
        MessungenBindingSource.EndEdit()
        MessdatenBindingSource.EndEdit()

        ' AutoBackupIndex 0 to 3: never, daily, weekly, monthly, counted from the last backup, into the
        ' folder chosen in the database dialog.
        Dim Tage() As Integer = {0, 1, 7, 30}
        If My.Settings.AutoBackupIndex > 0 AndAlso My.Settings.BackupPath <> "" AndAlso dtLetzteSicherung.AddDays(Tage(My.Settings.AutoBackupIndex)) <= Now Then
            EinstellungenDBFrm.Sichern()
        End If

        SaveDatabase()
        My.Settings.MainTabControlIndex = MainTabControl.SelectedIndex
        My.Settings.KundenTabControlIndex = KundenTabControl.SelectedIndex
        My.Settings.MessorteTabControlIndex = MessorteTabControl.SelectedIndex
        My.Settings.MessungenTabControlIndex = MessungenTabControl.SelectedIndex
        My.Settings.MessdatenTabControlIndex = MessdatenTabControl.SelectedIndex
        SaveGridSettings()
        SaveGlobalVars()
        My.Settings.KundenPosition = KundenBindingSource.Position
        My.Settings.MessortePosition = MessorteBindingSource.Position
        My.Settings.MessungenPosition = MessungenBindingSource.Position
        My.Settings.Save()
    End Sub

    ''' <summary>
    ''' Keeps each grid's column widths, one "name;width" entry per column.
    ''' </summary>
    Sub SaveGridSettings()
        My.Settings.KundenGridViewSetting = GridSettings(KundenDataGridView)
        My.Settings.MessorteGridViewSetting = GridSettings(MessorteDataGridView)
        My.Settings.MessungenGridViewSetting = GridSettings(MessungenDataGridView)
        My.Settings.MessdatenGridViewSetting = GridSettings(MessdatenDataGridView)
    End Sub

    Private Function GridSettings(Grid As DataGridView) As StringCollection
        Dim Liste As New StringCollection
        For Each Spalte As DataGridViewColumn In Grid.Columns
            Liste.Add(Spalte.Name & ";" & Spalte.Width)
        Next
        Return Liste
    End Function

    ''' <summary>
    ''' The ID columns are shown only when ShowDBID is set.
    ''' </summary>
    Private Sub LadeGridSettings(Grid As DataGridView, Liste As StringCollection)
        For Each Spalte As DataGridViewColumn In Grid.Columns
            If Spalte.DataPropertyName.EndsWith("ID") Then Spalte.Visible = My.Settings.ShowDBID
        Next
        If Liste Is Nothing Then Exit Sub
        For Each Eintrag In Liste
            Dim Teile = Eintrag.Split(";"c)
            If Grid.Columns.Contains(Teile(0)) Then Grid.Columns(Teile(0)).Width = CInt(Teile(1))
        Next
    End Sub

    Sub SaveGlobalVars()
        My.Settings.MyTechniker = GlobalModule.Techniker
        My.Settings.Messgeraet = MessgeraetName
        My.Settings.Messungstyp = CByte(Messungstyp)
        My.Settings.ImportMPath = ImportMessungPath
        My.Settings.LastBackup = dtLetzteSicherung.ToString("o")
    End Sub

    ''' <summary>
    ''' Each tab's info label names the current rows of the tabs before it: customer, site, measurement.
    ''' </summary>
    Sub UpdateInfofelder()
        MessorteInfoLabel.Text = Info(KundenBindingSource, "Kundennummer", "Name")
        MessungenInfoLabel.Text = MessorteInfoLabel.Text & " | " & Info(MessorteBindingSource, "Anlagennummer", "Messortname")
        MessdatenInfoLabel.Text = MessungenInfoLabel.Text & " | " & Info(MessungenBindingSource, "Bemerkung", "StartMessung", "TypMessung")
    End Sub

    Private Function Info(Quelle As BindingSource, ParamArray Spalten() As String) As String
        Dim Zeile = TryCast(Quelle.Current, DataRowView)
        If Zeile Is Nothing Then Return ""
        Return String.Join(" ", Spalten.Select(Function(s) Zeile(s).ToString()))
    End Function

    ''' <summary>
    ''' A customer can be deleted, and sites added, only while one exists.
    ''' </summary>
    Sub PrüfeEingabefreigabeKunden()
        Dim KundeDa As Boolean = KundenBindingSource.Count > 0
        KundenBindingNavigatorOwnDeleteItem.Enabled = KundeDa
        BtnAddMeasurementplace.Enabled = KundeDa
        MessorteBindingNavigator.AddNewItem.Enabled = KundeDa
    End Sub

    ''' <summary>
    ''' Site data can be edited and deleted only while a site exists; its address only when it is not the owner's.
    ''' </summary>
    Sub PrüfeEingabefreigabeMessorte()
        Dim Messort = TryCast(MessorteBindingSource.Current, DataRowView)
        MessorteEinzelnTabControl.Enabled = Messort IsNot Nothing
        MessorteBindingNavigatorMessorteDelete.Enabled = Messort IsNot Nothing
        For Each Eingabe In New Control() {AnsprechpartnerTextBox1, StrasseTextBox1, PLZTextBox1, OrtTextBox1, TelefonTextBox1, TelefaxTextBox1, EmailTextBox1, MobiltelefonTextBox1}
            Eingabe.Enabled = Messort IsNot Nothing AndAlso Not True.Equals(Messort("Wieeigentümer"))
        Next
        ' Mono's bindings keep the last site's values when the list becomes empty, where .NET's show nothing.
        If Messort Is Nothing Then
            For Each Bindung As Binding In BindingContext(MessorteBindingSource).Bindings
                If TypeOf Bindung.Control Is CheckBox Then CType(Bindung.Control, CheckBox).Checked = False Else Bindung.Control.Text = ""
            Next
        End If
    End Sub

    Private Sub WieeigentümerCheckBox_Click(sender As Object, e As EventArgs) Handles WieeigentümerCheckBox.Click
        WieeigentümerCheckBox.DataBindings("Checked").WriteValue()
        PrüfeEingabefreigabeMessorte()
    End Sub

    Private Sub KundenBindingSource_CurrentChanged(sender As Object, e As EventArgs) Handles KundenBindingSource.CurrentChanged
        PrüfeEingabefreigabeKunden()
        PrüfeEingabefreigabeMessorte()
        UpdateInfofelder()
    End Sub

    ' The chained sources follow the customer after KundenBindingSource_CurrentChanged has run.
    Private Sub Infofelder_CurrentChanged(sender As Object, e As EventArgs) Handles MessorteBindingSource.CurrentChanged, MessungenBindingSource.CurrentChanged
        UpdateInfofelder()
    End Sub

    ''' <summary>
    ''' A click on a navigator's button writes what was typed into the focused detail field to its record before the
    ''' button moves, adds or deletes: Mono's BindingNavigator does not validate the active control first, as .NET's does.
    ''' </summary>
    Private Sub Navigator_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles KundenBindingNavigator.ItemClicked, MessorteBindingNavigator.ItemClicked, MessungenBindingNavigator.ItemClicked
        If ActiveControl Is Nothing Then Exit Sub
        For Each Bindung As Binding In ActiveControl.DataBindings
            Bindung.WriteValue()
        Next
    End Sub

    Private Sub KundenBindingNavigatorOwnDeleteItem_Click(sender As Object, e As EventArgs) Handles KundenBindingNavigatorOwnDeleteItem.Click
        LöscheNachFrage(KundenBindingSource)
    End Sub

    Private Sub MessorteBindingNavigatorOwnDelete_Click(sender As Object, e As EventArgs) Handles MessorteBindingNavigatorMessorteDelete.Click
        LöscheNachFrage(MessorteBindingSource)
    End Sub

    Private Sub MessungenBindingNavigatorDeleteItem_Click(sender As Object, e As EventArgs) Handles MessungenBindingNavigatorDeleteItem.Click
        LöscheNachFrage(MessungenBindingSource)
    End Sub

    ''' <summary>
    ''' The relations delete the row's sites, measurements and data rows with it.
    ''' </summary>
    Private Sub LöscheNachFrage(Quelle As BindingSource)
        If Quelle.Current Is Nothing Then Exit Sub
        If MessageBox.Show(My.Resources.DeleteQuestion, My.Resources.Warning, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = DialogResult.Yes Then
            Quelle.RemoveCurrent()
        End If
    End Sub

    ''' <summary>
    ''' Adds a site to the current customer and makes it the current site.
    ''' </summary>
    Sub StandardMessortAnlegen(Anlagennummer As String, Messortname As String)
        MessorteBindingSource.AddNew()
        MessorteBindingSource.Current("Anlagennummer") = Anlagennummer
        MessorteBindingSource.Current("Messortname") = Messortname
        MessorteBindingSource.EndEdit()
    End Sub

    Private Sub BeendenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BeendenToolStripMenuItem.Click
        Close()
    End Sub

    ''' <summary>
    ''' The grids then show the ID columns as the dialog's "IDs anzeigen" has left ShowDBID.
    ''' </summary>
    Private Sub DatenbankToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DatenbankToolStripMenuItem.Click
        EinstellungenDBFrm.ShowDialog(Me)
        For Each Grid In {KundenDataGridView, MessorteDataGridView, MessungenDataGridView, MessdatenDataGridView}
            LadeGridSettings(Grid, Nothing)
        Next
    End Sub

    Private Sub EigeneDatenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles EigeneDatenToolStripMenuItem.Click
        Using Dialog As New EigeneDatenFrm
            Dialog.ShowDialog(Me)
        End Using
    End Sub

    Private Sub InformationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InformationToolStripMenuItem.Click
        Dim Programm = GetType(MainFrm).Assembly.GetName()
        MessageBox.Show(Programm.Name & " " & Programm.Version.ToString, My.Resources.Information, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Hilfe starts the manual that the build puts beside DAS51.exe (HilfeToolStripMenuItem_Click). Where no program
    ''' opens a document (Mono hands it to no viewer), the manual's place is shown instead.
    ''' </summary>
    Private Sub Hilfe_Click(sender As Object, e As EventArgs)
        Try
            HilfeToolStripMenuItem_Click(sender, e)
        Catch ex As Exception
            HilfeToolStripMenuItem.Enabled = True
            MessageBox.Show(IO.Path.Combine(Application.StartupPath, My.Resources.HELPPDF), My.Resources.MenuHelp.Replace("&", ""), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub NeueMessungButton_Click(sender As Object, e As EventArgs) Handles NeueMessungButton.Click
        If PrüfeAufMessort() Then NeueMessungFrm.Show(Me)
    End Sub
End Class
