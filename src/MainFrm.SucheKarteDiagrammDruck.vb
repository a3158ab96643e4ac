' Partial form code for searching customers, moving customer and measurement data to and from a
' removable drive, charting the measurement grid and printing the active tab. Customer search
' works in two ways: each keystroke looks up an exact customer number, and Enter scans every grid
' cell. Both the device transfer and the import first look for the J2KDVTXT file in the root of
' each drive and remember the first drive that has it in My.Settings.CSVIOFolder. ZeigeChart
' builds one series and one checkbox per drawable grid column; CheckHandler then shows or hides
' series, keeps DiagramCheckSettings in step and rescales the Y axis. Grid printing needs
' SetupThePrinting to run before PrintDocument2.Print, because the PrintPage handler draws through
' the printer object it creates.
Imports DAS51.My.Resources
Imports System.Data.SqlClient
Imports System.Globalization
Imports System.IO
Imports System.Math
Imports System.Management
Imports Microsoft.Reporting.WinForms

Partial Public Class MainFrm

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Start Prozedur für die Volltextsuche in der Kundendatenbank
    ''' </summary>
    Private Sub VolltextsucheKunden()
        ' Case-insensitive search because both the search text and each cell are upper-cased.
        ' Cells are scanned row by row, left to right, and the first hit wins. An empty search box
        ' matches the first cell that passes the null test, since IndexOf("") returns 0.
        Dim aktuellerString As String
        Dim gesuchterString = KundenSucheToolStripTextBox.Text.ToUpper
        aktuellerString = ""

        For i = 0 To (KundenDataGridView.Rows.Count - 1) Step 1
            For j = 0 To (KundenDataGridView.Rows(i).Cells.Count - 1) Step 1
                Dim aktuelleZeile = KundenDataGridView.Rows(i).Cells(j)
                If (Not aktuelleZeile.Value Is DBNull.Value Or 0) Then
                    aktuellerString = CStr(aktuelleZeile.Value).ToUpper
                    If (aktuellerString.IndexOf(gesuchterString) > -1) Then
                        ' The grid row index i is used directly as the binding source position.
                        KundenBindingSource.Position = i
                        Exit Sub
                    End If
                End If
            Next
        Next

    End Sub
    Private Sub KundenSucheToolStripTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KundenSucheToolStripTextBox.TextChanged
        Dim Suche As String = KundenSucheToolStripTextBox.Text
        Try
            ' Find looks for an exact value in the Kundennummer column on every keystroke. Any
            ' exception it raises is dropped, so a failed lookup leaves the current position
            ' unchanged.
            KundenBindingSource.Position = KundenBindingSource.Find("Kundennummer", Suche)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub KundenSucheToolStripTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles KundenSucheToolStripTextBox.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' Enter starts the slower full-text scan over all columns, while typing alone only
            ' matches customer numbers.
            Call VolltextsucheKunden()
        End If
    End Sub
    Private Sub KundenSucheToolStripTextBox_Leave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles KundenSucheToolStripTextBox.Leave
        ' Clearing the box raises TextChanged again, this time with an empty search string.
        KundenSucheToolStripTextBox.Text = ""
    End Sub
    ''' <summary>
    ''' Führt die Übertragung der Daten zum DAS5-1 durch.
    ''' </summary>
    Private Sub KundenPerCSV(Optional VorbelegteMessungen As Integer = 0)
        ' A customer row must be selected before anything is transferred.
        If (KundenDataGridView.SelectedRows.Count = 0) Then
            MessageBox.Show(NoCustomerSelected, My.Resources.Information, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim FileName = ""
        ' Drives are checked in the order GetDrives returns them, and the first one with J2KDVTXT
        ' in its root is kept. FileName still holds the last path tried when none matches.
        For Each DriveLetter In System.IO.DriveInfo.GetDrives
            FileName = DriveLetter.Name & J2KDVTXT
            If System.IO.File.Exists(FileName) Then
                My.Settings.CSVIOFolder = DriveLetter.Name
                Exit For
            End If
        Next
        ' MMCKarteOK always returns True, so the save dialog only opens when no drive with the
        ' file was found and no folder was stored before.
        If (My.Settings.CSVIOFolder = "" Or MMCKarteOK() = False) Then
            Dim saveDlg As New SaveFileDialog
            With saveDlg
                .InitialDirectory = ImportMessungPath
                .FileName = J2KDVTXT
                .Filter = CSVFilter
                .AddExtension = True
                .Title = OpenMeasurementFile

                If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
                    ImportMessungPath = .FileName
                    ' Keeps only the drive root of the chosen path. For example
                    ' "E:\export\file.txt" gives "E:\".
                    My.Settings.CSVIOFolder = .FileName.Substring(0, 3)

                Else
                    Exit Sub
                End If
            End With
        End If

        If MMCKarteOK() Then
            ' The count of pre-created empty measurements is handed on to the transfer form.
            KundenZumGerätFrm.Übertragen(VorbelegteMessungen)
        Else
            MessageBox.Show(FatFilesystemRequest, FilesystemIncompatible, Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub ÜbertragenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ÜbertragenToolStripMenuItem.Click
        Dim Msg As String = InputBox(CreateEmptyMeasurements, EmptyMeasurements, EmptyMeasurementCount)
        ' As for the export: an empty or non-numeric answer means no pre-created measurements.
        Dim VorbelegteMessungen = 0
        ' If TryParse fails, VorbelegteMessungen is set to 0, so the transfer still runs with no
        ' empty measurements.
        Integer.TryParse(Msg, VorbelegteMessungen)
        Call KundenPerCSV(VorbelegteMessungen)
    End Sub
    Private Sub ExportKundenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportKundenToolStripMenuItem.Click
        Dim Msg As String = InputBox(CreateEmptyMeasurements, EmptyMeasurements, EmptyMeasurementCount)
        Dim VorbelegteMessungen = 0
        ' An empty answer becomes "0". Any other non-numeric text leaves VorbelegteMessungen at 0
        ' after TryParse.
        If Msg = "" Then Msg = CStr(0)
        If Integer.TryParse(Msg, VorbelegteMessungen) = False Then
        End If

        Call KundenPerCSV(VorbelegteMessungen)
    End Sub
    ''' <summary>
    ''' Importiert die Messdaten im CSV-Format und weist den Kunden automatisch zu
    ''' </summary>
    Private Sub ImportToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) _
                                              Handles ImportToolStripMenuItem.Click
        Dim FileName = ""
        ' Uses the same drive scan as KundenPerCSV, but imports straight from the first match and
        ' returns.
        For Each DriveLetter In System.IO.DriveInfo.GetDrives
            FileName = DriveLetter.Name & J2KDVTXT
            If System.IO.File.Exists(FileName) Then
                My.Settings.CSVIOFolder = DriveLetter.Name
                NeueMessungFrm.CSVDatenImportierenmitKundenZuordnung(FileName)
                Exit Sub
            End If
        Next
        ' Reached only when no drive root holds the file. The message shows the last path tried,
        ' or nothing if there were no drives.
        MessageBox.Show(NoAccessOnFile + FileName, ErrorString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        Exit Sub
    End Sub

    Public Function MMCKarteOK() As Boolean
        ' Always reports the card as usable, so KundenPerCSV always goes on to the transfer after
        ' its drive or dialog step.
        Return True
    End Function
    ''' <summary>
    ''' Zeichnet die Messlinien in eine Grafik
    ''' </summary>
    Private Function GenerateOnlineSeries(ByRef aSeries As System.Windows.Forms.DataVisualization.Charting.Series, _
                            ByVal acolor As System.Drawing.Color, _
                            ByVal ayAxisType As System.Windows.Forms.DataVisualization.Charting.AxisType, _
                            ByVal RowPosition As Integer) As Boolean

        ' Only sets a thin line style with a time X axis and single Y values, hidden from the
        ' legend. It adds no points and returns False.
        aSeries.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        aSeries.BorderWidth = 1
        aSeries.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Time
        aSeries.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Single
        aSeries.IsVisibleInLegend = False
        Return False

    End Function

    ''' <summary>
    ''' Fills aSeries with one point per measurement row: the X value is the row's date and time,
    ''' and the Y value is the cell in column DataName. DataName is matched against the grid
    ''' column's Name, not its DataPropertyName.
    ''' </summary>
    Private Function GenerateSeries(ByRef aSeries As System.Windows.Forms.DataVisualization.Charting.Series, _
                                    ByVal acolor As System.Drawing.Color, _
                                    ByVal ayAxisType As System.Windows.Forms.DataVisualization.Charting.AxisType, _
                                    ByVal DataName As String) As Boolean
        Dim CurrentDate As DateTime
        ' The date pattern comes from the current culture, so the same grid text can parse on one
        ' machine and fail on another.
        Dim DateFormatString As String = DateTimeFormatInfo.CurrentInfo.ShortDatePattern

        Dim valueString As String
        ' With On Error Resume Next, a failed statement does not end the loop; a row whose date
        ' or value cannot be read is left out of the series.
        On Error Resume Next
        Dim currentValue As Single
        For rowposition As Integer = 0 To MessdatenDataGridView.RowCount - 1
            valueString = MessdatenDataGridView.Rows(rowposition).Cells("DatumUhrzeitDataGridViewTextboxColumn").Value
            ' Dates are read with the current culture's short date pattern followed by "
            ' HH:mm:ss", or alone as a midnight time shows. Grid text in any other layout fails to
            ' parse.
            If Not Date.TryParseExact(valueString, {DateFormatString + " HH:mm:ss", DateFormatString}, Nothing, DateTimeStyles.None, CurrentDate) Then Continue For
            If Not IsDBNull(MessdatenDataGridView.Rows(rowposition).Cells(DataName).Value) Then
                valueString = MessdatenDataGridView.Rows(rowposition).Cells(DataName).Value
            Else
                ' A database null is plotted as zero instead of being left out.
                valueString = "0"
            End If
            ' Single.TryParse follows the current culture. Under a German culture, for example,
            ' "12,5" reads as 12.5.
            If Not Single.TryParse(valueString, currentValue) Then Continue For
            aSeries.Points.AddXY(CurrentDate, currentValue)
        Next
        aSeries.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        ' Measured series are drawn 2 pixels wide, while GenerateOnlineSeries uses 1.
        aSeries.BorderWidth = 2
        aSeries.XValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Time
        aSeries.YValueType = System.Windows.Forms.DataVisualization.Charting.ChartValueType.Single
        Return True
    End Function
    Private Sub ZeigeChart()
        Try
            ' Creates the setting collection so the IndexOf and Add calls further down never run
            ' on Nothing.
            If My.Settings.DiagramCheckSettings Is Nothing Then My.Settings.DiagramCheckSettings = New Specialized.StringCollection
            ' An empty grid clears the series and returns, and the checkbox panel is left as it
            ' was.
            If (MessdatenDataGridView.RowCount = 0) Then
                MeasurementsChart.Series.Clear()
                Exit Sub
            End If

            chkAllPoints.Visible = True
            PanelPoints.Visible = True

            MeasurementsChart.Series.Clear()
            ' Old checkboxes are disposed before the panel is cleared. Clear only detaches them
            ' from the panel.
            For Each alt As Control In PanelPoints.Controls.Cast(Of Control)().ToList()
                alt.Dispose()
            Next
            PanelPoints.Controls.Clear()
            ' VB array bounds are inclusive, so this holds ColumnCount + 1 slots indexed by grid
            ' column number.
            Dim AktuelleSerie(MessdatenDataGridView.ColumnCount) As System.Windows.Forms.DataVisualization.Charting.Series
            Dim yMax As Double = 0
            Dim AnzahlSerien As Integer = 0
            ' The checkbox array gets room for 200 entries here and is trimmed to the real count
            ' after the loop. This way chkAllPoints only walks boxes that exist.
            Array.Resize(chkMessdata, 200)
            ' One generator for all series, so each series gets colours of its own.
            Dim Zufall As New Random(Now.Second)
            ' Column 0 is never charted.
            For Messreihe As Integer = 1 To MessdatenDataGridView.ColumnCount - 1
                'Wenn die Spalte nicht sichtbar geschalten ist,
                'dann nicht
                Dim Zeichnen As Boolean
                ' Skips hidden columns, the Pascal and H2 columns, and any column whose
                ' DataPropertyName contains Kommentar, ID or Seriennummer anywhere. LastIndexOf >=
                ' 0 works as a contains test.
                If Not (MessdatenDataGridView.Columns(Messreihe).Visible) OrElse _
                   (MessdatenDataGridView.Columns(Messreihe).DataPropertyName = "Pascal") OrElse _
                   (MessdatenDataGridView.Columns(Messreihe).DataPropertyName = "H2") OrElse _
                    MessdatenDataGridView.Columns(Messreihe).DataPropertyName.LastIndexOf("Kommentar") >= 0 OrElse _
                    MessdatenDataGridView.Columns(Messreihe).DataPropertyName.LastIndexOf("ID") >= 0 OrElse _
                    MessdatenDataGridView.Columns(Messreihe).DataPropertyName.LastIndexOf("Seriennummer") >= 0 Then
                    Zeichnen = False
                Else
                    Zeichnen = True
                End If
                If Zeichnen Then
                    ' The series is named after the DataPropertyName. CheckHandler and the
                    ' settings use that name to find it again.
                    AktuelleSerie(Messreihe) = New System.Windows.Forms.DataVisualization.Charting.Series(MessdatenDataGridView.Columns(Messreihe).DataPropertyName)
                    GenerateSeries(AktuelleSerie(Messreihe), System.Drawing.Color.FromArgb(Zufall.Next(256), Zufall.Next(256), Zufall.Next(256)),
                                   System.Windows.Forms.DataVisualization.Charting.AxisType.Primary,
                                   MessdatenDataGridView.Columns(Messreihe).Name)
                    MeasurementsChart.Series.Add(AktuelleSerie(Messreihe))

                    Try
                        ' Any failure while finding the maximum, such as a series with no points,
                        ' is dropped so the remaining columns are still drawn.
                        Dim testMax = AktuelleSerie(Messreihe).Points.FindMaxByValue.YValues(0)
                        If (testMax > yMax) Then
                            yMax = testMax
                        End If
                    Catch
                    End Try
                    '***************** Erzeuge Liste mit Checkboxen
                    chkMessdata(AnzahlSerien) = New System.Windows.Forms.CheckBox
                    chkMessdata(AnzahlSerien).Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
                    chkMessdata(AnzahlSerien).AutoSize = True
                    ' Boxes are stacked 17 pixels apart with a 4-pixel top margin. For example,
                    ' box 0 sits at y 4, box 1 at y 21 and box 2 at y 38.
                    chkMessdata(AnzahlSerien).Location = New System.Drawing.Point(2, (2 + ((17 * AnzahlSerien) + 2)))
                    ' The "chk" prefix is exactly three characters, which CheckHandler removes to
                    ' get back the series name.
                    chkMessdata(AnzahlSerien).Name = "chk" + MessdatenDataGridView.Columns(Messreihe).DataPropertyName
                    chkMessdata(AnzahlSerien).Size = New System.Drawing.Size(78, 17)
                    chkMessdata(AnzahlSerien).TabIndex = 1
                    chkMessdata(AnzahlSerien).Text = MessdatenDataGridView.Columns(Messreihe).HeaderText
                    chkMessdata(AnzahlSerien).UseVisualStyleBackColor = True
                    chkMessdata(AnzahlSerien).Checked = False

                    ' The handler is attached before Checked is set from the saved settings.
                    AddHandler chkMessdata(AnzahlSerien).CheckedChanged, New System.EventHandler(AddressOf CheckHandler)

                    'Deaktivieren da alles nur optischer Kram ist
                    MeasurementsChart.Series(MessdatenDataGridView.Columns(Messreihe).DataPropertyName).IsVisibleInLegend = False
                    ' Every series starts hidden and is enabled only if its name is in
                    ' DiagramCheckSettings.
                    MeasurementsChart.Series(MessdatenDataGridView.Columns(Messreihe).DataPropertyName).Enabled = False
                    MeasurementsChart.Series(MessdatenDataGridView.Columns(Messreihe).DataPropertyName).LegendText = MessdatenDataGridView.Columns(Messreihe).HeaderText
                    If My.Settings.DiagramCheckSettings.IndexOf(MessdatenDataGridView.Columns(Messreihe).DataPropertyName) >= 0 Then
                        ' Because the handler is already attached, this runs CheckHandler. It
                        ' appends the name to the settings again and rescales the Y axis.
                        ' CheckHandler's removal loop later clears every copy.
                        chkMessdata(AnzahlSerien).Checked = True
                        MeasurementsChart.Series(MessdatenDataGridView.Columns(Messreihe).DataPropertyName).IsVisibleInLegend = True
                        MeasurementsChart.Series(MessdatenDataGridView.Columns(Messreihe).DataPropertyName).Enabled = True
                    End If
                    PanelPoints.Controls.Add(chkMessdata(AnzahlSerien))

                    AnzahlSerien += 1
                End If
            Next
            ' Trims the array to the boxes actually created in this pass.
            Array.Resize(chkMessdata, AnzahlSerien)

            ' Series and checkboxes are rebuilt for any tab, but axis and cursor setup is only
            ' done while the graphic tab is shown.
            If (MessdatenTabControl.SelectedTab.Name <> "MessdatenGrafischTabPage") Then Exit Sub

            MeasurementsChart.ChartAreas("ChartArea1").AxisY.RoundAxisValues()
            ' The Y axis follows the data range and does not have to start at zero.
            MeasurementsChart.ChartAreas("ChartArea1").AxisY.IsStartedFromZero = False


            MeasurementsChart.ChartAreas("ChartArea1").Area3DStyle.Enable3D = False
            MeasurementsChart.ChartAreas("ChartArea1").Area3DStyle.Rotation = 30
            MeasurementsChart.ChartAreas("ChartArea1").Area3DStyle.PointDepth = 100
            MeasurementsChart.ChartAreas("ChartArea1").Area3DStyle.PointGapDepth = 100


            ' The "/" in a .NET custom format is replaced by the culture's date separator. Under a
            ' German culture, for example, a label reads "14.03" on one line and "09:05:30" below
            ' it.
            MeasurementsChart.ChartAreas("ChartArea1").AxisX.LabelStyle.Format = "dd/MM" & vbCrLf & "HH:mm:ss"
            MeasurementsChart.ChartAreas("ChartArea1").AxisX.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Seconds
            ' With a cursor interval of 0, the X cursor moves freely along the time axis. The Y
            ' cursor snaps to whole units.
            MeasurementsChart.ChartAreas("ChartArea1").CursorX.Interval = 0
            MeasurementsChart.ChartAreas("ChartArea1").CursorX.IsUserEnabled = True
            MeasurementsChart.ChartAreas("ChartArea1").CursorX.IsUserSelectionEnabled = True


            MeasurementsChart.ChartAreas("ChartArea1").CursorY.Interval = 1
            MeasurementsChart.ChartAreas("ChartArea1").CursorY.IsUserEnabled = True
            MeasurementsChart.ChartAreas("ChartArea1").CursorY.IsUserSelectionEnabled = True
            Dim pd As New System.Drawing.Printing.PrintDocument
            AddHandler pd.PrintPage, AddressOf PrintPage
            pd.DocumentName = DAS5Graphics
            ' Any exception in the steps above ends the method quietly, and the chart may be left
            ' partly set up.
            pd.PrinterSettings.DefaultPageSettings.Landscape = False
        Catch ex As Exception
        End Try

    End Sub
    Private Sub MessdatenTabControl_Selected(ByVal sender As System.Object, ByVal e As System.Windows.Forms.TabControlEventArgs) _
         Handles MessdatenTabControl.Selected
        ' Tab index 1 is the graphic tab. Showing it rebuilds the chart and swaps which export
        ' buttons are visible.
        If MessdatenTabControl.SelectedIndex = 1 Then
            Call ZeigeChart()
            ButtonPdfExport.Visible = True
            btnMedianvalue.Visible = True
            ButtonPdfExportPunkt.Visible = False
        Else
            chkAllPoints.Visible = False
            PanelPoints.Visible = False
            btnMedianvalue.Visible = False
            ButtonPdfExport.Visible = False
            ButtonPdfExportPunkt.Visible = True
        End If

    End Sub
    Private Sub DruckenToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DruckenToolStripMenuItem.Click
        ' Each check compares tab names, so only the branch that matches the active tab prints.
        If (MainTabControl.SelectedTab.Name = "MessdatenTabpage" And MessdatenTabControl.SelectedTab.Name = "MessdatenGrafischTabPage") Then
            ' Passing True shows the print dialog before the chart is printed.
            MeasurementsChart.Printing.Print(True)
        End If

        If (MainTabControl.SelectedTab.Name = "MessdatenTabpage" And MessdatenTabControl.SelectedTab.Name = "MessdatenNumerischTabPage") Then
            ' SetupThePrinting returns False when the dialog is cancelled, and then nothing is
            ' printed.
            If SetupThePrinting(MessdatenDataGridView) Then
                PrintDocument2.Print()
            End If
        End If
        If (MainTabControl.SelectedTab.Name = "KundenTabPage") Then
            If SetupThePrinting(KundenDataGridView) Then
                PrintDocument2.Print()
            End If
        End If
        If (MainTabControl.SelectedTab.Name = "MessorteTabPage") Then
            If SetupThePrinting(MessorteDataGridView) Then
                PrintDocument2.Print()
            End If
        End If
        If (MainTabControl.SelectedTab.Name = "MessungenTabPage") Then
            If SetupThePrinting(MessungenDataGridView) Then
                PrintDocument2.Print()
            End If
        End If
    End Sub
    Private Sub PrintPage(ByVal sender As System.Object, _
         ByVal ev As Printing.PrintPageEventArgs)
        ' Draws the chart at its on-screen pixel size, starting from the top-left corner of the
        ' page.
        MeasurementsChart.Printing.PrintPaint(ev.Graphics, New Rectangle(0, 0, MeasurementsChart.Size.Width, MeasurementsChart.Size.Height))
    End Sub
    Private Sub PrintDocument1_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim gg As Graphics = e.Graphics
        ' Renders the measurement grid into a bitmap the size of the control and prints that image
        ' on a single page.
        Dim HGR As New Bitmap(Me.MessdatenDataGridView.Width, Me.MessdatenDataGridView.Height)
        Dim m As Rectangle = New Rectangle(50, 50, MessdatenDataGridView.Width, MessdatenDataGridView.Height)
        MessdatenDataGridView.DrawToBitmap(HGR, m)
        gg.DrawImage(HGR, 0, 0)
        ' The bitmap is freed once it has been drawn onto the page.
        HGR.Dispose()
    End Sub
    Private Function SetupThePrinting(ByVal aGridView As DataGridView) As Boolean
        Dim MyPrintDialog As PrintDialog = New PrintDialog
        MyPrintDialog.AllowCurrentPage = False
        MyPrintDialog.AllowPrintToFile = False
        MyPrintDialog.AllowSelection = False
        MyPrintDialog.AllowSomePages = True
        MyPrintDialog.PrintToFile = False
        MyPrintDialog.ShowHelp = False
        MyPrintDialog.ShowNetwork = False

        ' Returns False without touching PrintDocument2 or MyDataGridViewPrinter when the user
        ' does not confirm.
        If MyPrintDialog.ShowDialog() <> DialogResult.OK Then
            Return False
        End If

        PrintDocument2.DocumentName = DAS5Tableprint
        ' The printer and page settings come from the dialog, so a range set under AllowSomePages
        ' reaches the document.
        PrintDocument2.PrinterSettings = MyPrintDialog.PrinterSettings
        PrintDocument2.DefaultPageSettings = MyPrintDialog.PrinterSettings.DefaultPageSettings
        ' A new printer object is created for each job. PrintDocument2_PrintPage depends on it, so
        ' this call must come before PrintDocument2.Print.
        MyDataGridViewPrinter = New DataGridViewPrinter(aGridView, PrintDocument2, True, True, "", New Font("Tahoma", 18, FontStyle.Bold, GraphicsUnit.Point), Color.Black, True)
        Return True
    End Function

    Private Sub PreviewButton_Click(ByVal sender As Object, ByVal e As System.EventArgs)

    End Sub

    Private Sub PrintDocument2_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument2.PrintPage
        Try
            ' DrawDataGridView returns True while rows remain. Setting HasMorePages makes the
            ' print engine raise PrintPage again for the next page.
            Dim more As Boolean = MyDataGridViewPrinter.DrawDataGridView(e.Graphics)
            If more = True Then e.HasMorePages = True

        Catch ex As Exception
            ' After an error HasMorePages stays False, so the print job ends with this page.
            MessageBox.Show(ex.Message + ControlChars.CrLf + ex.StackTrace, ErrorString, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub ButtonWordExport_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonWordExport.Click
        If OpenFileDialog1.ShowDialog = DialogResult.OK Then
            ' Hands the chosen file to dok together with the fixed arguments "Value1" and "1234".
            dok(OpenFileDialog1.FileName, "Value1", "1234")
        End If
    End Sub

    ''' <summary>
    ''' Erkennung des rechten Maustasten Klicks. 
    ''' </summary>
    Private Sub MeasurementsChart_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MeasurementsChart.MouseClick
        If (e.Button = Windows.Forms.MouseButtons.Right) Then '		True wenn recht Taste
        End If
    End Sub

    Private Sub chk3DView_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chk3DView.CheckedChanged
        If (chk3DView.Checked) Then
            ' Turns on 3D with lighting off, non-right-angle axes, 10 percent perspective and a
            ' point depth of 200.
            MeasurementsChart.ChartAreas(0).Area3DStyle.LightStyle = System.Windows.Forms.DataVisualization.Charting.LightStyle.None
            MeasurementsChart.ChartAreas(0).Area3DStyle.IsRightAngleAxes = False
            MeasurementsChart.ChartAreas(0).Area3DStyle.Perspective = 10
            MeasurementsChart.ChartAreas(0).Area3DStyle.PointDepth = 200
            MeasurementsChart.ChartAreas(0).Area3DStyle.Enable3D = True
        Else
            MeasurementsChart.ChartAreas(0).Area3DStyle.Enable3D = False
            ' Leaving 3D mode also removes the border skin.
            MeasurementsChart.BorderSkin.SkinStyle = Windows.Forms.DataVisualization.Charting.BorderSkinStyle.None
        End If
    End Sub

    ''' <summary>
    ''' Den Zoom mit dem Mausrad
    ''' </summary>
    Private Sub MeasurementsChart_MouseWheel(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles MeasurementsChart.MouseWheel
        ' The step is in axis units. On a date-time axis these are OLE automation days, so 0.001
        ' is about 86 seconds.
        Dim granularity As Double = 0.001
        If Not (Visible) Then Exit Sub
        If (e.Delta > 0) Then

            ' Zooming in only happens while the visible range is wider than one step, which keeps
            ' Maximum above Minimum.
            If (MeasurementsChart.ChartAreas(0).AxisX.Maximum - granularity > MeasurementsChart.ChartAreas(0).AxisX.Minimum) Then
                ' Screen X minus the form's left edge is compared with the middle of the chart.
                ' Scrolling over the right half moves the left edge of the range, and scrolling
                ' over the left half moves the right edge.
                If (Control.MousePosition.X - Left > MeasurementsChart.Left + (MeasurementsChart.Width / 2)) Then
                    MeasurementsChart.ChartAreas(0).AxisX.Minimum = MeasurementsChart.ChartAreas(0).AxisX.Minimum + granularity
                Else
                    MeasurementsChart.ChartAreas(0).AxisX.Maximum = MeasurementsChart.ChartAreas(0).AxisX.Maximum - granularity
                End If

            End If

        Else
            ' Zooming out has no limit and widens the range by one step on the side chosen the
            ' same way.
            If (Control.MousePosition.X - Left > MeasurementsChart.Left + (MeasurementsChart.Width / 2)) Then
                MeasurementsChart.ChartAreas(0).AxisX.Minimum = MeasurementsChart.ChartAreas(0).AxisX.Minimum - granularity
            Else
                MeasurementsChart.ChartAreas(0).AxisX.Maximum = MeasurementsChart.ChartAreas(0).AxisX.Maximum + granularity
            End If
        End If
    End Sub
    ''' <summary>
    ''' Wenn der Haken einer Messstelle gez Diagramm gwechselt wird, dann wird diese Prozedur angesprungen.
    ''' </summary>
    Public Sub CheckHandler(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim SensorName As String
        On Error Resume Next
        ' Strips the three-character "chk" prefix to get back the series name set in ZeigeChart.
        ' With On Error Resume Next, a missing series or an empty point list skips only the
        ' failing statement.
        SensorName = CType(sender, CheckBox).Name.Remove(0, 3)
        If (CType(sender, CheckBox).Checked = False) Then
            MeasurementsChart.Series(SensorName).IsVisibleInLegend = False
            MeasurementsChart.Series(SensorName).Enabled = False
            ' A loop is used because the name can be in the settings more than once.
            While (My.Settings.DiagramCheckSettings.IndexOf(SensorName) >= 0)
                My.Settings.DiagramCheckSettings.Remove(SensorName)
            End While
        Else
            MeasurementsChart.Series(SensorName).IsVisibleInLegend = True
            MeasurementsChart.Series(SensorName).Enabled = True

            My.Settings.DiagramCheckSettings.Add(SensorName)

        End If
        ' The Y maximum is 10 percent above the highest point of all visible series. For example,
        ' a peak of 50 gives 55. With nothing visible, or only negative values, it stays 0.
        Dim ZählerMax As Double = 0
        For u = 0 To MeasurementsChart.Series.Count - 1 Step 1
            If (MeasurementsChart.Series(u).IsVisibleInLegend = True) Then
                Dim RefMax As Double = MeasurementsChart.Series(u).Points.FindMaxByValue.YValues(0)
                If (RefMax > ZählerMax) Then
                    ZählerMax = RefMax
                End If
            End If
        Next
        MeasurementsChart.ChartAreas("ChartArea1").AxisY.Maximum = ZählerMax + ZählerMax * 0.1
        ' The auto values are reset after the maximum is set, and the axis values are then
        ' rounded.
        MeasurementsChart.ResetAutoValues()
        MeasurementsChart.ChartAreas("ChartArea1").AxisY.RoundAxisValues()
    End Sub

    Private Sub chkAllPoints_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAllPoints.CheckedChanged
        ' Setting each box raises CheckHandler, so the series visibility, the stored settings and
        ' the Y scale all follow.
        For Each chk As CheckBox In chkMessdata
            If chk IsNot Nothing Then
                chk.Checked = chkAllPoints.Checked
            End If
        Next
    End Sub

    Private Sub PrintDocument3_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)

    End Sub

    Private Sub MeasurementsChart_Leave(ByVal sender As Object, ByVal e As System.EventArgs) Handles MeasurementsChart.Leave
        ' Focus is sent back to the chart when it loses it, so mouse-wheel events keep reaching
        ' the zoom handler.
        MeasurementsChart.Focus()
    End Sub

End Class
