' Builds the report parameters and a data table for a point-measurement table report, using the
' current measuring site and the rows selected in the measurement grid. The caller's parameter
' array is grown to 57 entries. Indices 33 to 56 are filled with column captions, the temperature
' unit, and boiler, burner and motor details read from MessorteBindingSource.Current. The table
' gets 10 string columns and 39 rows, all set to empty strings. Each of up to 10 selected grid
' rows then fills one column, and each row index stands for a fixed quantity. With Option Strict
' Off, the late-bound Current("...") lookups and the comparison of cell values with integers
' compile.
Option Strict Off
Imports System
Imports System.IO.Ports
Imports System.Management

Imports System.Windows.Forms
Imports System.Data
Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Both arguments are ByRef. Parameter must already hold at least 29 slots, because index 28 is
    ''' written before the resize, and the caller gets back the resized array. Messungen is always
    ''' replaced by a new table, so any table passed in is discarded.
    ''' </summary>
    Private Sub PrepareExportPunktMessungTabelle(ByRef Parameter() As ReportParameter, ByRef Messungen As DataTable)
        Dim anzMessungen As Integer
        Dim i, j As Integer
        Dim tmpRow As DataRow
        Dim MessungEinheit As String
        Dim isAtLeastOneParameterValid As Boolean
        Dim tmpselMessung As DataGridViewRow
        Dim tmpMessDatum As Date


        'Mittendrangehängt da kein bock auf renummerieren
        Parameter(28) = New ReportParameter("txtReportTitle", My.Resources.MeasurementResult)
        ' Array.Resize keeps entries 0 to 28 that the caller already set and makes indices up to
        ' 56 valid; any slots past 56 would be dropped.
        Array.Resize(Parameter, 57)

        Parameter(33) = New ReportParameter("Messung1Name", "Mess. 1")
        Parameter(34) = New ReportParameter("Messung2Name", "Mess. 2")
        Parameter(35) = New ReportParameter("Messung3Name", "Mess. 3")
        Parameter(36) = New ReportParameter("Messung4Name", "Mess. 4")
        Parameter(37) = New ReportParameter("Messung5Name", "Mess. 5")
        Parameter(38) = New ReportParameter("Messung6Name", "Mess. 6")
        Parameter(39) = New ReportParameter("Messung7Name", "Mess. 7")
        Parameter(40) = New ReportParameter("Messung8Name", "Mess. 8")
        Parameter(41) = New ReportParameter("Messung9Name", "Mess. 9")
        Parameter(42) = New ReportParameter("Messung10Name", "Mess. 10")


        Parameter(43) = New ReportParameter("txtTempEinheit", "°" & My.Settings.TemperatureUnit)
        ' Current is read by column name through late binding, so a current measuring-site row
        ' must exist and must have each named column, spelled as written here.
        Parameter(44) = New ReportParameter("txtKessel_Modellnummer", MessorteBindingSource.Current("Kessel_Modellnummer").ToString())
        Parameter(45) = New ReportParameter("txtKessel_Seriennummer", MessorteBindingSource.Current("Kessel_Seriennummer").ToString())
        Parameter(46) = New ReportParameter("txtKessel_Registriernummer", MessorteBindingSource.Current("Kessel_Resgistriernummer").ToString())

        Parameter(47) = New ReportParameter("txtBrenner_Modellnummer", MessorteBindingSource.Current("Brenner_Artikelnummer").ToString())
        Parameter(48) = New ReportParameter("txtBrenner_Seriennummer", MessorteBindingSource.Current("Brenner_Seriennummer").ToString())
        Parameter(49) = New ReportParameter("txtBrenner_Registriernummer", "")

        Parameter(50) = New ReportParameter("txtMotor_Hersteller", MessorteBindingSource.Current("Motor_Hersteller").ToString())
        Parameter(51) = New ReportParameter("txtMotor_Typ", MessorteBindingSource.Current("Motor_Typ").ToString())
        ' Value and unit are joined with a space, so a power of 15 with unit kW gives "15 kW".
        Parameter(52) = New ReportParameter("txtMotor_Leistung", MessorteBindingSource.Current("Motor_Leistung").ToString() & " " & MessorteBindingSource.Current("Motor_Leistung_Einheit").ToString)
        Parameter(53) = New ReportParameter("txtMotor_Herstellungsjahr", MessorteBindingSource.Current("Motor_Herstellungsjahr").ToString())
        Parameter(54) = New ReportParameter("txtMotor_Modellnummer", MessorteBindingSource.Current("Motor_Modellnummer").ToString())
        Parameter(55) = New ReportParameter("txtMotor_Seriennummer", MessorteBindingSource.Current("Motor_Seriennummer").ToString())
        Parameter(56) = New ReportParameter("txtMotor_Registriernummer", "")


        Messungen = New DataTable("Messungen")

        'Spalte hinzufügen
        For j = 1 To 10
            ' Column Messung k, at index k-1, holds measurement k as printed in the report under
            ' the caption set in parameter 33+k-1.
            Messungen.Columns.Add("Messung" & j.ToString, Type.GetType("System.String"))
        Next

        'Zeile mit messwerteinhalt einfügen
        'es muss jede Messung ein Messwert zugeordnet werden, der nie abgefragt wird, damit die Sortierung richtig gewählt wird
        For j = 1 To 39
            ' The rows are created empty and their order gives their meaning. Row 0 is the date,
            ' row 1 the time, and row 38 the soot result, so the report must read rows by the same
            ' indices.
            tmpRow = Messungen.NewRow()
            Messungen.Rows.Add(tmpRow)
        Next

        'Messungstabelle mit Null-Einträgen füllen
        For i = 1 To 10
            For j = 1 To 39
                ' Every cell starts as an empty string, so columns and quantities that get no
                ' measurement show blank instead of DBNull.
                Messungen.Rows(j - 1).Item(i - 1) = ""
            Next
        Next


        isAtLeastOneParameterValid = False
        ' At most 10 grid rows are used because the table has only 10 columns.
        anzMessungen = MessdatenDataGridView.SelectedRows.Count
        If anzMessungen > 10 Then
            anzMessungen = 10
        End If

        For Each tmpselMessung In MessdatenDataGridView.SelectedRows
            ' The counter also serves as the column index and counts down. With 3 selected rows,
            ' the first row visited goes to column 2, then column 1, then column 0. With 12
            ' selected, the count starts at 10, the tenth row lands in column 0, and the eleventh
            ' drives it to -1 and ends the loop.
            anzMessungen -= 1
            If anzMessungen < 0 Then Exit For


            ' "ppm" stays the unit when the index text is not 0 to 5, for example when it is
            ' empty. Indices 1 and 5 both map to MgM3. Parameter 32 is rebuilt on every pass, so
            ' the report ends up with the unit of the last row processed, the one in column 0.
            MessungEinheit = "ppm"
            If tmpselMessung.Cells("Einheit1_Index").Value.ToString() = "0" Then MessungEinheit = My.Resources.Ppm
            If tmpselMessung.Cells("Einheit1_Index").Value.ToString() = "1" Then MessungEinheit = My.Resources.MgM3
            If tmpselMessung.Cells("Einheit1_Index").Value.ToString() = "2" Then MessungEinheit = My.Resources.MgKwh0
            If tmpselMessung.Cells("Einheit1_Index").Value.ToString() = "3" Then MessungEinheit = My.Resources.MgMJ
            If tmpselMessung.Cells("Einheit1_Index").Value.ToString() = "4" Then MessungEinheit = My.Resources.PpmN
            If tmpselMessung.Cells("Einheit1_Index").Value.ToString() = "5" Then MessungEinheit = My.Resources.MgM3
            '"ppm", "mg/m3", "mg/kWh0", "mg/MJ", "ppmN", "mg/m3 (SPEZIAL)")

            Parameter(32) = New ReportParameter("BerechneteEinheit", MessungEinheit, True)
            isAtLeastOneParameterValid = True


            ' messdaten nun dem datenstatz hinzufügen 
            Date.TryParse(tmpselMessung.Cells("DatumUhrzeitDataGridViewTextBoxColumn").Value.ToString, tmpMessDatum)
            ' If the grid text does not parse, TryParse sets tmpMessDatum to Date.MinValue, and
            ' the cells then show 01.01.01 and midnight. "dd.MM.yy" gives a fixed day.month.year
            ' form, while "T" follows the current culture's long time pattern.
            Messungen.Rows(0).Item(anzMessungen) = tmpMessDatum.ToString("dd.MM.yy")
            Messungen.Rows(1).Item(anzMessungen) = tmpMessDatum.ToString("T")

            'Lambda-Ausbuchstabierung:
            If tmpselMessung.Cells("DataGridViewTextBoxColumn52").Value.ToString() = "" Then
                Messungen.Rows(2).Item(anzMessungen) = ""
            Else
                ' Lambda text is cut to its first 9 characters, so "1.2345678901" becomes
                ' "1.2345678".
                Messungen.Rows(2).Item(anzMessungen) = tmpselMessung.Cells("DataGridViewTextBoxColumn52").Value.ToString
                If tmpselMessung.Cells("DataGridViewTextBoxColumn52").Value.ToString.Length > 9 Then
                    Messungen.Rows(2).Item(anzMessungen) = tmpselMessung.Cells("DataGridViewTextBoxColumn52").Value.ToString.Substring(0, 9)
                End If
            End If

            Messungen.Rows(3).Item(anzMessungen) = tmpselMessung.Cells("O2DataGridViewTextBoxColumn").Value.ToString

            ' The empty-string test runs first. AndAlso then skips the late-bound comparison of an
            ' empty cell with 4 or 5, which would fail to convert. Row 4 is filled only for unit
            ' indices 4 and 5, which the list above names as ppmN and the special mg/m3, and stays
            ' blank otherwise.
            If Not tmpselMessung.Cells("Einheit1_Index").Value.ToString() = "" AndAlso (tmpselMessung.Cells("Einheit1_Index").Value = 4 Or tmpselMessung.Cells("Einheit1_Index").Value = 5) Then
                Messungen.Rows(4).Item(anzMessungen) = tmpselMessung.Cells("DataGridViewTextBoxColumn51").Value.ToString
            Else
                Messungen.Rows(4).Item(anzMessungen) = ""
            End If


            ' Rows 5 to 17 mostly pair a gas value with its unit text from its own grid column. A
            ' DBNull cell becomes an empty string through ToString.
            Messungen.Rows(5).Item(anzMessungen) = tmpselMessung.Cells("CODataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(6).Item(anzMessungen) = tmpselMessung.Cells("CO_Einheit1").Value.ToString
            Messungen.Rows(7).Item(anzMessungen) = tmpselMessung.Cells("NODataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(8).Item(anzMessungen) = tmpselMessung.Cells("NO_Einheit1").Value.ToString
            Messungen.Rows(9).Item(anzMessungen) = tmpselMessung.Cells("NO2DataGridViewTextBoxColumn").Value.ToString

            Messungen.Rows(10).Item(anzMessungen) = tmpselMessung.Cells("NO2_Einheit1").Value.ToString
            Messungen.Rows(11).Item(anzMessungen) = tmpselMessung.Cells("NOx_Einheit1").Value.ToString
            Messungen.Rows(12).Item(anzMessungen) = tmpselMessung.Cells("SO2DataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(13).Item(anzMessungen) = tmpselMessung.Cells("SO2_Einheit1").Value.ToString

            Messungen.Rows(14).Item(anzMessungen) = tmpselMessung.Cells("H2").Value.ToString
            Messungen.Rows(15).Item(anzMessungen) = tmpselMessung.Cells("H2_Einheit1").Value.ToString
            Messungen.Rows(16).Item(anzMessungen) = tmpselMessung.Cells("S6").Value.ToString
            Messungen.Rows(17).Item(anzMessungen) = tmpselMessung.Cells("S6_Einheit1").Value.ToString

            Messungen.Rows(18).Item(anzMessungen) = tmpselMessung.Cells("CxHyDataGridViewTextBoxColumn").Value.ToString
            ' Rows 19 to 21 hold gas, air and boiler temperatures, and their unit comes from
            ' parameter 43, set from the temperature unit setting.
            Messungen.Rows(19).Item(anzMessungen) = tmpselMessung.Cells("DGV_Temp_Gas").Value.ToString
            Messungen.Rows(20).Item(anzMessungen) = tmpselMessung.Cells("DGV_Temp_Luft").Value.ToString
            Messungen.Rows(21).Item(anzMessungen) = tmpselMessung.Cells("DGV_Temp_Kessel").Value.ToString
            Messungen.Rows(22).Item(anzMessungen) = tmpselMessung.Cells("Luftdruck").Value.ToString

            Messungen.Rows(23).Item(anzMessungen) = tmpselMessung.Cells("CO2DataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(24).Item(anzMessungen) = tmpselMessung.Cells("LambdaDataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(25).Item(anzMessungen) = tmpselMessung.Cells("VerlusteDataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(26).Item(anzMessungen) = tmpselMessung.Cells("EtaDataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(27).Item(anzMessungen) = tmpselMessung.Cells("DGV_Taupunkt").Value.ToString

            Messungen.Rows(28).Item(anzMessungen) = tmpselMessung.Cells("ZugDataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(29).Item(anzMessungen) = tmpselMessung.Cells("DGV_CO_U").Value.ToString
            Messungen.Rows(30).Item(anzMessungen) = tmpselMessung.Cells("DataGridViewTextBoxColumn58").Value.ToString
            Messungen.Rows(31).Item(anzMessungen) = tmpselMessung.Cells("Flow").Value.ToString
            Messungen.Rows(32).Item(anzMessungen) = tmpselMessung.Cells("DGV_Temp1_DeltaT").Value.ToString
            Messungen.Rows(33).Item(anzMessungen) = tmpselMessung.Cells("DGV_Temp2_DeltaT").Value.ToString

            Messungen.Rows(34).Item(anzMessungen) = tmpselMessung.Cells("SeriennummerDataGridViewTextBoxColumn").Value.ToString
            Messungen.Rows(35).Item(anzMessungen) = tmpselMessung.Cells("Reserved_N1").Value.ToString
            Messungen.Rows(36).Item(anzMessungen) = tmpselMessung.Cells("Reserved_N2").Value.ToString
            ' The stored oil derivative index is passed as text to OilDerivateToString, and its
            ' result fills row 37.
            Messungen.Rows(37).Item(anzMessungen) = OilDerivateToString(tmpselMessung.Cells("Ölderivat_Index").Value.ToString)

            ' The three soot readings of one measurement are merged into a single cell by
            ' RussZahlToString.
            Messungen.Rows(38).Item(anzMessungen) = RussZahlToString(tmpselMessung.Cells("DGV_Russzahl_1").Value.ToString, tmpselMessung.Cells("DGV_Russzahl_2").Value.ToString, tmpselMessung.Cells("DGV_Russzahl_3").Value.ToString)


        Next

        Exit Sub

    End Sub
End Class
