' Fills three DataTables for a ReportViewer measurement report from the form's current selection.
' The customer table and the measuring-site table each get one row, copied from the Current
' records of KundenBindingSource and MessorteBindingSource. The Messungen table gets one or more
' rows for each selected measurement. For each selected row of MessungenDataGridView, the method
' moves the BindingSource behind MessdatenBindingSource to that row's index. It then copies every
' data row of that measurement into the generic columns Messung1 to Messung40, plus a unit text in
' BerEinheit. Selections are written from the highest base index downward, and extra rows are
' inserted when a measurement has several data rows.
Imports System.IO.Ports
Imports System.Management
Imports Microsoft.Reporting.WinForms
Imports System.Data.SqlServerCe

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

#Region "Excel Messungen ReportViewer "

    ''' <summary>
    ''' Builds all three tables afresh and hands them back through the ByRef arguments, so whatever
    ''' the caller passed in is replaced. Bemerkung is only read, and it ends up in the customer
    ''' row. The method needs current records in both binding sources, and
    ''' MessdatenBindingSource.DataSource must be a BindingSource, because the loop casts it to one.
    ''' </summary>
    Private Sub PrepareExcelTableMessungen(ByRef Parameter As ReportParameter(), _
                                           ByRef Messungen As DataTable, ByRef Kunde As DataTable, _
                                           ByRef Messort As DataTable, _
                                           ByRef Bemerkung As String)

        Messungen = New DataTable("Messungen")
        Kunde = New DataTable("Daten")
        Messort = New DataTable("Messorte")

        ' Creates Messung1 to Messung55.
        For iSpalte = 1 To 55
            ' Columns added by name only are String columns, so every value written below, numbers
            ' included, is stored as text.
            Messungen.Columns.Add("Messung" & iSpalte.ToString)
        Next

        Messungen.Columns.Add("BerEinheit")

        ' The loop runs from 0 to Count + 1 inclusive, so the table starts with SelectedRows.Count
        ' + 2 empty rows, e.g. 4 rows for 2 selections. Each selection gets one base row: index
        ' Count - 1 for the first one handled, down to 0 for the last.
        For iZeile = 0 To MessungenDataGridView.SelectedRows.Count + 1

            Dim messzeile As DataRow = Messungen.NewRow
            Messungen.Rows.Add(messzeile)
        Next

        'Header
        Kunde.Columns.Add("Kundennummer")
        Kunde.Columns.Add("KundenAnrede")
        Kunde.Columns.Add("KundenName")
        Kunde.Columns.Add("KundenAnsprechpartner")
        Kunde.Columns.Add("KundenStrasse")
        Kunde.Columns.Add("KundenPlz")
        Kunde.Columns.Add("KundenOrt")
        Kunde.Columns.Add("KundenTelefon")
        Kunde.Columns.Add("KundenFax")
        Kunde.Columns.Add("KundenEmail")
        Kunde.Columns.Add("KundenMobiltelefon")
        Kunde.Columns.Add("Bemerkung")

        ' Kunde gets exactly one row. Each field reads the current customer record by column name
        ' through late binding, so these names must match the columns of the bound customer data.
        Kunde.Rows.Add()
        Kunde.Rows(0)("Kundennummer") = KundenBindingSource.Current("Kundennummer").ToString
        Kunde.Rows(0)("KundenAnrede") = KundenBindingSource.Current("Anrede").ToString
        Kunde.Rows(0)("KundenName") = KundenBindingSource.Current("Name").ToString
        Kunde.Rows(0)("KundenAnsprechpartner") = KundenBindingSource.Current("Ansprechpartner").ToString
        Kunde.Rows(0)("KundenStrasse") = KundenBindingSource.Current("Strasse").ToString
        Kunde.Rows(0)("KundenPlz") = KundenBindingSource.Current("PLZ").ToString
        Kunde.Rows(0)("KundenOrt") = KundenBindingSource.Current("Ort").ToString
        Kunde.Rows(0)("KundenTelefon") = KundenBindingSource.Current("Telefon").ToString
        Kunde.Rows(0)("KundenFax") = KundenBindingSource.Current("Telefax").ToString
        Kunde.Rows(0)("KundenEmail") = KundenBindingSource.Current("Email").ToString
        Kunde.Rows(0)("KundenMobiltelefon") = KundenBindingSource.Current("Mobiltelefon").ToString
        Kunde.Rows(0)("Bemerkung") = Bemerkung




        Messort.Columns.Add("MessortNummer")
        Messort.Columns.Add("MessortStrasse")
        Messort.Columns.Add("MessortPlz")
        Messort.Columns.Add("MessortOrt")
        Messort.Columns.Add("MessortAnsprechpartner")
        Messort.Columns.Add("MessortTelefon")
        Messort.Columns.Add("MessortFax")
        Messort.Columns.Add("MessortEmail")
        Messort.Columns.Add("MessortMobiltelefon")
        Messort.Columns.Add("MessortEinheit")


        ' Messort likewise gets a single row from the current site record. The site number comes
        ' from the Anlagennummer column, and MessortEinheit is never filled here, so it stays
        ' DBNull.
        Messort.Rows.Add()
        Messort.Rows(0)("MessortNummer") = MessorteBindingSource.Current("Anlagennummer").ToString
        Messort.Rows(0)("MessortStrasse") = MessorteBindingSource.Current("Strasse").ToString
        Messort.Rows(0)("MessortPlz") = MessorteBindingSource.Current("PLZ").ToString
        Messort.Rows(0)("MessortOrt") = MessorteBindingSource.Current("Ort").ToString
        Messort.Rows(0)("MessortAnsprechpartner") = MessorteBindingSource.Current("Ansprechpartner").ToString
        Messort.Rows(0)("MessortTelefon") = MessorteBindingSource.Current("Telefon").ToString
        Messort.Rows(0)("MessortFax") = MessorteBindingSource.Current("Telefax").ToString
        Messort.Rows(0)("MessortEmail") = MessorteBindingSource.Current("Email").ToString
        Messort.Rows(0)("MessortMobiltelefon") = MessorteBindingSource.Current("Mobiltelefon").ToString


        Dim DataGridViewZeile As DataGridViewRow
        Dim DataTableZeile As DataRow
        Dim Datenzeile As DataRowView


        'Gesamtanzahl aller Messungen mit Zähler nur selektierter
        Dim iAnzahlAlleSelected As Integer = MessungenDataGridView.SelectedRows.Count

        ' Counts only the rows inserted for one measurement, and its cap below limits that
        ' insertion.
        Dim iZeileDs As Integer


        ' Reused for every data row. DateTime.TryParse overwrites it each time, with
        ' DateTime.MinValue when the text does not parse.
        Dim Zeit As DateTime



        ' - mit ReportViewer - -------------------------------------------------



        For Each DataGridViewZeile In MessungenDataGridView.SelectedRows


            'im Kontext Messungen Projektaustausch bindungsource position nach datagridview position
            CType(MessdatenBindingSource.DataSource, BindingSource).Position = DataGridViewZeile.Index


            ' Decrementing before any write turns the counter into this selection's base row
            ' index: with 2 selections, the first one handled writes at row 1 and the second at
            ' row 0. The check below ends the method once more selections are seen than were
            ' counted.
            iAnzahlAlleSelected -= 1
            If iAnzahlAlleSelected < 0 Then ' mind 2 messungen in angezeigten table / hier result table
                Exit Sub
            End If


            ' Rows are inserted only when a measurement has several data rows. Count + 1 rows go in
            ' right after its base index, so the consecutive writes below stay inside the table and
            ' the rows of the selections already written move down, out of their way.
            If MessdatenBindingSource.Count > 1 Then

                'Prüfung Zeilenanzahl 65536 nicht unterschreiten
                'es werden messdaten zeilen für die messungen benötigt und nur bei 2 und mehr messungen
                'zeile kann bei einer messung belegt bleiben
                For iZeileDs = 0 To MessdatenBindingSource.Count

                    ' Insertion stops after 32760 rows for one measurement.
                    If iZeileDs >= 32760 Then ' Overflow read 65536
                        Exit For
                    End If

                    DataTableZeile = Messungen.NewRow
                    ' Inserting at base + 1 keeps the base row in place and pushes the rows below
                    ' it, including those already written for earlier selections, further down.
                    ' Example: base 1, three data rows, a table of 4 rows; four empty rows go in
                    ' at index 2, giving 8 rows, and rows 1 to 3 receive the data.
                    Messungen.Rows.InsertAt(DataTableZeile, iAnzahlAlleSelected + 1)

                Next

            End If

ResultList:

            ' Each item is a DataRowView of the measurement chosen through Position above, and
            ' each one is written to the row at the current index.
            For Each Datenzeile In MessdatenBindingSource

                ' Writing stops once the target index reaches 32760, which leaves the remaining
                ' data rows of this measurement out; later selections still run.
                If iAnzahlAlleSelected >= 32760 Then ' Overflow read 65536
                    Exit For
                End If


                ' Messung36 and Messung37 are assigned again further down from Reserved_N1 and
                ' Reserved_N2, so of these three only Messung35 keeps the grid's first cell value.
                Messungen.Rows(iAnzahlAlleSelected)("Messung35") = DataGridViewZeile.Cells.Item(0).Value.ToString 'messstellenname
                Messungen.Rows(iAnzahlAlleSelected)("Messung36") = DataGridViewZeile.Cells.Item(0).Value.ToString 'messstellenname
                Messungen.Rows(iAnzahlAlleSelected)("Messung37") = DataGridViewZeile.Cells.Item(0).Value.ToString 'messstellenname
                'Anpassung zum Import der Messungen ist das Format 23.12.2012 und beim Datagrid Format 23.12.2012 11:31:10
                DateTime.TryParse(Datenzeile.Row("DatumUhrzeit").ToString, Zeit)

                ' dd.MM.yy writes a two-digit year with literal dots, e.g. 23.12.12, while T is
                ' the current culture's long time pattern. An unparsable date therefore shows as
                ' 01.01.01 and midnight.
                Messungen.Rows(iAnzahlAlleSelected)("Messung30") = Zeit.ToString("dd.MM.yy")
                Messungen.Rows(iAnzahlAlleSelected)("Messung31") = Zeit.ToString("T")
                Messungen.Rows(iAnzahlAlleSelected)("Messung32") = Datenzeile.Row("Brennstoff_Text")
                Messungen.Rows(iAnzahlAlleSelected)("Messung33") = Datenzeile.Row("O2")

                ' The unit defaults to "-" and keeps that value when Einheit1_Index is DBNull or
                ' lies outside 0 to 5.
                Messungen.Rows(iAnzahlAlleSelected)("BerEinheit") = "-"


                ' A DBNull index empties Messung34. Only indices 4 and 5 fill it with O2_Bezug;
                ' for 0 to 3 it is left unset, so it stays DBNull in the row.
                If IsDBNull(Datenzeile.Row("Einheit1_Index")) = True Then
                    Messungen.Rows(iAnzahlAlleSelected)("Messung34") = ""
                Else
                    If Datenzeile.Row("Einheit1_Index") = 4 Or Datenzeile.Row("Einheit1_Index") = 5 Then
                        Messungen.Rows(iAnzahlAlleSelected)("Messung34") = Datenzeile.Row("O2_Bezug")
                    End If

                    '  Einheiten für nachfolgende Anzeigefelder
                    If Datenzeile.Row("Einheit1_Index") = 0 Then
                        ' Indices 0 to 5 map to unit texts from the resources, and 1 and 5 both
                        ' use MgM3.
                        Messungen.Rows(iAnzahlAlleSelected)("BerEinheit") = My.Resources.Resources.Ppm
                    ElseIf Datenzeile.Row("Einheit1_Index") = 1 Then
                        Messungen.Rows(iAnzahlAlleSelected)("BerEinheit") = My.Resources.Resources.MgM3
                    ElseIf Datenzeile.Row("Einheit1_Index") = 2 Then
                        Messungen.Rows(iAnzahlAlleSelected)("BerEinheit") = My.Resources.Resources.MgKwh0
                    ElseIf Datenzeile.Row("Einheit1_Index") = 3 Then
                        Messungen.Rows(iAnzahlAlleSelected)("BerEinheit") = My.Resources.Resources.MgMJ
                    ElseIf Datenzeile.Row("Einheit1_Index") = 4 Then
                        Messungen.Rows(iAnzahlAlleSelected)("BerEinheit") = My.Resources.Resources.PpmN
                    ElseIf Datenzeile.Row("Einheit1_Index") = 5 Then
                        Messungen.Rows(iAnzahlAlleSelected)("BerEinheit") = My.Resources.Resources.MgM3
                    End If
                End If


                ' Messung1 to Messung29 receive the raw values and their Einheit1 counterparts in
                ' pairs where both exist, e.g. CO to Messung1 and CO_Einheit1 to Messung2. NOx
                ' only contributes its Einheit1 value, in Messung7.
                Messungen.Rows(iAnzahlAlleSelected)("Messung1") = Datenzeile.Row("CO")
                Messungen.Rows(iAnzahlAlleSelected)("Messung2") = Datenzeile.Row("CO_Einheit1")
                Messungen.Rows(iAnzahlAlleSelected)("Messung3") = Datenzeile.Row("NO")
                Messungen.Rows(iAnzahlAlleSelected)("Messung4") = Datenzeile.Row("NO_Einheit1")
                Messungen.Rows(iAnzahlAlleSelected)("Messung5") = Datenzeile.Row("NO2")
                Messungen.Rows(iAnzahlAlleSelected)("Messung6") = Datenzeile.Row("NO2_Einheit1")
                Messungen.Rows(iAnzahlAlleSelected)("Messung7") = Datenzeile.Row("NOx_Einheit1")
                Messungen.Rows(iAnzahlAlleSelected)("Messung8") = Datenzeile.Row("SO2")
                Messungen.Rows(iAnzahlAlleSelected)("Messung9") = Datenzeile.Row("SO2_Einheit1")
                Messungen.Rows(iAnzahlAlleSelected)("Messung10") = Datenzeile.Row("H2")
                Messungen.Rows(iAnzahlAlleSelected)("Messung11") = Datenzeile.Row("H2_Einheit1")
                Messungen.Rows(iAnzahlAlleSelected)("Messung12") = Datenzeile.Row("S6")
                Messungen.Rows(iAnzahlAlleSelected)("Messung13") = Datenzeile.Row("S6_Einheit1")
                Messungen.Rows(iAnzahlAlleSelected)("Messung14") = Datenzeile.Row("CxHy")
                Messungen.Rows(iAnzahlAlleSelected)("Messung15") = Datenzeile.Row("Temp_Gas")
                Messungen.Rows(iAnzahlAlleSelected)("Messung16") = Datenzeile.Row("Temp_Luft")
                Messungen.Rows(iAnzahlAlleSelected)("Messung17") = Datenzeile.Row("Temp_Kessel")
                Messungen.Rows(iAnzahlAlleSelected)("Messung18") = Datenzeile.Row("Luftdruck")
                Messungen.Rows(iAnzahlAlleSelected)("Messung19") = Datenzeile.Row("CO2")
                Messungen.Rows(iAnzahlAlleSelected)("Messung20") = Datenzeile.Row("Lambda")
                Messungen.Rows(iAnzahlAlleSelected)("Messung21") = Datenzeile.Row("Verluste")
                Messungen.Rows(iAnzahlAlleSelected)("Messung22") = Datenzeile.Row("Eta")
                Messungen.Rows(iAnzahlAlleSelected)("Messung23") = Datenzeile.Row("Taupunkt")
                Messungen.Rows(iAnzahlAlleSelected)("Messung24") = Datenzeile.Row("Zug")
                Messungen.Rows(iAnzahlAlleSelected)("Messung25") = Datenzeile.Row("CO_Umgebung")
                Messungen.Rows(iAnzahlAlleSelected)("Messung26") = Datenzeile.Row("O2_Ring")
                Messungen.Rows(iAnzahlAlleSelected)("Messung27") = Datenzeile.Row("Flow")
                Messungen.Rows(iAnzahlAlleSelected)("Messung28") = Datenzeile.Row("Temp1_DeltaT")
                Messungen.Rows(iAnzahlAlleSelected)("Messung29") = Datenzeile.Row("Temp2_DeltaT")
                Messungen.Rows(iAnzahlAlleSelected)("Messung36") = Datenzeile.Row("Reserved_N1")
                Messungen.Rows(iAnzahlAlleSelected)("Messung37") = Datenzeile.Row("Reserved_N2")
                Messungen.Rows(iAnzahlAlleSelected)("Messung38") = Datenzeile.Row("Seriennummer")
                Messungen.Rows(iAnzahlAlleSelected)("Messung39") = OilDerivateToString(Datenzeile.Row("Ölderivat_Index").ToString)

                ' The oil-derivative index and the three soot readings are passed as text, the
                ' soot readings in the order Russzahl_1, Russzahl_2, Russzahl_3. The returned
                ' strings fill Messung39 and Messung40.
                Messungen.Rows(iAnzahlAlleSelected)("Messung40") = RussZahlToString(Datenzeile.Row("Russzahl_1").ToString, Datenzeile.Row("Russzahl_2").ToString, Datenzeile.Row("Russzahl_3").ToString)

                ' The index advances only for multi-row measurements. With a single data row it
                ' stays on the base row, which is why no rows were inserted for that case.
                If MessdatenBindingSource.Count > 1 Then
                    iAnzahlAlleSelected += 1
                End If
            Next

            If MessdatenBindingSource.Count > 1 Then
                ' Subtracting Count returns to this selection's base index, e.g. 1 + 3 - 3 = 1.
                ' The next selection's decrement then lands on the row above, which the insertions
                ' have not moved.
                iAnzahlAlleSelected = iAnzahlAlleSelected - MessdatenBindingSource.Count
            End If
        Next
    End Sub

#End Region

End Class
