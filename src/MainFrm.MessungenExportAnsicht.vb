' Handlers on the main form that export the selected measurements to a PDF or Excel file through a
' local report and keep the measurement grid's column headers in step with the unit and
' normalization stored in its first row. They also build chart tooltips, write per-column means
' into checkbox texts, and clear the online chart. Tab switches and selection changes in the
' measurements grid call RefreshEinheit1, and btnMedianvalue_Click finds columns by those header
' texts. The export turns SekundenTimer off while the dialog and rendering run, and its Finally
' turns it back on.
Imports System.IO

Imports Microsoft.Reporting.WinForms
Imports System.Data.SqlServerCe
Imports System.Globalization
Imports System.ComponentModel

Partial Public Class MainFrm
    ''' <summary>
    ''' PrepareExportOnlineMessung fills the 51-slot Parameter array first. Each branch below then
    ''' fills its own data tables and report path, and both branches share the render, write and
    ''' open steps that follow.
    ''' </summary>
    Private Sub ButtonPdfExportPunktMessungen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim viewer As New ReportViewer
        Dim DataSourcePunktMessungen As ReportDataSource = Nothing
        Dim DSPunktMessungDaten, DSMessort As ReportDataSource
        DSPunktMessungDaten = Nothing : DSMessort = Nothing
        Dim PunktmessungenTableA, PunktmessungDaten, TableMessort As DataTable
        PunktmessungenTableA = Nothing : PunktmessungDaten = Nothing : TableMessort = Nothing
        Dim Parameter(50) As ReportParameter
        Dim bytes As Byte()
        ' The timer is turned off for the whole export, even when the dialog is cancelled. The
        ' Finally block turns it back on if anything throws.
        SekundenTimer.Enabled = False
        Try

            PrepareExportOnlineMessung(Parameter)

            Dim saveDlg As New SaveFileDialog()
            saveDlg.AddExtension = True
            Dim contMessungVerlauf As Boolean = False
            ' Column 4 of each selected row holds the measurement kind. Any continuous,
            ' Verlaufsmessung or Datalogger row marks the selection for Excel.
            For Each row In MessungenDataGridView.SelectedRows
                If row.Cells(4).Value = My.Resources.ContinousMeasurement Then
                    contMessungVerlauf = True
                End If
                If row.Cells(4).Value = "Verlaufsmessung" Then
                    contMessungVerlauf = True
                End If
                If row.Cells(4).Value = "Datalogger" Then
                    contMessungVerlauf = True
                End If
            Next
            ' With more than 10 selected rows, or any continuous kind, the dialog defaults to
            ' Excel and offers only the Excel filter. For example, 3 point measurements get the
            ' PDF default with both filters, and 11 rows get Excel.
            If MessungenDataGridView.SelectedRows.Count > 10 Or contMessungVerlauf = True Then
                saveDlg.DefaultExt = My.Resources.ExcelExtension
                saveDlg.Filter = My.Resources.ExcelAllFilesFilter
            Else
                saveDlg.DefaultExt = My.Resources.PdfExtension
                saveDlg.Filter = My.Resources.PdfExcelAllFilesFilter
            End If
            saveDlg.RestoreDirectory = True
            If (saveDlg.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                viewer.LocalReport.EnableExternalImages = True
                ' The format is picked from the chosen file name, not the filter: a name ending in the
                ' Excel extension gets the Excel report, any other name the PDF report.
                If saveDlg.FileName.ToLower.EndsWith("." & My.Resources.ExcelExtension.ToLower) Then
                    ' Parameter(29) is read here, before Array.Resize cuts the array to 20 slots.
                    ' After the resize, SetParameters passes exactly the 20 parameters set below.
                    PrepareExcelTableMessungen(Parameter, PunktmessungenTableA, PunktmessungDaten, TableMessort, Parameter(29).Values(0))
                    Array.Resize(Parameter, 20)
                    Parameter(0) = New ReportParameter("txtTempEinheit", "°" & My.Settings.TemperatureUnit)
                    Parameter(1) = New ReportParameter("txtKessel_HER", MessorteBindingSource.Current("Kessel_Hersteller").ToString())
                    Parameter(2) = New ReportParameter("txtKessel_TYP", MessorteBindingSource.Current("Kessel_Typ").ToString())
                    ' Each power value is joined to its unit column with a single space between
                    ' them.
                    Parameter(3) = New ReportParameter("txtKessel_LEIST", MessorteBindingSource.Current("Kessel_Leistung").ToString() & " " & MessorteBindingSource.Current("Kessel_Leistung_Einheit").ToString())
                    Parameter(4) = New ReportParameter("txtKessel_JAHR", MessorteBindingSource.Current("Kessel_Herstellungsjahr").ToString())
                    Parameter(5) = New ReportParameter("txtKessel_MN", MessorteBindingSource.Current("Kessel_Modellnummer").ToString())
                    Parameter(6) = New ReportParameter("txtKessel_SN", MessorteBindingSource.Current("Kessel_Seriennummer").ToString())
                    Parameter(7) = New ReportParameter("txtBrenner_HER", MessorteBindingSource.Current("Brenner_Hersteller").ToString())
                    Parameter(8) = New ReportParameter("txtBrenner_TYP", MessorteBindingSource.Current("Brenner_Typ").ToString())
                    Parameter(9) = New ReportParameter("txtBrenner_LEIST", MessorteBindingSource.Current("Brenner_Leistung").ToString() & " " & MessorteBindingSource.Current("Brenner_Leistung_Einheit").ToString())
                    Parameter(10) = New ReportParameter("txtBrenner_JAHR", MessorteBindingSource.Current("Brenner_Herstellungsjahr").ToString())
                    Parameter(11) = New ReportParameter("txtBrenner_MN", MessorteBindingSource.Current("Brenner_Artikelnummer").ToString())
                    Parameter(12) = New ReportParameter("txtBrenner_SN", MessorteBindingSource.Current("Brenner_Seriennummer").ToString())
                    Parameter(13) = New ReportParameter("txtMotor_HER", MessorteBindingSource.Current("Motor_Hersteller").ToString())
                    Parameter(14) = New ReportParameter("txtMotor_TYP", MessorteBindingSource.Current("Motor_Typ").ToString())
                    Dim einheitMotorLeistung = MessorteBindingSource.Current("Motor_Leistung_Einheit").ToString()
                    Parameter(15) = New ReportParameter("txtMotor_LEIST", MessorteBindingSource.Current("Motor_Leistung").ToString() & " " & einheitMotorLeistung)
                    Parameter(16) = New ReportParameter("txtMotor_JAHR", MessorteBindingSource.Current("Motor_Herstellungsjahr").ToString())
                    Parameter(17) = New ReportParameter("txtMotor_MN", MessorteBindingSource.Current("Motor_Modellnummer").ToString())
                    Parameter(18) = New ReportParameter("txtMotor_SN", MessorteBindingSource.Current("Motor_Seriennummer").ToString())
                    Parameter(19) = New ReportParameter("txtCxHyEinheit", "[ppm]")

                    viewer.LocalReport.ReportPath = GetFormularFile_Messung()
                    ' The names "Messungen", "Daten" and "Messorte" are the dataset names the
                    ' report file binds to, so renaming them here breaks the report.
                    DataSourcePunktMessungen = New ReportDataSource("Messungen", PunktmessungenTableA)
                    DSPunktMessungDaten = New ReportDataSource("Daten", PunktmessungDaten)
                    DSMessort = New ReportDataSource("Messorte", TableMessort)
                    viewer.LocalReport.DataSources.Add(DSMessort)
                    viewer.LocalReport.DataSources.Add(DSPunktMessungDaten)
                    viewer.LocalReport.DataSources.Add(DataSourcePunktMessungen)
                    viewer.LocalReport.SetParameters(Parameter)
                    viewer.LocalReport.Refresh()
                    ' The render format name comes from the EXCEL resource. The result is the
                    ' whole file as a byte array, and it is written unchanged below.
                    bytes = viewer.LocalReport.Render(My.Resources.EXCEL)

                Else
                    ' The PDF branch keeps the full 51-slot array as
                    ' PrepareExportPunktMessungMessungen fills it. This report needs only the
                    ' single "Messungen" data source.
                    PrepareExportPunktMessungMessungen(Parameter, PunktmessungenTableA)
                    viewer.LocalReport.ReportPath = GetFormularFile_Report3()

                    DataSourcePunktMessungen = New ReportDataSource("Messungen", PunktmessungenTableA)
                    viewer.LocalReport.DataSources.Add(DataSourcePunktMessungen)
                    viewer.LocalReport.SetParameters(Parameter)
                    viewer.LocalReport.Refresh()
                    bytes = viewer.LocalReport.Render(My.Resources.PdfExtension)
                End If

                viewer.LocalReport.GetDocumentMap()
                viewer.LocalReport.GetTotalPages()
                ' Rendering is finished and the bytes are in hand, so the report's sandbox app
                ' domain can be released before the file is written.
                viewer.LocalReport.ReleaseSandboxAppDomain()
                Dim stream As Stream = Nothing
                Try
                    ' Any failure to open, write or launch the file, e.g. a file locked by another
                    ' program, shows its cause.
                    stream = saveDlg.OpenFile()
                    If (stream IsNot Nothing) Then
                        stream.Write(bytes, 0, bytes.Length)
                        stream.Close()
                        ' Once the bytes are written and the stream closed, the saved file is
                        ' opened with whatever program the shell associates with its extension.
                        System.Diagnostics.Process.Start(saveDlg.FileName)
                    End If
                Catch ex As Exception
                    ' The stream is closed on failure so the partly written file is not held open.
                    If stream IsNot Nothing Then stream.Close()
                    MessageBox.Show(ex.Message, My.Resources.ErrorString, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
            End If
            bytes = Nothing
        Finally
            SekundenTimer.Enabled = True
            ' The viewer is disposed on every path, including a cancelled dialog.
            viewer.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Pending edits in all three grids and their binding sources are committed before the tab
    ''' changes, so the data sources hold the edited values. Then the unit headers are refreshed and
    ''' the input enabling is checked again.
    ''' </summary>
    Private Sub MainTabControl_Selecting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlCancelEventArgs) Handles MainTabControl.Selecting
        KundenDataGridView.EndEdit()
        KundenBindingSource.EndEdit()
        MessungenDataGridView.EndEdit()
        MessungenBindingSource.EndEdit()
        MessorteDataGridView.EndEdit()
        MessorteBindingSource.EndEdit()
        RefreshEinheit1()
        PrüfeEingabefreigabeMessorte()
        PrüfeEingabefreigabeKunden()
    End Sub


    ''' <summary>
    ''' A new selection rebuilds the unit headers, switches to the numeric tab and recomputes the
    ''' statistics, in that order.
    ''' </summary>
    Private Sub MessungenDataGridView_SelectionChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles MessungenDataGridView.SelectionChanged
        RefreshEinheit1()
        MessdatenTabControl.SelectedTab = MessdatenNumerischTabPage
        GeneriereStatistik()
    End Sub

    ''' <summary>
    ''' Header texts come only from row 0 of MessdatenDataGridView. When the grid has no rows,
    ''' nothing changes and the old headers stay.
    ''' </summary>
    Public Sub RefreshEinheit1()
        Dim Norm As Double
        Dim einheit1unit As String = ""
        If MessdatenDataGridView.Rows.Count > 0 Then
            Dim einheit1Index As String = MessdatenDataGridView.Rows(0).Cells(My.Resources.Einheit1Index).Value.ToString()
            ' A DBNull in the norm column counts as 0.
            Norm = If(IsDBNull(MessdatenDataGridView.Rows(0).Cells("DataGridViewTextBoxColumn51").Value), 0, MessdatenDataGridView.Rows(0).Cells("DataGridViewTextBoxColumn51").Value)
            ' Unit codes are compared as strings. Codes 0 and 4 give ppm, 1 and 5 give the MgM3
            ' resource, 2 gives MgKwh0 and 3 gives MgMJ. Any other code leaves the unit empty, so
            ' the header reads "CO []".
            If einheit1Index = "0" Then einheit1unit = "ppm"
            If einheit1Index = "1" Then einheit1unit = My.Resources.MgM3
            If einheit1Index = "2" Then einheit1unit = My.Resources.MgKwh0
            If einheit1Index = "3" Then einheit1unit = My.Resources.MgMJ
            If einheit1Index = "4" Then einheit1unit = "ppm"
            If einheit1Index = "5" Then einheit1unit = My.Resources.MgM3
            MessdatenDataGridView.Columns(My.Resources.COEinheit1).HeaderText = My.Resources.CO &
                " [" & einheit1unit & "]"
            MessdatenDataGridView.Columns(My.Resources.NOEinheit1).HeaderText = My.Resources.NO &
                " [" & einheit1unit & "]"
            MessdatenDataGridView.Columns(My.Resources.NO2Einheit1).HeaderText = My.Resources.NO2 &
                " [" & einheit1unit & "]"
            MessdatenDataGridView.Columns(My.Resources.NOxEinheit1).HeaderText = My.Resources.NOx &
                " [" & einheit1unit & "]"
            MessdatenDataGridView.Columns(My.Resources.SO2Einheit1).HeaderText = My.Resources.SO2 &
                " [" & einheit1unit & "]"
            MessdatenDataGridView.Columns("H2_Einheit1").HeaderText = "H2" &
                " [" & einheit1unit & "]"
            MessdatenDataGridView.Columns("S6_Einheit1").HeaderText = "S6" &
                " [" & einheit1unit & "]"
            ' When Normiert is "N", the plain headers set above are overwritten with the norm
            ' value and a percent sign appended. For example, unit ppm and Norm 3 give "CO
            ' [ppm]3%".
            If Not (IsDBNull(MessdatenDataGridView.Rows(0).Cells("Normiert").Value)) Then
                If (MessdatenDataGridView.Rows(0).Cells("Normiert").Value = "N") Then
                    MessdatenDataGridView.Columns(My.Resources.COEinheit1).HeaderText = My.Resources.CO &
                    " [" & einheit1unit & "]" & Norm.ToString & "%"
                    MessdatenDataGridView.Columns(My.Resources.NOEinheit1).HeaderText = My.Resources.NO &
                        " [" & einheit1unit & "]" & Norm.ToString & "%"
                    MessdatenDataGridView.Columns(My.Resources.NO2Einheit1).HeaderText = My.Resources.NO2 &
                        " [" & einheit1unit & "]" & Norm.ToString & "%"
                    MessdatenDataGridView.Columns(My.Resources.NOxEinheit1).HeaderText = My.Resources.NOx &
                        " [" & einheit1unit & "]" & Norm.ToString & "%"
                    MessdatenDataGridView.Columns(My.Resources.SO2Einheit1).HeaderText = My.Resources.SO2 &
                        " [" & einheit1unit & "]" & Norm.ToString & "%"
                    MessdatenDataGridView.Columns("H2_Einheit1").HeaderText = "H2" & " [" & einheit1unit & "]" & Norm.ToString & "%"
                    MessdatenDataGridView.Columns("S6_Einheit1").HeaderText = "S6" & " [" & einheit1unit & "]" & Norm.ToString & "%"
                End If
            End If

            ' Temperature headers ignore the row's unit code and take the unit from
            ' My.Settings.TemperatureUnit, so a setting of "C" gives "[°C]".
            MessdatenDataGridView.Columns("DGV_Temp_Gas").HeaderText = My.Resources.TempGas & " [°" & My.Settings.TemperatureUnit & "]"
            MessdatenDataGridView.Columns("DGV_Temp_Luft").HeaderText = My.Resources.TempAir & " [°" & My.Settings.TemperatureUnit & "]"
            MessdatenDataGridView.Columns("DGV_Temp_Kessel").HeaderText = My.Resources.TempBoiler & " [°" & My.Settings.TemperatureUnit & "]"
            MessdatenDataGridView.Columns("DGV_Taupunkt").HeaderText = My.Resources.Taupunkt & " [°" & My.Settings.TemperatureUnit & "]"
            MessdatenDataGridView.Columns("DGV_Temp1_DeltaT").HeaderText = "T1 delta T" & " [°" & My.Settings.TemperatureUnit & "]"
            MessdatenDataGridView.Columns("DGV_Temp2_DeltaT").HeaderText = "T2 delta T" & " [°" & My.Settings.TemperatureUnit & "]"
        End If
    End Sub

    ''' <summary>
    ''' Tooltips appear only over data points, and a series whose name equals the NULL resource gets
    ''' none. For the online chart, Y value 0 is the reading and Y value 1 is an OLE date, so the
    ''' text reads "time : series | value" with the value to one decimal.
    ''' </summary>
    Private Sub OnlineChart_GetToolTipText(ByVal sender As Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ToolTipEventArgs) Handles OnlineChart.GetToolTipText
        If e.HitTestResult.ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint Then
            If e.HitTestResult.Series.Name <> My.Resources.NULL Then
                Dim i = e.HitTestResult.PointIndex
                Dim p = e.HitTestResult.Series.Points(i)
                e.Text = String.Format("{1} : {0} | {2:F1}", e.HitTestResult.Series.Name, DateTime.FromOADate(p.YValues(1)), p.YValues(0))
            End If
        End If
    End Sub

    Private Sub DisplayData_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs)

    End Sub

    ''' <summary>
    ''' Here the X value holds the OLE date, and the series is named by its LegendText.
    ''' </summary>
    Private Sub MeasurementsChart_GetToolTipText(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataVisualization.Charting.ToolTipEventArgs) Handles MeasurementsChart.GetToolTipText

        If e.HitTestResult.ChartElementType = DataVisualization.Charting.ChartElementType.DataPoint Then
            Dim i = e.HitTestResult.PointIndex
            Dim p = e.HitTestResult.Series.Points(i)
            Dim datum As DateTime = DateTime.FromOADate(p.XValue)

            ' The time is always formatted with the German short date and time pattern "g",
            ' whatever the user's culture. The value is shown to three decimals.
            Dim provider As CultureInfo = New CultureInfo("de-DE")
            Dim date_de_string As String = datum.ToString("g", provider)
            e.Text = String.Format("{1} : {0} | {2:F3}", e.HitTestResult.Series.LegendText, date_de_string, p.YValues(0))

        End If


    End Sub

    ''' <summary>
    ''' For each checkbox in chkMessdata, this finds the grid column whose header equals the
    ''' checkbox's series name. It averages that column's non-null cells and writes "name M: mean"
    ''' back into the checkbox text.
    ''' </summary>
    Private Sub btnMedianvalue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        '' calculate mean value of each series column in datagridview
        Dim summe As Double = 0.0
        Dim mean As Double = 0.0
        Dim n As Integer = 0
        Dim cb As CheckBox
        For Each cb In chkMessdata
            summe = 0.0
            mean = 0.0
            n = 0
            Dim arrChecked As String() = cb.Text.Split(" ")
            Dim SerieName = ""
            ' The words before "M:" are the name, so running this again finds the same header
            ' text, e.g. "CO [ppm]" or "T1 delta T [°C]".
            If Array.IndexOf(arrChecked, "M:") > 0 Then
                SerieName = String.Join(" ", arrChecked, 0, Array.IndexOf(arrChecked, "M:"))
            Else
                SerieName = cb.Text
            End If
            ' The loop does not stop at the first match, so when several headers are equal the
            ' last matching column is used. gCol stays -1 when nothing matches.
            Dim gCol = -1
            For i As Integer = 0 To MessdatenDataGridView.ColumnCount - 1
                If MessdatenDataGridView.Columns(i).HeaderText = SerieName Then
                    gCol = i
                End If
            Next
            For x As Integer = 0 To MessdatenDataGridView.RowCount - 1
                ' The empty Catch skips cells that cannot be added as numbers. When gCol is -1, it
                ' also swallows the out-of-range error from Cells(-1) on every row, so n stays 0.
                Try
                    If (MessdatenDataGridView.Rows(x).Cells(gCol).Value IsNot DBNull.Value) Then
                        summe += MessdatenDataGridView.Rows(x).Cells(gCol).Value
                        n += 1
                    End If
                Catch
                End Try
            Next
            If n > 0 Then
                ' For example, cells 2, DBNull and 4 give summe 6 and n 2, so the mean is 3 and
                ' the text is "CO [ppm] M: 3.00". N2 formats with the current culture, so German
                ' shows "3,00".
                mean = summe / n
            Else
                mean = 0.0
            End If

            If gCol >= 0 Then
                cb.Text = String.Format("{0} M: {1:N2}", SerieName, mean)
            End If
            ' When no header matches, the EmptyValue resource replaces the number. The name still
            ' keeps its "M:" marker, so the next run finds the same name again.
            If gCol < 0 Then
                cb.Text = String.Format("{0} M: " & My.Resources.EmptyValue, SerieName)
            End If
        Next cb
    End Sub


    Private Sub VerlaufsmessungVonKarteEinlesenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' The continuous recording is read only when PrüfeAufMessort returns True.
        If PrüfeAufMessort() Then
            NeueMessungFrm.ReadContinousCalculation()
        End If
    End Sub

    Private Sub ChkMedian_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' MedianA is cleared before the question is asked, so it is emptied even when the user
        ' cancels clearing the chart.
        MedianA.Clear()
        ClearOnlinechart()
    End Sub

    Public Sub ClearOnlinechart()
        ' OK removes the points of every series but keeps the series themselves, so new points
        ' land in the same series. Cancel leaves the chart unchanged.
        Dim result As DialogResult = MessageBox.Show(My.Resources.ClearOnlinedisplayQuestion, "", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
        If result = Windows.Forms.DialogResult.OK Then

            For ser As Integer = 0 To OnlineChart.Series.Count - 1
                OnlineChart.Series(ser).Points.Clear()
            Next
        End If
    End Sub

End Class
