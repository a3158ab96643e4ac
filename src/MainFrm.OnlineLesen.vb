' Reads a fixed set of instrument values on a background worker, attaches the device-reported unit
' to some of them, then refreshes the online grid, chart, big-display tiles and buttons.
' ReadData's DoWork handler fills Protocol's last-read values and OnlineBrennstoff.
' RunWorkerCompleted consumes those values, restores the saved chart and big-display checkmarks,
' invalidates every OnlinePanel tile and restarts SekundenTimer unless paused. Grid checkbox
' clicks edit the same settings collections that the completed handler reads back. When the
' connection is found closed, the handlers close the protocol and reset the UI to the disconnected
' state.
Imports System.ComponentModel
Imports System.Globalization
Imports System.Threading
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.SqlServerCe
Imports Microsoft.Reporting.WinForms
Imports System.Management
Imports System.Drawing.Printing
Imports System.Data.OleDb
Imports System.Linq
Imports System.Xml.Linq
Imports System.Globalization.CultureInfo

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Grid whose rows are read by name through the ValueName, ValueValue, ValueUnit, ValueDraw and
    ''' ValueBigDisplay cells; a tile's Tag indexes into these rows.
    ''' </summary>
    Public WithEvents OnlineDataGrid As System.Windows.Forms.DataGridView

    ''' <summary>
    ''' Runs on the worker thread and touches no controls, only Protocol and form fields. The UI
    ''' culture is set first so the My.Resources unit texts below resolve in the configured language
    ''' on this thread.
    ''' </summary>
    Private Sub ReadData_DoWorkBack1(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles ReadData.DoWork
        ' Read all data here
        System.Threading.Thread.CurrentThread.CurrentUICulture = New System.Globalization.CultureInfo(My.MySettings.Default.Sprache)
        ' IsOpen is the form's own flag; after the completed handler clears it on disconnect, any
        ' later run only closes the protocol.
        If IsOpen Then
            Dim UnitValue As Short
            Dim EinheitString As String = "ppm"
            Dim ValueFaktor As Short
            Dim WerteAlsStringReihenfolge() As J2KProtocol.DataStructure
            ' Fixed read order; values are appended to the last-read list in this order, so
            ' reordering codes changes the order handed to the displays. C3 and C4 are also read
            ' back below as factor and unit selector.
            Dim WerteReihenfolge() As String = {"03", "04", "21", "05", "28", "06", "29", "4E", "07", "2A", "2F", "4F", "30", "50", "08", "0B", "0A", "4D", "0F", "0D", "3D", "0E", "4C", "09", "2E", "0C", "24", "27", "C3", "C4", "49", "4A"}
            ReDim WerteAlsStringReihenfolge(WerteReihenfolge.Length)

            ' Each fetched structure is passed straight to AddLastReadValue, one per code, in
            ' array order.
            For i As Int16 = 0 To WerteReihenfolge.Length - 1
                WerteAlsStringReihenfolge(i) = Protocol.GetValue(WerteReihenfolge(i))
                Protocol.AddLastReadValue(WerteAlsStringReihenfolge(i))
            Next
            ' Kept in a field because only the completed handler may write it to
            ' LblOnlineBrennstoff.
            OnlineBrennstoff = Protocol.GetStringValue("B5")

            UnitValue = 0 ' ppm
            ValueFaktor = 0

            ' The factor is shown divided by 10, so it is stored in tenths.
            ValueFaktor = Protocol.GetValueByIndex("C3").Value

            UnitValue = Protocol.GetValueByIndex("C4").Value

            ' Worked example: C4 = 4 and C3 = 30 give "ppm/N 3%"; C4 = 5 and C3 = 105 give the
            ' resource text plus "10.5%", with the decimal separator of the thread's current
            ' culture. Any selector outside 0 to 5 keeps the "ppm" default.
            If UnitValue = 0 Then
                EinheitString = "ppm"
            End If

            If UnitValue = 1 Then
                ' mg/m3
                EinheitString = My.Resources.MgM3
            End If

            If UnitValue = 2 Then
                'mg/kw/h
                EinheitString = My.Resources.MgKwh0
            End If

            If UnitValue = 3 Then
                'mg/MJ
                EinheitString = "mg/MJ"
            End If

            If UnitValue = 4 Then
                'ppm/N
                EinheitString = "ppm/N " & (ValueFaktor / 10).ToString & "%"
            End If

            If UnitValue = 5 Then
                'mg/m3N
                EinheitString = My.Resources.MgM3String & (ValueFaktor / 10).ToString & "%"
            End If

            ' Only these seven codes take the device-selected unit.
            Protocol.SetLastReadValueBy("21", EinheitString)
            Protocol.SetLastReadValueBy("28", EinheitString)
            Protocol.SetLastReadValueBy("29", EinheitString)
            Protocol.SetLastReadValueBy("2A", EinheitString)
            Protocol.SetLastReadValueBy("4E", EinheitString)
            Protocol.SetLastReadValueBy("4F", EinheitString)
            Protocol.SetLastReadValueBy("50", EinheitString)
        Else
            ' close protocol
            Protocol.CloseConnection()
        End If
    End Sub

    Private Sub ReadData_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs)

    End Sub

    ''' <summary>
    ''' Runs on the thread that started the worker. It tests Protocol.IsOpen rather than the form
    ''' flag, so a connection lost during the read is handled here.
    ''' </summary>
    Private Sub ReadData_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles ReadData.RunWorkerCompleted
        If Protocol.IsOpen Then
            ReadyRead = True
            btnClear.Enabled = False
            LblOnlineBrennstoff.Text = OnlineBrennstoff
            ' Update chart
            ' Online data:
            If ChkMedian.Checked = False Then
                ' Skipped while ChkMedian is checked; then DisplayTime is also left unchanged.
                DisplayValuesInGraph(Protocol.LastReadValues)
                DisplayValuesInBigdisplay(Protocol.LastReadValues)
                DisplayTime = Now
            End If

            ' Each saved name checks every row with that ValueName. These loops only ever set
            ' True, so unchecking comes solely from the click handler.
            If My.MySettings.Default.BigDisplaySettings IsNot Nothing Then
                For i = 0 To My.MySettings.Default.BigDisplaySettings.Count - 1
                    For k = 0 To OnlineDataGrid.Rows.Count - 1
                        If My.MySettings.Default.BigDisplaySettings(i) = OnlineDataGrid.Rows(k).Cells("ValueName").Value Then
                            OnlineDataGrid.Rows(k).Cells("ValueBigDisplay").Value = True
                        End If
                    Next
                Next
            End If

            If My.MySettings.Default.ChartValueSettings IsNot Nothing Then
                For i = 0 To My.MySettings.Default.ChartValueSettings.Count - 1
                    For k = 0 To OnlineDataGrid.Rows.Count - 1
                        If My.MySettings.Default.ChartValueSettings(i) = OnlineDataGrid("ValueName", k).Value Then
                            OnlineDataGrid.Rows(k).Cells("ValueDraw").Value = True
                        End If
                    Next
                Next
            End If
            btnVerbinden.Enabled = True
            ButtonPunktPdfExport.Enabled = True
        Else
            ' Disconnected path: controls return to the connect state, and clearing IsOpen makes
            ' any further DoWork run take its close-only branch.
            ButtonPunktPdfExport.Enabled = False
            btnVerbinden.Text = My.Resources.Connect
            EnableTCPIPSettings(True)
            ToolStripStatusLabel1.Text = My.Resources.Disconnected
            btnClear.Enabled = True
            btnVerbinden.Enabled = True
            IsOpen = False
            Protocol.CloseConnection()
            MessageBox.Show(My.Resources.Disconnected, My.Resources.Disconnected, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If

        ' Invalidating each tile raises its Paint, which redraws it from the freshly updated grid
        ' row.
        For i = 0 To OnlinePanel.Controls.Count - 1
            OnlinePanel.Controls(i).Invalidate()
        Next

        If Not IsPause Then
            StartTimer()
        End If

    End Sub

    ''' <summary>
    ''' Public and guarded again by IsPause, so callers need not check it. The last-read values are
    ''' reset before the 250 ms timer starts.
    ''' </summary>
    Public Sub StartTimer()
        If Not IsPause Then
            Protocol.ResetLastReadValue()
            SekundenTimer.Interval = 250
            SekundenTimer.Start()
        End If
    End Sub

    ''' <summary>
    ''' Columns 3 and 4 must be the draw and big-display checkboxes. The cell value is flipped in
    ''' code, then mirrored into My.Settings, which is the same MySettings.Default object the
    ''' completed handler reads.
    ''' </summary>
    Private Sub OnlineDataGrid_CellContentClick(sender As System.Object, e As System.Windows.Forms.DataGridViewCellEventArgs)
        If e.RowIndex >= 0 Then
            If e.ColumnIndex = 3 Then
                ' Draw
                OnlineDataGrid.Rows(e.RowIndex).Cells("ValueDraw").Value = Not OnlineDataGrid.Rows(e.RowIndex).Cells("ValueDraw").Value
                If Not OnlineDataGrid.Rows(e.RowIndex).Cells("ValueDraw").Value = True Then
                    ' Chart series are indexed by grid row, so series i must belong to row i.
                    If Me.OnlineChart.Series(e.RowIndex).Points.Count > 0 Then
                        Me.OnlineChart.Series(e.RowIndex).IsVisibleInLegend = False
                        Me.OnlineChart.Series(e.RowIndex).Points.Clear()
                    End If
                    My.Settings.ChartValueSettings.Remove(OnlineDataGrid("ValueName", e.RowIndex).Value)
                Else
                    ' While paused, ClearOnlinechart is not called, so the current plot stays when
                    ' a series is switched on.
                    If Not IsPause Then
                        ClearOnlinechart()
                    End If
                    My.Settings.ChartValueSettings.Add(OnlineDataGrid("ValueName", e.RowIndex).Value)
                End If
            End If
            If e.ColumnIndex = 4 Then
                ' BigDisplay
                OnlineDataGrid.Rows(e.RowIndex).Cells("ValueBigDisplay").Value = Not OnlineDataGrid.Rows(e.RowIndex).Cells("ValueBigDisplay").Value
                If Not OnlineDataGrid.Rows(e.RowIndex).Cells("ValueBigDisplay").Value = True Then
                    My.Settings.BigDisplaySettings.Remove(OnlineDataGrid("ValueName", e.RowIndex).Value)
                Else
                    My.Settings.BigDisplaySettings.Add(OnlineDataGrid("ValueName", e.RowIndex).Value)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hiding the menu also removes the window border; showing it restores a sizable border.
    ''' </summary>
    Private Sub chkDisplayMenu_CheckedChanged(sender As System.Object, e As System.EventArgs) Handles chkDisplayMenu.CheckedChanged
        MainProgramMenuStrip.Visible = chkDisplayMenu.Checked
        If Not chkDisplayMenu.Checked Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.None
        End If
        If chkDisplayMenu.Checked Then
            Me.FormBorderStyle = Windows.Forms.FormBorderStyle.Sizable
        End If
    End Sub

    ''' <summary>
    ''' Reachable only when enabled; successful reads disable the button and a disconnect re-enables
    ''' it.
    ''' </summary>
    Private Sub btnClear_Click(sender As System.Object, e As System.EventArgs)
        OnlineDataGrid.Rows.Clear()
        OnlineChart.Series.Clear()
        LblOnlineBrennstoff.Text = ""
    End Sub

    ''' <summary>
    ''' Paints one big-display tile. Sender is late-bound: it must expose ClientSize, Text and a Tag
    ''' holding a valid OnlineDataGrid row index.
    ''' </summary>
    Private Sub OnlinePanel_Paint(sender As System.Object, e As System.Windows.Forms.PaintEventArgs)
        ' The container itself is skipped; only its child tiles are painted.
        If sender.GetType.FullName = "System.Windows.Forms.FlowLayoutPanel" Then Exit Sub
        If Not Protocol.IsOpen Then Exit Sub
        Dim MyClockHandler = New clsDigitalClock(e.Graphics)
        Dim height As Integer = sender.ClientSize.Height
        Dim width As Integer = sender.ClientSize.Width
        Dim ValueFont As Font
        Dim IndexFont As Font
        Dim NameFont As Font
        Dim fontHeight As Integer
        Dim ndx = sender.Tag
        With OnlineDataGrid
            Dim Text As String = .Rows(ndx).Cells("ValueName").Value
            Dim Value As String = .Rows(ndx).Cells("ValueValue").Value
            Dim Unit As String = .Rows(ndx).Cells("ValueUnit").Value
            sender.Text = ""

            MyClockHandler.DrawRoundedRectangle(sender.ClientSize)
            ' In VB, a string compared with Nothing is also equal when it is empty, so both a
            ' missing and an empty value show "0".
            If Value = Nothing Then
                Value = "0"
            End If

            ' The value font takes a third of the smaller side. A 300x120 tile gives 40 px; a
            ' 90x120 tile gives 30 px. Integer assignment rounds the Double.
            fontHeight = height / 3
            If width < height Then
                fontHeight = width / 3
            End If

            ValueFont = New Font(Me.Font.FontFamily, fontHeight, FontStyle.Regular, GraphicsUnit.Pixel)


            Dim textSize = MyClockHandler.MeasureString(Value, ValueFont)
            ' Right-aligns the value with a 10% margin. For width 200 and text width 80, x = 200 -
            ' 20 - 80 = 100.
            Dim x As Integer = width - width / 10 - textSize.Width
            Dim y As Integer = height / 10

            Dim shownText As String = Value
            MyClockHandler.DrawSegmentString(shownText, ValueFont, Brushes.Red, x, y)

            shownText = Text & " " & Unit
            fontHeight = height / 8
            NameFont = New Font(Me.Font.FontFamily, fontHeight, FontStyle.Regular, GraphicsUnit.Pixel)

            textSize = e.Graphics.MeasureString(shownText, NameFont)
            x = width / 2 - (textSize.Width / 2)
            ' Places the name line near the bottom. For height 90, y = 90 - 20 = 70.
            y = height - height / 4.5
            e.Graphics.DrawString(shownText, NameFont, Brushes.White, x, y)


            ' The row index is drawn small in the top-left corner.
            shownText = ndx.ToString

            fontHeight = height / 12
            IndexFont = New Font(Me.Font.FontFamily, fontHeight, FontStyle.Regular, GraphicsUnit.Pixel)

            textSize = e.Graphics.MeasureString(shownText, IndexFont)
            x = width / 20
            y = height / 30
            e.Graphics.DrawString(shownText, IndexFont, Brushes.Gray, x, y)
            ' The fonts are created on every paint, so they are disposed here.
            ValueFont.Dispose()
            IndexFont.Dispose()
            NameFont.Dispose()
        End With
    End Sub
End Class
