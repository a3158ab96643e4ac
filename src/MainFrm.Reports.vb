Imports Microsoft.Reporting.WinForms

Partial Public Class MainFrm

    ''' <summary>
    ''' Fills slots 0 to 44 (the measurement report's page 1): company (My.Settings), customer, site, the current
    ''' measurement (remark in slot 29), technician, diagram file, title, time, plant and the current data row.
    ''' The other reports overwrite slots from 28 on.
    ''' </summary>
    Private Sub PrepareExportOnlineMessung(ByRef Parameter As ReportParameter())
        ' The time is read once, so the date and time slots come from the same instant.
        Dim Jetzt As Date = Now
        ' Namen and Werte are paired by position: both hold 45 entries, so slot i gets Namen(i)
        ' with Werte(i), and "txtReportTitle" lands in slot 28. Adding or moving an entry in one
        ' list needs the same change in the other.
        Dim Namen() As String = {"txtFirma", "txtFirmaStrasse", "txtFirmaOrt", "txtFirmaTelefon", "txtFirmaFax",
            "txtFirmaMobil", "txtFirmaEmail", "txtFirmaHomepage", "txtLogo", "txtKundennummer", "txtKundeAnrede",
            "txtKundeName", "txtKundeAnsprechpartner", "txtKundeStrasse", "txtKundeOrt", "txtKundeTelefon",
            "txtKundeEmail", "txtMessortNummer", "txtMessortStrasse", "txtMessortOrt", "txtMessortAnsprechpartner",
            "txtMessortTelefon", "txtTechniker", "txtMessgeraet", "txtTypMessung", "txtStartMessung",
            "txtEndeMessung", "txtDiagramm", "txtReportTitle", "txtBemerkung", "txtDatum", "txtUhrzeit", "txtTempEinheit",
            "txtKessel_Hersteller", "txtKessel_Typ", "txtKessel_Leistung", "txtBrenner_Hersteller", "txtBrenner_Typ",
            "txtBrenner_Leistung", "txtMotor_Hersteller", "txtMotor_Typ", "txtMotor_Leistung", "txtAnzahlMessdaten",
            "txtSeriennummer", "txtBrennstoff"}
        Dim Werte() As String = {My.Settings.MyCompany, My.Settings.MyStreet, My.Settings.MyTown, My.Settings.MyPhone,
            My.Settings.MyFax, My.Settings.MyMobile, My.Settings.MyEmail, My.Settings.MyHomepage,
            If(String.IsNullOrEmpty(My.Settings.MyLogoPath), "", "file:///" & My.Settings.MyLogoPath),
            Feld(KundenBindingSource, "Kundennummer"), Feld(KundenBindingSource, "Anrede"), Feld(KundenBindingSource, "Name"),
            Feld(KundenBindingSource, "Ansprechpartner"), Feld(KundenBindingSource, "Strasse"),
            Trim(Feld(KundenBindingSource, "PLZ") & " " & Feld(KundenBindingSource, "Ort")),
            Feld(KundenBindingSource, "Telefon"), Feld(KundenBindingSource, "Email"),
            Feld(MessorteBindingSource, "Anlagennummer"), Feld(MessorteBindingSource, "Strasse"),
            Trim(Feld(MessorteBindingSource, "PLZ") & " " & Feld(MessorteBindingSource, "Ort")),
            Feld(MessorteBindingSource, "Ansprechpartner"), Feld(MessorteBindingSource, "Telefon"),
            If(Feld(MessungenBindingSource, "Techniker") = "", GlobalModule.Techniker, Feld(MessungenBindingSource, "Techniker")),
            Feld(MessungenBindingSource, "Messgerät"), Feld(MessungenBindingSource, "TypMessung"),
            Feld(MessungenBindingSource, "StartMessung"), Feld(MessungenBindingSource, "EndeMessung"),
            New Uri(IO.Path.Combine(Application.StartupPath, "Diagramm.Bmp")).AbsoluteUri, My.Resources.MeasurementResult,
            Feld(MessungenBindingSource, "Bemerkung"), Jetzt.ToString("d"), Jetzt.ToString("T"), "°" & My.Settings.TemperatureUnit,
            Feld(MessorteBindingSource, "Kessel_Hersteller"), Feld(MessorteBindingSource, "Kessel_Typ"),
            Trim(Feld(MessorteBindingSource, "Kessel_Leistung") & " " & Feld(MessorteBindingSource, "Kessel_Leistung_Einheit")),
            Feld(MessorteBindingSource, "Brenner_Hersteller"), Feld(MessorteBindingSource, "Brenner_Typ"),
            Trim(Feld(MessorteBindingSource, "Brenner_Leistung") & " " & Feld(MessorteBindingSource, "Brenner_Leistung_Einheit")),
            Feld(MessorteBindingSource, "Motor_Hersteller"), Feld(MessorteBindingSource, "Motor_Typ"),
            Trim(Feld(MessorteBindingSource, "Motor_Leistung") & " " & Feld(MessorteBindingSource, "Motor_Leistung_Einheit")),
            MessdatenBindingSource.Count.ToString, Feld(MessdatenBindingSource, "Seriennummer"),
            Feld(MessdatenBindingSource, "Brennstoff_Text")}
        ' Parameter must already have at least 45 elements, or writing slot 44 throws.
        For i = 0 To Namen.Length - 1
            Parameter(i) = New ReportParameter(Namen(i), Werte(i))
        Next
    End Sub

    ''' <summary>
    ''' With no current row every field reads as "". Otherwise the column is looked up by name
    ''' through late binding, and a DBNull value gives "".
    ''' </summary>
    Private Function Feld(ByVal Quelle As BindingSource, ByVal Spalte As String) As String
        If Quelle.Current Is Nothing Then Return ""
        Return Quelle.Current(Spalte).ToString
    End Function

    ''' <summary>Result of the oil derivative test: index 0 none ("-"), 1 found ("+").</summary>
    Private Function OilDerivateToString(ByVal index As String) As String
        ' Any value other than "0" or "1" is returned unchanged, so "2" stays "2".
        Select Case index
            Case "0" : Return "-"
            Case "1" : Return "+"
            Case Else : Return index
        End Select
    End Function

    ''' <summary>The smoke numbers that were measured, e.g. "1 / 0 / 2".</summary>
    Private Function RussZahlToString(ByVal r1 As String, ByVal r2 As String, ByVal r3 As String) As String
        ' Empty entries are dropped before joining, so "1", "" and "2" give "1 / 2", and three
        ' empty values give "".
        Return String.Join(" / ", New String() {r1, r2, r3}.Where(Function(r) r <> ""))
    End Function

    ''' <summary>Writes value in place of key in the text (word/document.xml) of the .docx file and saves it.</summary>
    Private Sub dok(ByVal file As String, ByVal key As String, ByVal value As String)
        ' Update mode allows the entry to be deleted and recreated in the same archive. The file
        ' must contain word/document.xml, or Eintrag is Nothing.
        Using Archiv = IO.Compression.ZipFile.Open(file, IO.Compression.ZipArchiveMode.Update)
            Dim Eintrag = Archiv.GetEntry("word/document.xml")
            Dim Text As String
            Using Leser As New IO.StreamReader(Eintrag.Open())
                Text = Leser.ReadToEnd()
            End Using
            ' The whole text is read and its reader closed before the entry is deleted, because
            ' the old content is gone after Delete.
            Eintrag.Delete()
            Using Schreiber As New IO.StreamWriter(Archiv.CreateEntry("word/document.xml").Open())
                ' The value is XML-escaped, so characters such as & or < do not break the
                ' document. Every occurrence of key is replaced, but only where it appears as one
                ' unbroken run of text in the XML.
                Schreiber.Write(Text.Replace(key, Security.SecurityElement.Escape(value)))
            End Using
        End Using
    End Sub

End Class
