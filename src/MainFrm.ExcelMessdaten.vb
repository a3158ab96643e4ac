' Copies the form's current customer record, current measuring-site record and the rows selected
' in the measurement grid into three new DataTables, with every value stored as text. The customer
' and site tables each get one row, read from the Current item of their binding sources, and the
' free-text remark is added to the customer row. The measurement table has fifty numbered generic
' columns plus a unit column, and one row for each selected grid row. Each grid column goes into a
' fixed numbered slot. Both binding sources need a current item before the call, because Current
' is indexed directly.
Imports Microsoft.Reporting.WinForms
Imports System.Data
Imports System.Data.SqlServerCe
Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The tables are created here and handed back through the ByRef arguments, so any tables the
    ''' caller passes in are replaced rather than filled.
    ''' </summary>
    Private Sub PrepareExcelTable(ByRef Parameter As ReportParameter(), ByRef Messungen As DataTable, ByRef Kunde As DataTable, ByRef Messort As DataTable, ByVal Bemerkung As String)
        'Datensatz mit dem Kunden in die ExcelTabelle einfügen
        Kunde = New DataTable("Daten")
        ' Columns added without a type default to String, which is why every source value below
        ' goes through ToString.
        Kunde.Columns.Add("KundenNummer")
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
        ' Adds the single empty row that the following assignments fill through index 0.
        Kunde.Rows.Add()
        ' Current is read late-bound by field name, so a renamed or missing field fails only at
        ' run time.
        Kunde.Rows(0).Item("KundenNummer") = KundenBindingSource.Current("Kundennummer").ToString
        Kunde.Rows(0).Item("KundenAnrede") = KundenBindingSource.Current("Anrede").ToString
        Kunde.Rows(0).Item("KundenName") = KundenBindingSource.Current("Name").ToString
        Kunde.Rows(0).Item("KundenAnsprechpartner") = KundenBindingSource.Current("Ansprechpartner").ToString
        Kunde.Rows(0).Item("KundenStrasse") = KundenBindingSource.Current("Strasse").ToString
        Kunde.Rows(0).Item("KundenPlz") = KundenBindingSource.Current("PLZ").ToString
        Kunde.Rows(0).Item("KundenOrt") = KundenBindingSource.Current("Ort").ToString
        Kunde.Rows(0).Item("KundenTelefon") = KundenBindingSource.Current("Telefon").ToString
        Kunde.Rows(0).Item("KundenFax") = KundenBindingSource.Current("Telefax").ToString
        Kunde.Rows(0).Item("KundenEmail") = KundenBindingSource.Current("Email").ToString
        Kunde.Rows(0).Item("KundenMobiltelefon") = KundenBindingSource.Current("Mobiltelefon").ToString
        ' The remark comes from the caller rather than the customer record, but it travels in the
        ' same row.
        Kunde.Rows(0).Item("Bemerkung") = Bemerkung

        ' The site table repeats the customer pattern: one text row taken from the current
        ' measuring-site item.
        Messort = New DataTable("Messorte")
        Messort.Columns.Add("MessortNummer")
        Messort.Columns.Add("MessortStrasse")
        Messort.Columns.Add("MessortPlz")
        Messort.Columns.Add("MessortOrt")
        Messort.Columns.Add("MessortAnsprechpartner")
        Messort.Columns.Add("MessortTelefon")
        Messort.Columns.Add("MessortFax")
        Messort.Columns.Add("MessortEmail")
        Messort.Columns.Add("MessortMobiltelefon")
        Messort.Rows.Add()
        ' The site number is taken from the record's Anlagennummer field.
        Messort.Rows(0).Item("MessortNummer") = MessorteBindingSource.Current("Anlagennummer").ToString
        Messort.Rows(0).Item("MessortStrasse") = MessorteBindingSource.Current("Strasse").ToString
        Messort.Rows(0).Item("MessortPlz") = MessorteBindingSource.Current("PLZ").ToString
        Messort.Rows(0).Item("MessortOrt") = MessorteBindingSource.Current("Ort").ToString
        Messort.Rows(0).Item("MessortAnsprechpartner") = MessorteBindingSource.Current("Ansprechpartner").ToString
        Messort.Rows(0).Item("MessortTelefon") = MessorteBindingSource.Current("Telefon").ToString
        Messort.Rows(0).Item("MessortFax") = MessorteBindingSource.Current("Telefax").ToString
        Messort.Rows(0).Item("MessortEmail") = MessorteBindingSource.Current("Email").ToString
        Messort.Rows(0).Item("MessortMobiltelefon") = MessorteBindingSource.Current("Mobiltelefon").ToString
        'Datensatz mit den Messdaten in die ExcelTabelle einfügen
        Messungen = New DataTable("Messungen")
        ' Creates the generic slots Messung1 to Messung50. Slots that are never assigned below,
        ' such as 41 to 50, stay DBNull in every row.
        For c As Integer = 1 To 50
            Messungen.Columns.Add("Messung" & c.ToString)
        Next
        ' BerEinheit holds the display text of the calculation unit for each row.
        Messungen.Columns.Add("BerEinheit")
        ' Pre-creates one empty row per selected grid row, so the loop below can write by index
        ' instead of appending.
        For c As Integer = 1 To MessdatenDataGridView.SelectedRows.Count
            Dim newRow As DataRow = Messungen.NewRow()
            Messungen.Rows.Add(newRow)
        Next
        ' The counter starts at the selection count and is decremented before each use, so rows
        ' are filled from the last index downwards.
        Dim c2 As Integer = MessdatenDataGridView.SelectedRows.Count
        For Each row As DataGridViewRow In MessdatenDataGridView.SelectedRows
            ' With three selected rows, c2 becomes 2, 1 and 0: the first row enumerated lands in
            ' the last table row and the last enumerated lands in row 0.
            c2 -= 1
            ' Stops the method if there are more enumerated rows than pre-created table rows,
            ' which keeps the index from going negative.
            If c2 < 0 Then Exit Sub
            Dim datum As Date
            ' If parsing fails, datum keeps the default Date value, so the date and time fields
            ' below show that default instead of raising an error.
            Date.TryParse(row.Cells("DatumUhrzeitDataGridViewTextBoxColumn").Value.ToString, datum)
            Messungen.Rows(c2).Item("Messung35") = row.Cells(0).Value.ToString
            ' The two-digit day, month and year format keeps the date column short.
            Messungen.Rows(c2).Item("Messung30") = datum.ToString("dd.MM.yy")
            ' "T" is the long time pattern of the current culture, so the text depends on the
            ' machine's regional settings.
            Messungen.Rows(c2).Item("Messung31") = datum.ToString("T")
            Messungen.Rows(c2).Item("Messung32") = row.Cells("DataGridViewTextBoxColumn52").Value.ToString
            Messungen.Rows(c2).Item("Messung33") = row.Cells("O2DataGridViewTextBoxColumn").Value.ToString
            ' "-" stays as the unit when the unit index is empty or is not one of 0 to 5.
            Messungen.Rows(c2).Item("BerEinheit") = "-"
            ' An empty index clears Messung34. For other values Messung34 is only assigned when
            ' the index is 4 or 5, otherwise it stays DBNull.
            If row.Cells("Einheit1_Index").Value.ToString = "" Then
                Messungen.Rows(c2).Item("Messung34") = ""
            Else
                ' The cell value is an Object, so these comparisons with integers rely on late
                ' binding.
                If row.Cells("Einheit1_Index").Value = 4 Or row.Cells("Einheit1_Index").Value = 5 Then
                    Messungen.Rows(c2).Item("Messung34") = row.Cells("DataGridViewTextBoxColumn51").Value.ToString
                End If
                ' Each index from 0 to 5 selects a resource string for the unit. Both 1 and 5 map
                ' to the same MgM3 text.
                If row.Cells(My.Resources.Einheit1Index).Value = 0 Then
                    Messungen.Rows(c2).Item("BerEinheit") = My.Resources.Ppm
                End If
                If row.Cells(My.Resources.Einheit1Index).Value = 1 Then
                    Messungen.Rows(c2).Item("BerEinheit") = My.Resources.MgM3
                End If
                If row.Cells(My.Resources.Einheit1Index).Value = 2 Then
                    Messungen.Rows(c2).Item("BerEinheit") = My.Resources.MgKwh0
                End If
                If row.Cells(My.Resources.Einheit1Index).Value = 3 Then
                    Messungen.Rows(c2).Item("BerEinheit") = My.Resources.MgMJ
                End If
                If row.Cells(My.Resources.Einheit1Index).Value = 4 Then
                    Messungen.Rows(c2).Item("BerEinheit") = My.Resources.PpmN
                End If
                If row.Cells(My.Resources.Einheit1Index).Value = 5 Then
                    Messungen.Rows(c2).Item("BerEinheit") = My.Resources.MgM3
                End If
            End If

            ' The pollutants are stored in value/unit pairs in consecutive slots, for example CO
            ' in 1 and its unit in 2. NOx has only its unit column in slot 7.
            Messungen.Rows(c2).Item("Messung1") = row.Cells("CODataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(c2).Item("Messung2") = row.Cells("CO_Einheit1").Value.ToString
            Messungen.Rows(c2).Item("Messung3") = row.Cells("NODataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(c2).Item("Messung4") = row.Cells("NO_Einheit1").Value.ToString
            Messungen.Rows(c2).Item("Messung5") = row.Cells("NO2DataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(c2).Item("Messung6") = row.Cells("NO2_Einheit1").Value.ToString
            Messungen.Rows(c2).Item("Messung7") = row.Cells("NOx_Einheit1").Value.ToString
            Messungen.Rows(c2).Item("Messung8") = row.Cells("SO2DataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(c2).Item("Messung9") = row.Cells("SO2_Einheit1").Value.ToString
            Messungen.Rows(c2).Item("Messung10") = row.Cells("H2").Value.ToString
            Messungen.Rows(c2).Item("Messung11") = row.Cells("H2_Einheit1").Value.ToString
            Messungen.Rows(c2).Item("Messung12") = row.Cells("S6").Value.ToString
            Messungen.Rows(c2).Item("Messung13") = row.Cells("S6_Einheit1").Value.ToString
            Messungen.Rows(c2).Item("Messung14") = row.Cells("CxHyDataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(c2).Item("Messung15") = row.Cells("DGV_Temp_Gas").Value.ToString
            Messungen.Rows(c2).Item("Messung16") = row.Cells("DGV_Temp_Luft").Value.ToString
            Messungen.Rows(c2).Item("Messung17") = row.Cells("DGV_Temp_Kessel").Value.ToString
            Messungen.Rows(c2).Item("Messung18") = row.Cells("Luftdruck").Value.ToString
            Messungen.Rows(c2).Item("Messung19") = row.Cells("CO2DataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(c2).Item("Messung20") = row.Cells("LambdaDataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(c2).Item("Messung21") = row.Cells("VerlusteDataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(c2).Item("Messung22") = row.Cells("EtaDataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(c2).Item("Messung23") = row.Cells("DGV_Taupunkt").Value.ToString
            Messungen.Rows(c2).Item("Messung24") = row.Cells("ZugDataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(c2).Item("Messung25") = row.Cells("DGV_CO_U").Value.ToString
            Messungen.Rows(c2).Item("Messung26") = row.Cells("DataGridViewTextBoxColumn58").Value.ToString
            Messungen.Rows(c2).Item("Messung27") = row.Cells("Flow").Value.ToString
            Messungen.Rows(c2).Item("Messung28") = row.Cells("DGV_Temp1_DeltaT").Value.ToString
            Messungen.Rows(c2).Item("Messung29") = row.Cells("DGV_Temp2_DeltaT").Value.ToString
            ' Slots 36 to 38 continue after the block 30 to 35 that was filled before the unit
            ' logic.
            Messungen.Rows(c2).Item("Messung36") = row.Cells("Reserved_N1").Value.ToString
            Messungen.Rows(c2).Item("Messung37") = row.Cells("Reserved_N2").Value.ToString
            Messungen.Rows(c2).Item("Messung38") = row.Cells("SeriennummerDataGridViewTextBoxColumn").Value.ToString
            ' The oil-derivative index is passed as text to OilDerivateToString, and that result
            ' is stored.
            Messungen.Rows(c2).Item("Messung39") = OilDerivateToString(row.Cells("Ölderivat_Index").Value.ToString)
            ' The three soot-number cells are combined by RussZahlToString into the single slot
            ' 40.
            Messungen.Rows(c2).Item("Messung40") = RussZahlToString(row.Cells("DGV_Russzahl_1").Value.ToString, row.Cells("DGV_Russzahl_2").Value.ToString, row.Cells("DGV_Russzahl_3").Value.ToString)
        Next

    End Sub

End Class
