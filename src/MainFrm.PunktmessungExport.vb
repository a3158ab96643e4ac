' Builds the inputs for the point-measurement report: ReportParameter arrays and a value table,
' filled either from measurements selected in MessungenDataGridView or from live readings in
' OnlineDataGrid, plus chart snapshots saved to disk. PrepareExportPunktMessungMessungen needs a
' caller array of at least 29 entries, sets its length to 58 while keeping earlier entries, then
' adds measurement names, plant data from MessorteBindingSource.Current and a 39-row DataTable
' with one column per selected measurement. PrepareExportPunktMessungOnline fills the same 58
' slots from the online grid and converts ppm readings to mass values with an O2 reference ratio.
' GetMeasurementDiagramm and GetOnlineDiagramm both write Diagramm.Bmp in the startup folder, so
' the file holds whichever chart was saved last.
Imports System.IO.Ports

Imports Microsoft.Reporting.WinForms

Imports System.Data
Imports System.Data.SqlClient
Imports System.Data.SqlServerCe


Imports System.Windows.Forms.DataVisualization.Charting

Imports System.Collections.Generic


Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    Private Sub PrepareExportPunktMessungMessungen(ByRef Parameter() As ReportParameter, ByRef Messungen As DataTable)

        Dim i As Integer
        ' Eleven slots, but only indices 0 to 9 are ever filled by the loop below; slots for
        ' unselected measurements stay Nothing.
        Dim Messungsnamen(10) As String
        Dim Anzahl As Integer = 0
        Dim Einheit As String

        ' Written before the resize, so the caller's array must already have at least 29 elements;
        ' Array.Resize below copies the existing entries into the new 58-element array.
        Parameter(28) = New ReportParameter("txtReportTitle", My.Resources.MeasurementResult)

        Array.Resize(Parameter, 58)

        '### Title of measurements are shown here
        'insert measurement names
        For l = 9 To 0 Step -1
            ' The loop runs from index 9 down to 0, so names land in reverse selection order: with
            ' 3 selected rows, SelectedRows items 2, 1 and 0 become Messungsnamen 0, 1 and 2.
            ' Selected rows beyond the tenth get no name.
            If MessungenDataGridView.SelectedRows.Count > l Then
                Messungsnamen(Anzahl) = MessungenDataGridView.SelectedRows.Item(l).Cells(0).Value.ToString
                Anzahl = Anzahl + 1 'amount of selected measurements
            End If
        Next
        Try
            ' Slots 33 to 42 hold Messung1Name to Messung10Name; for up to 10 selected rows each
            ' name belongs to the same measurement as the matching table column, because both
            ' start from the last SelectedRows item.
            Parameter(33) = New ReportParameter("Messung1Name", Messungsnamen(0))
            Parameter(34) = New ReportParameter("Messung2Name", Messungsnamen(1))
            Parameter(35) = New ReportParameter("Messung3Name", Messungsnamen(2))
            Parameter(36) = New ReportParameter("Messung4Name", Messungsnamen(3))
            Parameter(37) = New ReportParameter("Messung5Name", Messungsnamen(4))
            Parameter(38) = New ReportParameter("Messung6Name", Messungsnamen(5))
            Parameter(39) = New ReportParameter("Messung7Name", Messungsnamen(6))
            Parameter(40) = New ReportParameter("Messung8Name", Messungsnamen(7))
            Parameter(41) = New ReportParameter("Messung9Name", Messungsnamen(8))
            Parameter(42) = New ReportParameter("Messung10Name", Messungsnamen(9))
            Parameter(43) = New ReportParameter("txtTempEinheit", "°" + My.Settings.TemperatureUnit)
        Catch ex As Exception
            For j = 32 To 40
                If Messungsnamen(j) = "" Then
                    Array.Resize(Parameter, j)
                    Exit For
                End If
            Next
        End Try

        '###

        '###Measurement points and plant information are shown here
        Parameter(44) = New ReportParameter("txtKessel_Modellnummer", MessorteBindingSource.Current("Kessel_Modellnummer").ToString)
        ' Slots 44 to 57 come from the current row of MessorteBindingSource; this code runs
        ' outside the Try above, so a missing current row or column throws out of the method.
        Parameter(45) = New ReportParameter("txtKessel_Seriennummer", MessorteBindingSource.Current("Kessel_Seriennummer").ToString)
        Parameter(46) = New ReportParameter("txtKessel_Registriernummer", MessorteBindingSource.Current("Kessel_Resgistriernummer").ToString)

        Parameter(47) = New ReportParameter("txtBrenner_Modellnummer", MessorteBindingSource.Current("Brenner_Artikelnummer").ToString)
        Parameter(48) = New ReportParameter("txtBrenner_Seriennummer", MessorteBindingSource.Current("Brenner_Seriennummer").ToString)
        Parameter(49) = New ReportParameter("txtBrenner_Registriernummer", "")

        Parameter(50) = New ReportParameter("txtMotor_Hersteller", MessorteBindingSource.Current("Motor_Hersteller").ToString)
        Parameter(51) = New ReportParameter("txtMotor_Typ", MessorteBindingSource.Current("Motor_Typ").ToString)
        ' Power value and unit are joined with a single space, so 15 and kW give "15 kW".
        Parameter(52) = New ReportParameter("txtMotor_Leistung", MessorteBindingSource.Current("Motor_Leistung").ToString & " " & MessorteBindingSource.Current("Motor_Leistung_Einheit").ToString)
        Parameter(53) = New ReportParameter("txtMotor_Herstellungsjahr", MessorteBindingSource.Current("Motor_Herstellungsjahr").ToString)
        Parameter(54) = New ReportParameter("txtMotor_Modellnummer", MessorteBindingSource.Current("Motor_Modellnummer").ToString)
        Parameter(55) = New ReportParameter("txtMotor_Seriennummer", MessorteBindingSource.Current("Motor_Seriennummer").ToString)
        Parameter(56) = New ReportParameter("txtMotor_Registriernummer", "")
        Parameter(57) = New ReportParameter("txtCxHyEinheit", "[ppm]")
        '###

        '###The dimensions of the document are generated here
        Messungen = New DataTable("Messungen") 'Spalten = Messungen
        ' One String column per selected row, named Messung1 to MessungN; with no selection the
        ' table has no columns and the fill loop below does nothing.
        For i = 1 To MessungenDataGridView.SelectedRows.Count
            Messungen.Columns.Add("Messung" & i.ToString, Type.GetType("System.String"))
        Next

        Dim Zeile As Integer
        ' Creates the 39 fixed rows 0 to 38: 0 date, 1 time, 2 fuel, 3 O2, 4 O2 reference, 5 to 33
        ' gas, temperature, pressure and efficiency values, 34 serial number, 35 and 36 reserved
        ' values, 37 oil derivative, 38 soot numbers.
        For Zeile = 0 To 38 'Bestimmt anzahl Zeilen 
            Dim row As DataRow = Messungen.NewRow()
            Messungen.Rows.Add(row)
        Next

        Einheit = My.Resources.MgM3
        ' Default unit, kept when no processed measurement sets one; the third argument marks the
        ' parameter visible.
        Parameter(32) = New ReportParameter("BerechneteEinheit", Einheit, True)
        '###

        '###Record selected values in the DataTable for the report
        Dim Aktuellezahl As Integer = MessungenDataGridView.SelectedRows.Count - 1
        ' Aktuellezahl starts at the last column and drops by one for every selected row, skipped
        ' or not, so SelectedRows item k fills column Count-1-k; with 3 rows, item 0 fills
        ' Messung3 and item 2 fills Messung1.
        For Each Messung As DataGridViewRow In MessungenDataGridView.SelectedRows
            ' Moves the BindingSource behind MessdatenBindingSource to the grid row's index, so
            ' the enumeration below reads that measurement's data; this relies on the grid index
            ' matching the binding position.
            CType(MessdatenBindingSource.DataSource, BindingSource).Position = Messung.Index
            ' A row whose type cell equals ContinousMeasurement leaves its column empty but still
            ' uses up a column index.
            If Not Messung.Cells(4).Value = My.Resources.ContinousMeasurement Then 'continous measurements are not printed

                ' Only the first data row of the measurement is copied; the Exit For at the end of
                ' the body leaves after one pass.
                For Each oDBRow As Data.DataRowView In MessdatenBindingSource
                    Dim Messzeit As DateTime
                    ' If the time cell does not parse, Messzeit is DateTime.MinValue, so rows 0
                    ' and 1 show day, month and year 01 and midnight.
                    DateTime.TryParse(Messung.Cells(3).Value.ToString, Messzeit)
                    Messungen.Rows(35).Item(Aktuellezahl) = oDBRow.Item("Reserved_N1")
                    Messungen.Rows(36).Item(Aktuellezahl) = oDBRow.Item("Reserved_N2")
                    Messungen.Rows(37).Item(Aktuellezahl) = OilDerivateToString(oDBRow.Row.Item("Ölderivat_Index").ToString)
                    Messungen.Rows(38).Item(Aktuellezahl) = RussZahlToString(oDBRow.Row.Item("Russzahl_1").ToString, oDBRow.Row.Item("Russzahl_2").ToString, oDBRow.Row.Item("Russzahl_3").ToString)

                    ' Date as two-digit day, month and year separated by dots; "T" is the current
                    ' culture's long time pattern.
                    Messungen.Rows(0).Item(Aktuellezahl) = Messzeit.ToString("dd.MM.yy")
                    Messungen.Rows(1).Item(Aktuellezahl) = Messzeit.ToString("T") 'Date and Time is printed here

                    Dim Brennstoff As String = oDBRow.Row.Item("Brennstoff_Text").ToString
                    ' Fuel text is cut to its first 9 characters; a 12-character name keeps 9,
                    ' shorter ones stay as they are.
                    If Brennstoff.Length > 9 Then
                        Brennstoff = Brennstoff.Remove(9)
                    End If

                    ' Maps the unit code in the Einheit1Index column: 0 Ppm, 1 and 5 MgM3, 2
                    ' MgKwh0, 3 MgMJ, 4 PpmN. Any other code keeps Einheit from the previous
                    ' measurement or the MgM3 default.
                    If oDBRow.Row.Item(My.Resources.Einheit1Index).ToString = "0" Then
                        Einheit = My.Resources.Ppm
                    End If
                    If oDBRow.Row.Item(My.Resources.Einheit1Index).ToString = "1" Then
                        Einheit = My.Resources.MgM3
                    End If
                    If oDBRow.Row.Item(My.Resources.Einheit1Index).ToString = "2" Then
                        Einheit = My.Resources.MgKwh0
                    End If
                    If oDBRow.Row.Item(My.Resources.Einheit1Index).ToString = "3" Then
                        Einheit = My.Resources.MgMJ
                    End If
                    If oDBRow.Row.Item(My.Resources.Einheit1Index).ToString = "4" Then
                        Einheit = My.Resources.PpmN
                    End If
                    If oDBRow.Row.Item(My.Resources.Einheit1Index).ToString = "5" Then
                        Einheit = My.Resources.MgM3
                    End If

                    ' Replaced for every processed measurement, so the report shows the unit of
                    ' the last one enumerated, which is the measurement in column 0.
                    Parameter(32) = New ReportParameter("BerechneteEinheit", Einheit, True) 'The unit of measurement was calculated here
                    Messungen.Rows(2).Item(Aktuellezahl) = Brennstoff

                    Messungen.Rows(3).Item(Aktuellezahl) = oDBRow.Row.Item(My.Resources.O2)
                    ' The O2 reference value is shown only for unit codes 4 and 5; every other
                    ' code gets an empty cell.
                    If oDBRow.Row.Item(My.Resources.Einheit1Index).ToString = "4" Or oDBRow.Row.Item(My.Resources.Einheit1Index).ToString = "5" Then
                        Messungen.Rows(4).Item(Aktuellezahl) = oDBRow.Row.Item(My.Resources.O2Bezug)
                    Else
                        Messungen.Rows(4).Item(Aktuellezahl) = ""
                    End If
                    Messungen.Rows(5).Item(Aktuellezahl) = oDBRow.Row.Item("CO")
                    Messungen.Rows(6).Item(Aktuellezahl) = oDBRow.Row.Item("CO_Einheit1")
                    Messungen.Rows(7).Item(Aktuellezahl) = oDBRow.Row.Item("NO")
                    Messungen.Rows(8).Item(Aktuellezahl) = oDBRow.Row.Item("NO_Einheit1")
                    Messungen.Rows(9).Item(Aktuellezahl) = oDBRow.Row.Item("NO2")
                    Messungen.Rows(10).Item(Aktuellezahl) = oDBRow.Row.Item("NO2_Einheit1")
                    Messungen.Rows(11).Item(Aktuellezahl) = oDBRow.Row.Item("NOx_Einheit1")
                    Messungen.Rows(12).Item(Aktuellezahl) = oDBRow.Row.Item("SO2")
                    Messungen.Rows(13).Item(Aktuellezahl) = oDBRow.Row.Item("SO2_Einheit1")
                    Messungen.Rows(14).Item(Aktuellezahl) = oDBRow.Row.Item("H2")
                    Messungen.Rows(15).Item(Aktuellezahl) = oDBRow.Row.Item("H2_Einheit1")
                    Messungen.Rows(16).Item(Aktuellezahl) = oDBRow.Row.Item("S6")
                    Messungen.Rows(17).Item(Aktuellezahl) = oDBRow.Row.Item("S6_Einheit1")
                    Messungen.Rows(18).Item(Aktuellezahl) = oDBRow.Row.Item("CxHy")
                    Messungen.Rows(19).Item(Aktuellezahl) = oDBRow.Row.Item("Temp_Gas")
                    Messungen.Rows(20).Item(Aktuellezahl) = oDBRow.Row.Item("Temp_Luft")
                    Messungen.Rows(21).Item(Aktuellezahl) = oDBRow.Row.Item("Temp_Kessel")
                    Messungen.Rows(22).Item(Aktuellezahl) = oDBRow.Row.Item("Luftdruck")
                    Messungen.Rows(23).Item(Aktuellezahl) = oDBRow.Row.Item("CO2")
                    Messungen.Rows(24).Item(Aktuellezahl) = oDBRow.Row.Item("Lambda")
                    Messungen.Rows(25).Item(Aktuellezahl) = oDBRow.Row.Item("Verluste")
                    Messungen.Rows(26).Item(Aktuellezahl) = oDBRow.Row.Item("Eta")
                    Messungen.Rows(27).Item(Aktuellezahl) = oDBRow.Row.Item("Taupunkt")
                    Messungen.Rows(28).Item(Aktuellezahl) = oDBRow.Row.Item("Zug")
                    Messungen.Rows(29).Item(Aktuellezahl) = oDBRow.Row.Item("CO_Umgebung")
                    Messungen.Rows(30).Item(Aktuellezahl) = oDBRow.Row.Item("O2_Ring")
                    Messungen.Rows(31).Item(Aktuellezahl) = oDBRow.Row.Item("Flow")
                    Messungen.Rows(32).Item(Aktuellezahl) = oDBRow.Row.Item("Temp1_DeltaT")
                    Messungen.Rows(33).Item(Aktuellezahl) = oDBRow.Row.Item("Temp2_DeltaT")
                    ' The serial number is read through the DataRowView itself, the other values
                    ' through its Row.
                    Messungen.Rows(34).Item(Aktuellezahl) = oDBRow.Item("Seriennummer")

                    Exit For
                Next
            End If
            ' Decrement happens for skipped continuous measurements too, keeping columns aligned
            ' with the names.
            Aktuellezahl = Aktuellezahl - 1
        Next
        '####

    End Sub

    Private Sub PrepareExportPunktMessungOnline(ByRef Parameter() As ReportParameter)
        ' Indices 32 to 57 are written below, so the array must reach 57.
        Array.Resize(Parameter, 58)

        Dim Einheit As String

        Dim Lambda As Double
        Dim O2 As Double
        Dim CO As Double
        Dim NO As Double
        Dim NO2 As Double
        Dim SO2 As Double
        Dim CXHY As Double

        Dim LamdaO2 As Double
        Dim Time As New DateTime
        Time = DateTime.Now
        ' Title joins resource text with today's short date and the current long time.
        Parameter(28) = New ReportParameter("txtReportTitle", My.Resources.PointmeasurementFrom & Date.Now.ToString("d") & My.Resources.At & Time.ToString("T") & My.Resources.oClock)
        ' Ratio that rescales a reading to the reference O2 in row 27: (21 - reference O2) / (21 -
        ' measured O2 in row 0). For reference 3 and measured 6, it is 18 / 15 = 1.2. A measured
        ' O2 of 21 divides by zero, which gives Infinity in Double. Text that is not a number
        ' throws here, before any error trapping is on.
        LamdaO2 = ((21 - OnlineDataGrid.Rows.Item(27).Cells(1).Value.ToString) / (21 - OnlineDataGrid.Rows.Item(0).Cells(1).Value.ToString))

        CO = 0
        O2 = 0
        NO = 0
        CXHY = 0
        NO2 = 0
        SO2 = 0
        Lambda = 0
        ' From here to On Error GoTo 0 any failing statement is skipped silently, including the
        ' unit and the placeholder parameters.
        On Error Resume Next
        CO = OnlineDataGrid.Rows.Item(4).Cells(1).Value
        O2 = OnlineDataGrid.Rows.Item(5).Cells(1).Value
        NO = OnlineDataGrid.Rows.Item(6).Cells(1).Value
        CXHY = OnlineDataGrid.Rows.Item(7).Cells(1).Value
        NO2 = OnlineDataGrid.Rows.Item(8).Cells(1).Value
        Einheit = My.Resources.MgM3
        ' BerechneteEinheit goes to slot 56 here, not slot 32 as in the stored-measurement export,
        ' because slot 32 holds the O2 value below.
        Parameter(56) = New ReportParameter("BerechneteEinheit", Einheit)

        ' Slots 44 to 48 get EmptyValue first; the conversions further down replace them, and
        ' since error trapping is off there, a non-numeric cell throws instead of leaving the
        ' placeholder.
        Parameter(44) = New ReportParameter("txtValueCOmg", My.Resources.EmptyValue)
        Parameter(45) = New ReportParameter("txtValueNOmg", My.Resources.EmptyValue)
        Parameter(46) = New ReportParameter("txtValueNO2mg", My.Resources.EmptyValue)
        Parameter(47) = New ReportParameter("txtValueSO2mg", My.Resources.EmptyValue)
        Parameter(48) = New ReportParameter("txtValueCxHymg", My.Resources.EmptyValue)
        On Error GoTo 0

        ' Slots 32 to 43 are the grid readings with a unit suffix: row 0 O2, 1 CO, 3 NO, 5 NO2, 8
        ' SO2, 10 H2, 12 S6, 14 CxHy, 18 CO2, 19 Lambda, 20 losses, 21 efficiency. A cell value of
        ' Nothing throws here.
        Parameter(32) = New ReportParameter("txtValueO2Proz", OnlineDataGrid.Rows.Item(0).Cells(1).Value.ToString & "%")
        Parameter(33) = New ReportParameter("txtValueCO2Proz", OnlineDataGrid.Rows.Item(18).Cells(1).Value.ToString & "%")
        Parameter(34) = New ReportParameter("txtValueLambda", OnlineDataGrid.Rows.Item(19).Cells(1).Value.ToString)
        Parameter(35) = New ReportParameter("txtValueVerluste", OnlineDataGrid.Rows.Item(20).Cells(1).Value.ToString & "%")
        Parameter(36) = New ReportParameter("txtValueETA", OnlineDataGrid.Rows.Item(21).Cells(1).Value.ToString & "%")
        Parameter(37) = New ReportParameter("txtValueCOppm", OnlineDataGrid.Rows.Item(1).Cells(1).Value.ToString & My.Resources.Ppm)
        Parameter(38) = New ReportParameter("txtValueNOppm", OnlineDataGrid.Rows.Item(3).Cells(1).Value.ToString & My.Resources.Ppm)
        Parameter(39) = New ReportParameter("txtValueNO2ppm", OnlineDataGrid.Rows.Item(5).Cells(1).Value.ToString & My.Resources.Ppm)
        Parameter(40) = New ReportParameter("txtValueSO2ppm", OnlineDataGrid.Rows.Item(8).Cells(1).Value.ToString & My.Resources.Ppm)
        Parameter(41) = New ReportParameter("txtValueCxHyppm", OnlineDataGrid.Rows.Item(14).Cells(1).Value.ToString & My.Resources.Ppm)
        Parameter(42) = New ReportParameter("txtValueH2ppm", OnlineDataGrid.Rows.Item(10).Cells(1).Value.ToString & My.Resources.Ppm)
        Parameter(43) = New ReportParameter("txtValueS6ppm", OnlineDataGrid.Rows.Item(12).Cells(1).Value.ToString & My.Resources.Ppm)

        ' Mass value is ppm times a per-gas factor (CO 1.25, NO 1.34, NO2 2.05, SO2 2.86, CxHy
        ' 1.96) times LamdaO2, with the cell text converted implicitly to Double; 100 ppm CO with
        ' LamdaO2 1.2 gives 150 followed by the unit text.
        Parameter(44) = New ReportParameter("txtValueCOmg", ((OnlineDataGrid.Rows.Item(1).Cells(1).Value.ToString) * 1.25 * LamdaO2).ToString & Einheit)
        Parameter(45) = New ReportParameter("txtValueNOmg", ((OnlineDataGrid.Rows.Item(3).Cells(1).Value.ToString) * 1.34 * LamdaO2).ToString & Einheit)
        Parameter(46) = New ReportParameter("txtValueNO2mg", ((OnlineDataGrid.Rows.Item(5).Cells(1).Value.ToString) * 2.05 * LamdaO2).ToString & Einheit)
        Parameter(47) = New ReportParameter("txtValueSO2mg", ((OnlineDataGrid.Rows.Item(8).Cells(1).Value.ToString) * 2.86 * LamdaO2).ToString & Einheit)
        Parameter(48) = New ReportParameter("txtValueCxHymg", ((OnlineDataGrid.Rows.Item(14).Cells(1).Value.ToString) * 1.96 * LamdaO2).ToString & Einheit)

        ' H2 and S6 take the ppm text unchanged, with only the unit text appended.
        Parameter(49) = New ReportParameter("txtValueH2mg", OnlineDataGrid.Rows.Item(10).Cells(1).Value.ToString & Einheit)
        Parameter(50) = New ReportParameter("txtValueS6mg", OnlineDataGrid.Rows.Item(12).Cells(1).Value.ToString & Einheit)
        ' Reference O2 joins the value and unit cells of row 27; rows 23, 17, 22 and 24 supply
        ' draught, air pressure, dew point and flow.
        Parameter(51) = New ReportParameter("txtValueBezugO2proz", OnlineDataGrid.Rows.Item(27).Cells(1).Value.ToString & OnlineDataGrid.Rows.Item(27).Cells(2).Value.ToString)
        Parameter(52) = New ReportParameter("txtValueZug", OnlineDataGrid.Rows.Item(23).Cells(1).Value.ToString & My.Resources.HPa)
        Parameter(53) = New ReportParameter("txtValueLuftdruck", OnlineDataGrid.Rows.Item(17).Cells(1).Value.ToString & My.Resources.HPa)
        Parameter(54) = New ReportParameter("txtValueTaupunkt", OnlineDataGrid.Rows.Item(22).Cells(1).Value.ToString & My.Resources.DegreesC)
        Parameter(55) = New ReportParameter("txtValueFlow", OnlineDataGrid.Rows.Item(24).Cells(1).Value.ToString & My.Resources.MS)
        Parameter(57) = New ReportParameter("txtCxHyEinheit", "[ppm]")

    End Sub

    Private Sub GetMeasurementDiagramm()
        ' The bitmap matches the chart size and the rectangle starts at 0,0, so the whole chart is
        ' drawn into it.
        Dim memoryImage As New Bitmap(MeasurementsChart.Width, MeasurementsChart.Height)
        Dim rec As New System.Drawing.Rectangle
        rec.Size = MeasurementsChart.Size
        MeasurementsChart.DrawToBitmap(memoryImage, rec)
        ' Overwrites any existing Diagramm.Bmp in the startup folder; GetOnlineDiagramm writes the
        ' same path.
        memoryImage.Save(IO.Path.Combine(Application.StartupPath, "Diagramm.Bmp"))
        ' Disposing after Save releases the bitmap's GDI+ resources; the saved file is unaffected.
        memoryImage.Dispose()

    End Sub

    Private Sub GetOnlineDiagramm()
        Dim memoryImage As New Bitmap(OnlineChart.Width, OnlineChart.Height)
        Dim rec As New System.Drawing.Rectangle
        rec.Size = OnlineChart.Size
        OnlineChart.DrawToBitmap(memoryImage, rec)
        ' Same path as GetMeasurementDiagramm, so this replaces any measurement chart image saved
        ' earlier.
        memoryImage.Save(IO.Path.Combine(Application.StartupPath, "Diagramm.Bmp"))
        memoryImage.Dispose()
    End Sub

End Class
