Imports System.Reflection
Imports DAS51
Imports System.Windows.Forms.DataVisualization.Charting

''' <summary>The Messdaten graphic tab, on a measurement made here: CO 100, 250 and none; O2 4, 6 and 5; NO 0.2, 0.4 and 0.3.</summary>
Public Class ChartTests

    ''' <summary>
    ''' Every test instance uses the one running main window, so rows added by the constructor stay
    ''' in its data set; each test builds its own customer, site and measurement rather than relying
    ''' on row counts.
    ''' </summary>
    Private ReadOnly F As MainFrm = App.Main()
    ''' <summary>
    ''' Data rows are timed at T0, T0 + 1 min and T0 + 2 min, and the chart's X values are these
    ''' times as OLE Automation dates.
    ''' </summary>
    Private ReadOnly T0 As New Date(2024, 3, 5, 10, 15, 30)
    Private ReadOnly Settings As DAS51.My.MySettings = DAS51.My.MySettings.Default

    ''' <summary>
    ''' Clearing the saved ticks first makes every series start disabled, which the first test
    ''' asserts; the three rows then follow the values named in the class summary.
    ''' </summary>
    Public Sub New()
        App.UI(Sub()
                   Settings.DiagramCheckSettings?.Clear()
                   Dim m = Messung()
                   For i = 0 To 2
                       ' The third CO value is DBNull and is plotted as 0; H2 is filled but must
                       ' not become a series.
                       Zeile("Messdaten", "MESSUNGID", m("MESSUNGID"), "MESSORTID", m("MESSORTID"), "KUNDENID", m("KUNDENID"),
                             "DatumUhrzeit", T0.AddMinutes(i), "CO", {100.0, 250.0, DBNull.Value}(i), "O2", {4.0, 6.0, 5.0}(i), "NO", {0.2, 0.4, 0.3}(i), "H2", 9.0, "Einheit1_Index", 0)
                   Next
                   Zeige(m)
               End Sub)
    End Sub

    Private Function Zeile(table As String, ParamArray values As Object()) As DataRow
        Return App.Zeile(F.DAS5DatabaseDataSet.Tables(table), values)
    End Function

    ''' <summary>
    ''' The keys KUNDENID and MESSORTID are read back from the rows just added, so each table must
    ''' set its row's key when Zeile adds the row.
    ''' </summary>
    Private Function Messung() As DataRow
        Dim k = Zeile("Kunden", "Name", "Charttest")
        Dim o = Zeile("Messorte", "KUNDENID", k("KUNDENID"), "Messortname", "Kessel")
        Return Zeile("Messungen", "MESSORTID", o("MESSORTID"), "KUNDENID", k("KUNDENID"), "StartMessung", T0)
    End Function

    ' Selects the measurement and opens the graphic tab, which builds the chart.
    Private Sub Zeige(m As DataRow)
        ' Each binding source is moved to the list index of the row whose key matches the
        ' measurement; FindIndex gives -1 when that row is not in the source's current list.
        For Each b In {(F.KundenBindingSource, "KUNDENID"), (F.MessorteBindingSource, "MESSORTID"), (F.MessungenBindingSource, "MESSUNGID")}
            b.Item1.Position = b.Item1.List.Cast(Of DataRowView).ToList().FindIndex(Function(r) r(b.Item2).Equals(m(b.Item2)))
        Next
        F.MainTabControl.SelectedTab = F.MessdatenTabpage
        ' Selecting index 0 before 1 makes the graphic tab change even when it was already
        ' selected, so the chart is rebuilt for the chosen measurement.
        F.MessdatenTabControl.SelectedIndex = 0
        F.MessdatenTabControl.SelectedIndex = 1
    End Sub

    Private ReadOnly Property Area As ChartArea
        Get
            Return F.MeasurementsChart.ChartAreas("ChartArea1")
        End Get
    End Property

    ''' <summary>
    ''' Each plottable column gets a check box in PanelPoints named "chk" plus the series name.
    ''' </summary>
    Private Function Box(name As String) As CheckBox
        Return CType(F.PanelPoints.Controls("chk" & name), CheckBox)
    End Function

    <Fact>
    Public Sub ZeigeChartBuildsSeriesAndBoxPerPlottableColumn()
        App.UI(Sub()
                   Dim names = F.MeasurementsChart.Series.Select(Function(s) s.Name).ToList()
                   ' Boxes and series must match one to one and in the same order.
                   Assert.Equal(names.Select(Function(n) "chk" & n), F.PanelPoints.Controls.Cast(Of Control).Select(Function(c) c.Name))
                   Assert.Contains("CO", names)
                   Assert.Contains("O2", names)
                   For Each skipped In {"DatumUhrzeit", "H2", "Seriennummer", "MESSDATENID", "KUNDENID"}
                       Assert.DoesNotContain(skipped, names)
                   Next
                   Dim co = F.MeasurementsChart.Series("CO")
                   Assert.Equal({T0.ToOADate(), T0.AddMinutes(1).ToOADate(), T0.AddMinutes(2).ToOADate()}, co.Points.Select(Function(p) p.XValue))
                   Assert.Equal({100.0, 250.0, 0.0}, co.Points.Select(Function(p) p.YValues(0)))
                   Assert.All(F.MeasurementsChart.Series, Sub(s) Assert.False(s.Enabled))
                   Assert.True(F.chkAllPoints.Visible)

                   ' A row without a time is left out, not drawn at the time of the row before it.
                   Dim m = CType(F.MessungenBindingSource.Current, DataRowView).Row
                   ' No DatumUhrzeit is given, so this row has no time.
                   Zeile("Messdaten", "MESSUNGID", m("MESSUNGID"), "MESSORTID", m("MESSORTID"), "KUNDENID", m("KUNDENID"), "CO", 300.0, "Einheit1_Index", 0)
                   Zeige(m)
                   Assert.Equal({100.0, 250.0, 0.0}, F.MeasurementsChart.Series("CO").Points.Select(Function(p) p.YValues(0)))

                   ' A measurement without data rows leaves the chart empty.
                   Zeige(Messung())
                   Assert.Equal(0, F.MeasurementsChart.Series.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub TickingShowsSeriesSetsYMaximumAndIsKept()
        App.UI(Sub()
                   Box("CO").Checked = True
                   Assert.True(F.MeasurementsChart.Series("CO").Enabled)
                   Assert.True(F.MeasurementsChart.Series("CO").IsVisibleInLegend)
                   ' The Y maximum is the largest value of the shown series plus 10%: 250 × 1.1 =
                   ' 275; adding O2 (max 6) keeps 275, and with CO unticked it drops to 6 × 1.1 =
                   ' 6.6.
                   Assert.Equal(275.0, Area.AxisY.Maximum, 6)
                   Box("O2").Checked = True
                   Assert.Equal(275.0, Area.AxisY.Maximum, 6)
                   Box("CO").Checked = False
                   Assert.False(F.MeasurementsChart.Series("CO").Enabled)
                   Assert.Equal(6.6, Area.AxisY.Maximum, 6)
                   ' The settings keep only the names of the ticked series.
                   Assert.Equal({"O2"}, Settings.DiagramCheckSettings.Cast(Of String))

                   ' Leaving and reopening the graphic tab rebuilds the chart and restores the
                   ' ticks from the saved settings.
                   F.MessdatenTabControl.SelectedIndex = 0
                   F.MessdatenTabControl.SelectedIndex = 1
                   Assert.True(Box("O2").Checked)
                   Assert.False(Box("CO").Checked)
                   Assert.True(F.MeasurementsChart.Series("O2").Enabled)
                   Assert.False(F.MeasurementsChart.Series("CO").Enabled)

                   ' Values below 1 keep their fraction in the maximum.
                   Box("O2").Checked = False
                   Box("NO").Checked = True
                   ' NO peaks at 0.4, and 0.4 × 1.1 = 0.44 is kept rather than rounded to a whole
                   ' number.
                   Assert.Equal(0.44, Area.AxisY.Maximum, 6)
               End Sub)
    End Sub

    <Fact>
    Public Sub AllPointsTicksEveryBox()
        App.UI(Sub()
                   ' Unticking first makes the second assignment a real change, so the handler
                   ' runs even if the box was already ticked.
                   F.chkAllPoints.Checked = False
                   F.chkAllPoints.Checked = True
                   Assert.All(F.PanelPoints.Controls.Cast(Of CheckBox), Sub(c) Assert.True(c.Checked))
                   Assert.All(F.MeasurementsChart.Series, Sub(s) Assert.True(s.Enabled))
                   Assert.Equal(F.MeasurementsChart.Series.Count, Settings.DiagramCheckSettings.Count)
                   F.chkAllPoints.Checked = False
                   Assert.Equal(0, Settings.DiagramCheckSettings.Count)
               End Sub)
    End Sub

    <Fact>
    Public Sub MeanValueButtonWritesMeanOfRowsWithValues()
        App.UI(Sub()
                   Dim co = F.MessdatenDataGridView.Columns("CODataGridViewTextBoxColumn").HeaderText
                   Dim o2 = F.MessdatenDataGridView.Columns("O2DataGridViewTextBoxColumn").HeaderText
                   Assert.True(F.btnMedianvalue.Visible)
                   For n = 1 To 2
                       F.btnMedianvalue.PerformClick()
                       ' The CO mean skips the row whose CO is null, (100 + 250) / 2 = 175, while
                       ' O2 averages all three rows, (4 + 6 + 5) / 3 = 5; the second click must
                       ' not add a second mean to the label.
                       Assert.Equal(String.Format("{0} M: {1:N2}", co, 175.0), Box("CO").Text)
                       Assert.Equal(String.Format("{0} M: {1:N2}", o2, 5.0), Box("O2").Text)
                   Next
               End Sub)
    End Sub

    Private Sub Raise(name As String, e As EventArgs)
        ' Calls the protected Control method by reflection on the chart, so mouse events arrive
        ' without a real pointer.
        GetType(Control).GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(F.MeasurementsChart, {e})
    End Sub

    <Fact>
    Public Sub ThreeDBoxWheelZoomAndPointTooltipsActOnChart()
        App.UI(Sub()
                   F.chk3DView.Checked = True
                   Assert.True(F.MeasurementsChart.ChartAreas(0).Area3DStyle.Enable3D)
                   F.chk3DView.Checked = False
                   Assert.False(F.MeasurementsChart.ChartAreas(0).Area3DStyle.Enable3D)

                   Box("CO").Checked = True
                   Dim x = Area.AxisX
                   Dim span = x.Maximum - x.Minimum
                   ' One wheel notch up narrows the X span by 0.001, and one notch down widens it
                   ' back by the same amount.
                   Raise("OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 10, 10, 120))
                   Assert.Equal(span - 0.001, x.Maximum - x.Minimum, 9)
                   Raise("OnMouseWheel", New MouseEventArgs(MouseButtons.None, 0, 10, 10, -120))
                   Assert.Equal(span, x.Maximum - x.Minimum, 9)
                   ' NaN returns both limits to automatic scaling, so the tooltip scan sees the
                   ' whole chart.
                   x.Minimum = Double.NaN
                   x.Maximum = Double.NaN

                   Dim texts As New List(Of String)
                   ' Only non-empty tooltip texts are kept.
                   Dim h As EventHandler(Of ToolTipEventArgs) = Sub(s, e) If e.Text <> "" Then texts.Add(e.Text)
                   AddHandler F.MeasurementsChart.GetToolTipText, h
                   ' Refresh lays the chart out so that mouse positions can be matched to points.
                   F.MeasurementsChart.Refresh()
                   ' Moves the pointer over a 3-pixel grid covering the whole chart, to pass over
                   ' every point.
                   For px = 0 To F.MeasurementsChart.Width Step 3
                       For py = 0 To F.MeasurementsChart.Height Step 3
                           Raise("OnMouseMove", New MouseEventArgs(MouseButtons.None, 0, px, py, 0))
                       Next
                   Next
                   RemoveHandler F.MeasurementsChart.GetToolTipText, h
                   Dim legend = F.MeasurementsChart.Series("CO").LegendText
                   Dim de = New Globalization.CultureInfo("de-DE")
                   ' A tooltip reads the time in the German general short format, then the legend
                   ' text, then the value with three decimals; this one is the 250 at T0 + 1 min.
                   Assert.Contains(String.Format("{1} : {0} | {2:F3}", legend, T0.AddMinutes(1).ToString("g", de), 250.0), texts)
                   ' Only CO is ticked, so every tooltip must name its legend.
                   Assert.All(texts, Sub(t) Assert.Contains(" : " & legend & " | ", t))
               End Sub)
    End Sub

End Class
