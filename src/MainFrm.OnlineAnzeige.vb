' Part of the main form that turns each batch of protocol readings into the online views.
' DisplayValuesInGraph builds the grid rows and chart series on its first call, then on every call
' writes formatted values into the grid, appends chart points, and copies fixed grid rows into the
' HM_ fields. DisplayValuesInBigdisplay reads the same grid and adds or removes big-display labels
' in OnlinePanel to match each row's ValueBigDisplay cell. Both methods assume that grid row n,
' chart series n and lblBigDisplays(n) all belong to the n-th shown reading. So the graph method
' must have built the grid before the big-display method can find any rows.
Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid row and chart series indexes advance only for readings with Shown set, so row n stays
    ''' paired with the n-th shown reading as long as the Shown flags do not change between calls.
    ''' If Data is Nothing the display update is skipped, but the HM_ fields below are still read
    ''' from whatever the grid holds.
    ''' </summary>
    Private Sub DisplayValuesInGraph(Data As J2KProtocol.DataStructure()) 'Messwerte in Graphen und Grid anzeigen
        Try
            If Not Data Is Nothing Then

                ' Setup runs only while the grid is empty, so axes, series and colours are created
                ' once and later calls only add values.
                If OnlineDataGrid.Rows.Count < 1 Then 'Erster Durchlauf
                    OnlineDataGrid.Rows.Clear()
                    OnlineChart.Series.Clear()

                    OnlineChart.ChartAreas(0).AxisX.IntervalAutoMode = DataVisualization.Charting.IntervalAutoMode.VariableCount
                    OnlineChart.ChartAreas(0).AxisX.IntervalType = DataVisualization.Charting.DateTimeIntervalType.Auto
                    OnlineChart.ChartAreas(0).AxisX.Interval = 10
                    OnlineChart.ChartAreas(0).AxisX.LabelStyle.Enabled = False
                    OnlineChart.ChartAreas(0).AxisX.MinorGrid.Enabled = False
                    OnlineChart.ChartAreas(0).AxisY.MinorGrid.Enabled = False
                    OnlineChart.ChartAreas(0).AxisX.IsInterlaced = False

                    OnlineChart.ChartAreas(0).AxisX.IsLabelAutoFit = True
                    OnlineChart.ChartAreas(0).AxisX.IsMarginVisible = True
                    OnlineChart.ChartAreas(0).AxisX.IsStartedFromZero = False
                    OnlineChart.ChartAreas(0).CursorX.IsUserSelectionEnabled = True
                    OnlineChart.ChartAreas(0).CursorY.IsUserSelectionEnabled = True
                    OnlineChart.ChartAreas(0).CursorY.Interval = 1

                    ' The seed is the current second (0 to 59), so series colours change between
                    ' runs while one generator keeps the colours within a run distinct in
                    ' sequence.
                    Dim rnd As New Random(Date.Now.Second) 'Farben erzeugen, ein Generator für alle Reihen
                    For i As Integer = 0 To Data.Length - 1 'Erzeuge Grid Zeilen und Grafen
                        If Not Data(i).Shown Then Continue For 'wenn Wert nicht angezeigt werden soll
                        OnlineDataGrid.Rows.Add()
                        OnlineDataGrid.Item("ValueName", OnlineDataGrid.Rows.Count - 1).Value = Data(i).Name
                        OnlineDataGrid.Item("ValueUnit", OnlineDataGrid.Rows.Count - 1).Value = Data(i).Unit
                        OnlineDataGrid.Rows(OnlineDataGrid.Rows.Count - 1).Visible = Data(i).Shown
                        OnlineDataGrid.Rows(OnlineDataGrid.Rows.Count - 1).Tag = Data(i).Name

                        ' The series is named after the row's ValueName, which is the reading's
                        ' Name.
                        Dim s As New DataVisualization.Charting.Series(OnlineDataGrid.Rows(OnlineDataGrid.Rows.Count - 1).Cells("ValueName").Value)
                        s.LegendText = Data(i).Name + " [" + Data(i).Unit + "]"


                        ' The new row's index is passed along, so the series is tied to the grid
                        ' row it was created for.
                        GenerateOnlineSeries(s, Color.FromArgb(rnd.Next(256), rnd.Next(256), rnd.Next(256)), DataVisualization.Charting.AxisType.Primary, OnlineDataGrid.Rows.Count - 1)


                        s.YValueType = DataVisualization.Charting.ChartValueType.Double
                        ' The second Y value of each point carries the sample time as an OLE date,
                        ' which the chart title reads back.
                        s.YValuesPerPoint = 2
                        If Not OnlineChart.Series.Contains(s) Then
                            OnlineChart.Series.Add(s)
                        End If

                    Next

                    ' A black zero line kept out of the legend, whose point count the code below
                    ' holds at the selected time span so the X axis keeps that width even before
                    ' the measured series fill up.
                    Dim Null As New DataVisualization.Charting.Series(My.Resources.NULL)
                    Null.ChartType = DataVisualization.Charting.SeriesChartType.Line
                    Null.BorderWidth = 1
                    Null.XValueType = DataVisualization.Charting.ChartValueType.Time
                    Null.YValueType = DataVisualization.Charting.ChartValueType.Double
                    Null.YValuesPerPoint = 2
                    Null.Color = Color.Black
                    Null.IsVisibleInLegend = False
                    Null.IsValueShownAsLabel = False
                    Null.ToolTip = ""

                    OnlineChart.Series.Add(Null)

                    ' Preselects the second-to-last entry of the time span list.
                    domainTimeList.SelectedIndex = domainTimeList.Items.Count - 2

                    ' The loop is inclusive, so a span of 60 adds 61 points (X 0 to 60). The
                    ' trimming after the value loop cuts this back to 60.
                    For i As Integer = 0 To CInt(domainTimeList.SelectedItem)
                        OnlineChart.Series(My.Resources.NULL).Points.AddXY(i, 0, 0)
                    Next

                End If

                Dim iGridRow As Integer = 0
                For i As Integer = 0 To Data.Length - 1 'alle Werte durchgehen
                    ' The row bound stops writes past the grid if more readings are now Shown than
                    ' rows were created.
                    If Not (iGridRow < OnlineDataGrid.RowCount AndAlso Data(i).Shown) Then Continue For 'alle Werte welche angezeigt werden sollen
                    ' Value arrives as an integer scaled by 10^Deci, e.g. Value 215 with Deci 1
                    ' becomes 21.5 shown as "21.5". A Deci above 4 matches no branch, so the cell
                    ' keeps its previous content.
                    If Data(i).Deci > 0 Then 'wenn digits drinnen sind: auf 10en potenzieren und als string mit passender Anzahl an Nachkommastellen formatieren
                        If Data(i).Deci = 1 Then
                            OnlineDataGrid.Item("ValueValue", iGridRow).Value = (Data(i).Value / 10).ToString("0.0")
                        End If
                        If Data(i).Deci = 2 Then
                            OnlineDataGrid.Item("ValueValue", iGridRow).Value = (Data(i).Value / 100).ToString("0.00")
                        End If
                        If Data(i).Deci = 3 Then
                            OnlineDataGrid.Item("ValueValue", iGridRow).Value = (Data(i).Value / 1000).ToString("0.000")
                        End If
                        If Data(i).Deci = 4 Then
                            OnlineDataGrid.Item("ValueValue", iGridRow).Value = (Data(i).Value / 10000).ToString("0.0000")
                        End If
                    Else 'ansonsten den standdart wert
                        OnlineDataGrid.Item("ValueValue", iGridRow).Value = Data(i).Value
                    End If
                    OnlineDataGrid.Item("ValueUnit", iGridRow).Value = Data(i).Unit

                    ' Applied after formatting, so an invalid reading always shows the EmptyValue
                    ' text regardless of Deci.
                    If Protocol.NotValidValue(Data(i).Value, Data(i).Index) Then OnlineDataGrid.Item("ValueValue", iGridRow).Value = My.Resources.EmptyValue
                    ' The draw checkbox cell is compared with -1, the numeric value of True in
                    ' Visual Basic.
                    If OnlineDataGrid.Rows(iGridRow).Cells("ValueDraw").Value = -1 Then 'wenn Graf gezeichnet werden soll
                        ' Keeps a sliding window: the oldest points are dropped until the count is
                        ' at most the span, then X values are renumbered 0..n-1. With span 60 and
                        ' 61 points, one is removed, X becomes 0..59, and the new point lands at X
                        ' 60.
                        If OnlineChart.Series(iGridRow).Points.Count > domainTimeList.SelectedItem Then 'Löschen Sobald angegebene Zeit überschritten
                            Do While OnlineChart.Series(iGridRow).Points.Count > domainTimeList.SelectedItem
                                OnlineChart.Series(iGridRow).Points.RemoveAt(0)
                                ' Makes the chart recompute its automatic axis ranges after each
                                ' removal.
                                OnlineChart.ResetAutoValues()
                            Loop
                            For j As Integer = 0 To OnlineChart.Series(iGridRow).Points.Count - 1
                                OnlineChart.Series(iGridRow).Points.Item(j).XValue = j
                            Next
                        End If

                        OnlineChart.Series(iGridRow).IsVisibleInLegend = True

                        OnlineChart.Series(iGridRow).LegendText = Data(i).Name + " [" + Data(i).Unit + "]"

                        If Protocol.NotValidValue(Data(i).Value, Data(i).Index) Then
                            ' Invalid readings are plotted as 0 so every sample still occupies one
                            ' X step.
                            OnlineChart.Series(iGridRow).Points.AddXY(OnlineChart.Series(iGridRow).Points.Count, 0.0, Date.Now.ToOADate)
                        Else
                            ' The value is parsed back from the formatted grid text, so the
                            ' plotted number is the Deci-scaled value. Formatting and parsing both
                            ' use the current culture.
                            OnlineChart.Series(iGridRow).Points.AddXY(OnlineChart.Series(iGridRow).Points.Count, Convert.ToSingle(OnlineDataGrid.Item("ValueValue", iGridRow).Value), Date.Now.ToOADate)
                        End If

                        ' The title spans from the oldest point's stored time to now. Every drawn
                        ' series rewrites it, so the last drawn series decides the start time.
                        OnlineChart.Titles(0).Text = My.Resources.From + DateTime.FromOADate(OnlineChart.Series(iGridRow).Points(0).YValues(1)).ToString + My.Resources.UntilString + Date.Now.ToString

                    End If
                    iGridRow += 1
                Next

                ' Trims or pads the zero line to exactly the selected span, e.g. 61 points with
                ' span 60 are cut to 60, and 50 points are padded with 10 zero points.
                If OnlineChart.Series(My.Resources.NULL).Points.Count >= domainTimeList.SelectedItem Then
                    Do While OnlineChart.Series(My.Resources.NULL).Points.Count > domainTimeList.SelectedItem
                        OnlineChart.Series(My.Resources.NULL).Points.RemoveAt(0)
                    Loop
                Else
                    Do While OnlineChart.Series(My.Resources.NULL).Points.Count < domainTimeList.SelectedItem
                        OnlineChart.Series(My.Resources.NULL).Points.AddXY(OnlineChart.Series(My.Resources.NULL).Points.Count, 0, 0)
                    Loop
                End If

                ' When the row read below as HM_SO2 shows "---", the next row (HM_SO2_berechnet)
                ' is forced to "---" too, and likewise for the H2 pair in rows 10 and 11.
                If OnlineDataGrid.RowCount > 11 Then 'HM-Standart hot fix
                    If CStr(OnlineDataGrid.Rows(8).Cells(1).Value) = "---" Then OnlineDataGrid.Rows(9).Cells(1).Value = "---"
                    If CStr(OnlineDataGrid.Rows(10).Cells(1).Value) = "---" Then OnlineDataGrid.Rows(11).Cells(1).Value = "---"
                End If
            End If

            ' From here on, fixed grid row numbers are taken to be specific readings, using column
            ' 1 for the value and column 2 for the unit. Any exception, such as a row index beyond
            ' the grid, ends the method in the empty Catch and leaves all later HM_ fields at
            ' their old values.
            HM_O2_Value = OnlineDataGrid.Rows(0).Cells(1).Value
            HM_O2_Unit = OnlineDataGrid.Rows(0).Cells(2).Value

            ' Reading C3 is stored in tenths, e.g. 210 becomes 21.
            HM_O2_Bezug_Value = Protocol.GetValueByIndex("C3").Value / 10.0
            HM_O2_Bezug_Unit = "%"

            HM_CO_Value = OnlineDataGrid.Rows(1).Cells(1).Value
            HM_CO_Unit = OnlineDataGrid.Rows(1).Cells(2).Value

            HM_CO_berechnet_Value = OnlineDataGrid.Rows(2).Cells(1).Value
            HM_CO_berechnet_Unit = OnlineDataGrid.Rows(2).Cells(2).Value

            HM_NO_Value = OnlineDataGrid.Rows(3).Cells(1).Value
            HM_NO_Unit = OnlineDataGrid.Rows(3).Cells(2).Value

            HM_NO_berechnet_Value = OnlineDataGrid.Rows(4).Cells(1).Value
            HM_NO_berechnet_Unit = OnlineDataGrid.Rows(4).Cells(2).Value

            HM_NO2_Value = OnlineDataGrid.Rows(5).Cells(1).Value
            HM_NO2_Unit = OnlineDataGrid.Rows(5).Cells(2).Value

            HM_NO2_berechnet_Value = OnlineDataGrid.Rows(6).Cells(1).Value
            HM_NO2_berechnet_Unit = OnlineDataGrid.Rows(6).Cells(2).Value

            HM_NOX_berechnet_Value = OnlineDataGrid.Rows(7).Cells(1).Value
            HM_NOX_berechnet_Unit = OnlineDataGrid.Rows(7).Cells(2).Value

            HM_SO2_Value = OnlineDataGrid.Rows(8).Cells(1).Value
            HM_SO2_Unit = OnlineDataGrid.Rows(8).Cells(2).Value

            HM_SO2_berechnet_Value = OnlineDataGrid.Rows(9).Cells(1).Value
            HM_SO2_berechnet_Unit = OnlineDataGrid.Rows(9).Cells(2).Value

            HM_H2_Value = OnlineDataGrid.Rows(10).Cells(1).Value
            HM_H2_Unit = OnlineDataGrid.Rows(10).Cells(2).Value

            HM_H2_berechnet_Value = OnlineDataGrid.Rows(11).Cells(1).Value
            HM_H2_berechnet_Unit = OnlineDataGrid.Rows(11).Cells(2).Value

            HM_SEN6_Value = OnlineDataGrid.Rows(12).Cells(1).Value
            HM_SEN6_Unit = OnlineDataGrid.Rows(12).Cells(2).Value

            HM_SEN6_berechnet_Value = OnlineDataGrid.Rows(13).Cells(1).Value
            HM_SEN6_berechnet_Unit = OnlineDataGrid.Rows(13).Cells(2).Value

            HM_CXHY_Value = OnlineDataGrid.Rows(14).Cells(1).Value
            HM_CXHY_Unit = OnlineDataGrid.Rows(14).Cells(2).Value

            HM_TGAS_Value = OnlineDataGrid.Rows(15).Cells(1).Value
            HM_TGAS_Unit = OnlineDataGrid.Rows(15).Cells(2).Value

            HM_TLUFT_Value = OnlineDataGrid.Rows(16).Cells(1).Value
            HM_TLUFT_Unit = OnlineDataGrid.Rows(16).Cells(2).Value

            ' Unlike the other fields, this one is computed from reading 12 directly, e.g. Value
            ' 853 with Deci 1 gives 85.3.
            HM_TKESSEL_Value = Protocol.GetValueByIndex(12).Value / (10 ^ Protocol.GetValueByIndex(12).Deci)
            HM_TKESSEL_Unit = OnlineDataGrid.Rows(16).Cells(2).Value

            HM_LUFTDRUCK_Value = OnlineDataGrid.Rows(17).Cells(1).Value
            HM_LUFTDRUCK_Unit = OnlineDataGrid.Rows(17).Cells(2).Value

            HM_CO2_Value = OnlineDataGrid.Rows(18).Cells(1).Value
            HM_CO2_Unit = OnlineDataGrid.Rows(18).Cells(2).Value

            HM_LAMBDA_Value = OnlineDataGrid.Rows(19).Cells(1).Value
            HM_LAMBDA_Unit = OnlineDataGrid.Rows(19).Cells(2).Value

            HM_VERLUSTE_Value = OnlineDataGrid.Rows(20).Cells(1).Value
            HM_VERLUSTE_Unit = OnlineDataGrid.Rows(20).Cells(2).Value

            HM_ETA_Value = OnlineDataGrid.Rows(21).Cells(1).Value
            HM_ETA_Unit = OnlineDataGrid.Rows(21).Cells(2).Value

            HM_TAUPUNKT_Value = OnlineDataGrid.Rows(22).Cells(1).Value
            HM_TAUPUNKT_Unit = OnlineDataGrid.Rows(22).Cells(2).Value

            HM_ZUG_Value = OnlineDataGrid.Rows(23).Cells(1).Value
            HM_ZUG_Unit = OnlineDataGrid.Rows(23).Cells(2).Value

            HM_VGAS_Value = OnlineDataGrid.Rows(24).Cells(1).Value
            HM_VGAS_Unit = OnlineDataGrid.Rows(24).Cells(2).Value

            HM_ANALOG1_Value = OnlineDataGrid.Rows(25).Cells(1).Value
            HM_ANALOG1_Unit = OnlineDataGrid.Rows(25).Cells(2).Value

            HM_ANALOG2_Value = OnlineDataGrid.Rows(26).Cells(1).Value
            HM_ANALOG2_Unit = OnlineDataGrid.Rows(26).Cells(2).Value

            ' Reading C4 is a unit code from 0 to 5 that selects the reference unit text. Any
            ' other code leaves the text empty.
            Dim Bezugseinheit As Integer = Protocol.GetValueByIndex("C4").Value
            HM_EINHEIT1_INDEX_VALUE = Bezugseinheit.ToString

            HM_BEZUGSEINHEIT_VALUE = String.Empty
            If Bezugseinheit = 0 Then
                HM_BEZUGSEINHEIT_VALUE = "ppm"
            End If
            If Bezugseinheit = 1 Then
                HM_BEZUGSEINHEIT_VALUE = My.Resources.MgM3
            End If
            If Bezugseinheit = 2 Then
                HM_BEZUGSEINHEIT_VALUE = "mg/kWh"
            End If
            If Bezugseinheit = 3 Then
                HM_BEZUGSEINHEIT_VALUE = "mg/MJ"
            End If
            If Bezugseinheit = 4 Then
                HM_BEZUGSEINHEIT_VALUE = "ppm/N"
            End If
            If Bezugseinheit = 5 Then
                HM_BEZUGSEINHEIT_VALUE = My.Resources.MgM3String
            End If

            HM_NORMIERT_VALUE = String.Empty
            ' Codes 4 and 5 are the normalized units and get the "N" marker.
            If Bezugseinheit >= 4 Then
                HM_NORMIERT_VALUE = "N"
            End If

            ' The O2 reference value is kept only for the normalized codes and cleared for codes 0
            ' to 3.
            If Bezugseinheit < 4 Then
                HM_O2_Bezug_Value = String.Empty
            End If

            ' The serial number is taken from the protocol, not from the grid.
            HM_SERIENNNUMMER_VALUE = Protocol.Serialnumber.ToString

        Catch ex As Exception

        End Try
    End Sub


    ''' <summary>
    ''' Walks every grid row and keeps one label per row whose ValueBigDisplay cell is checked.
    ''' lblBigDisplays(n) is Nothing exactly when row n has no label in the panel.
    ''' </summary>
    Private Sub DisplayValuesInBigdisplay(Data As J2KProtocol.DataStructure()) 'Online Panel Grossanzeige

        If Data Is Nothing Then Exit Sub

        For iGridRow As Integer = 0 To OnlineDataGrid.RowCount - 1
            ' The big-display checkbox cell is compared with -1, as the draw cell is above.
            If OnlineDataGrid.Rows(iGridRow).Cells("ValueBigDisplay").Value = -1 Then
                ' The label is created only once, so checked rows are skipped on later calls.
                If lblBigDisplays(iGridRow) Is Nothing Then
                    lblBigDisplays(iGridRow) = New Label
                    lblBigDisplays(iGridRow).Dock = DockStyle.Fill
                    lblBigDisplays(iGridRow).AutoSize = False
                    ' This name is the only way the removal branch finds the label again, so it
                    ' must be "lbl" plus the row's ValueName.
                    lblBigDisplays(iGridRow).Name = "lbl" & OnlineDataGrid.Rows(iGridRow).Cells("ValueName").Value
                    lblBigDisplays(iGridRow).TabIndex = 1
                    ' The Tag carries the grid row index for any code that reads the label.
                    lblBigDisplays(iGridRow).Tag = iGridRow
                    lblBigDisplays(iGridRow).BorderStyle = BorderStyle.Fixed3D
                    lblBigDisplays(iGridRow).BackColor = Color.White
                    lblBigDisplays(iGridRow).ForeColor = Color.Red
                    lblBigDisplays(iGridRow).TextAlign = ContentAlignment.TopCenter
                    lblBigDisplays(iGridRow).Enabled = True
                    lblBigDisplays(iGridRow).Visible = True
                    ' Painting of the label is handed to OnlinePanel_Paint.
                    AddHandler lblBigDisplays(iGridRow).Paint, AddressOf OnlinePanel_Paint

                    ' Each label adds one percent column, and removal takes the last column style
                    ' away again, so the column styles stay equal in number to the labels.
                    OnlinePanel.ColumnStyles.Add(New ColumnStyle(SizeType.Percent, 100))
                    OnlinePanel.Controls.Add(lblBigDisplays(iGridRow)) 'Liste mit Grossanzeigen updaten
                    ' Removing before adding keeps the label name in the settings collection only
                    ' once, even if it was already stored.
                    My.Settings.BigDisplaySettings.Remove(lblBigDisplays(iGridRow).Name)
                    My.Settings.BigDisplaySettings.Add(lblBigDisplays(iGridRow).Name)
                    ' A row is added when the 4th, 7th, 10th… label arrives, i.e. the panel gets
                    ' one more row per three labels beyond the first three.
                    If (OnlinePanel.Controls.Count > 3 AndAlso OnlinePanel.Controls.Count Mod 3 = 1) Then 'Anzahl hinzugefügter Row oder Column in Panel anpassen
                        OnlinePanel.RowStyles.Add(New RowStyle(SizeType.Percent, 100))
                        OnlinePanel.RowCount += 1
                    End If
                End If
            Else
                ' An unchecked row removes its label if the panel holds one with the matching
                ' name.
                If OnlinePanel.Controls.Count > 0 Then 'Grossanzeigen als Label mit Datagrid Updaten
                    For j As Integer = 0 To OnlinePanel.Controls.Count - 1
                        If OnlinePanel.Controls(j).Name = "lbl" & OnlineDataGrid.Rows(iGridRow).Cells("ValueName").Value Then
                            ' Checked before the label is removed, so it mirrors the add rule.
                            ' Removing the 4th label (count 4) drops the row that its arrival
                            ' created.
                            If (OnlinePanel.Controls.Count > 3 AndAlso OnlinePanel.Controls.Count Mod 3 = 1) Then 'Anzahl entfernte Rows und Columns in Panel anpassen waehrend Runtime
                                OnlinePanel.RowCount -= 1
                                OnlinePanel.RowStyles.RemoveAt(OnlinePanel.RowStyles.Count - 1)
                            End If
                            My.Settings.BigDisplaySettings.Remove(OnlinePanel.Controls(j).Name)
                            Dim lbl As Control = OnlinePanel.Controls(j)
                            ' The label is taken out of the panel before it is disposed, and the
                            ' slot is set back to Nothing so that re-checking the row creates a
                            ' fresh label.
                            OnlinePanel.Controls.RemoveAt(j)
                            lbl.Dispose()
                            OnlinePanel.ColumnStyles.RemoveAt(OnlinePanel.ColumnStyles.Count - 1)
                            lblBigDisplays(iGridRow) = Nothing
                            ' Stops at the first match, since at most one label carries this name.
                            Exit For
                        End If
                    Next
                End If
            End If
        Next

    End Sub

    Public Sub BigDisplayMouseMoveHandler(sender As Windows.Forms.Label, e As System.Windows.Forms.MouseEventArgs)

    End Sub

End Class
