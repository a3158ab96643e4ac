Imports System.Net
Imports System.Net.Sockets
Imports DAS51
Imports Res = DAS51.My.Resources

''' <summary>The online jobs against the J2KN stand-in (stubs/J2KNAnalyzer), over TCP and over socat's pseudo-terminal.</summary>
Public Class AnalyzerTests
    Implements IDisposable

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own folder for the readings
    ''' file and the socat link, and Dispose deletes it.
    ''' </summary>
    Private ReadOnly Dir As String = App.NeuerOrdner()
    Private ReadOnly Readings As String = Path.Combine(Dir, "readings.txt")
    ''' <summary>
    ''' These are the analyzer and socat processes; Dispose kills any that are still running, so
    ''' that a failed test leaves none listening.
    ''' </summary>
    Private ReadOnly Processes As New List(Of Process)
    Private ReadOnly F As MainFrm = App.Main()
    Private ReadOnly Settings As DAS51.My.MySettings = DAS51.My.MySettings.Default

    Public Sub New()
        ' Row 1 ("04=---") tests the invalid reading, which the analyzer answers as 32767 with 0
        ' decimals. "0B=156.25" comes back as 15625 with 2 decimals and must show again as 156.25.
        WriteReadings("20.9", "SN=4711", "04=---", "21=12", "C3=30", "C4=5", "0B=156.25", "B5=Heizöl EL")
        ' The settings object is shared by all tests, so ticked chart and big-display values are
        ' cleared here and no earlier test can add series or tiles.
        App.UI(Sub()
                   Settings.ChartValueSettings.Clear()
                   Settings.BigDisplaySettings.Clear()
               End Sub)
    End Sub

    ''' <summary>
    ''' The O2 value always goes first, as code 03. The analyzer reads this file again on each
    ''' request, so rewriting it changes the next answers while the connection is open.
    ''' </summary>
    Private Sub WriteReadings(o2 As String, ParamArray more As String())
        File.WriteAllLines(Readings, {"03=" & o2}.Concat(more))
    End Sub

    Private Function Start(file As String, args As String) As Process
        Dim p = Process.Start(New ProcessStartInfo(file, args) With {.UseShellExecute = False})
        Processes.Add(p)
        Return p
    End Function

    ''' <summary>
    ''' The port is returned unchanged so that it can be built straight into the socat arguments.
    ''' </summary>
    Private Function StartAnalyzer(port As Integer) As Integer
        Processes.Add(App.Analyzer(Readings, port))
        Return port
    End Function

    ''' <summary>
    ''' Binding to port 0 lets the system choose an unused port, which is read back before the
    ''' listener is stopped.
    ''' </summary>
    Private Shared Function FreePort() As Integer
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        FreePort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
    End Function

    ''' <summary>
    ''' The wait is for an open protocol and more than 20 grid rows, which means the first full
    ''' round of readings has arrived and cell asserts can run.
    ''' </summary>
    Private Sub ConnectTcp()
        StartAnalyzer(4000)
        App.Verbinde()
        App.WaitFor(Function() F.Protocol.IsOpen AndAlso F.OnlineDataGrid.RowCount > 20)
    End Sub

    ''' <summary>
    ''' Expected texts are read from the application's resources on the UI thread, so the asserts
    ''' follow its language and don't depend on fixed strings.
    ''' </summary>
    Private Shared Function T(name As String) As String
        Return App.UI(Function() Res.ResourceManager.GetString(name))
    End Function

    Private Function Cell(row As Integer, column As String) As String
        Return App.UI(Function() CStr(F.OnlineDataGrid(column, row).Value))
    End Function

    <Fact>
    Public Sub TcpReadingsFollowTheFileAndDisconnect()
        ConnectTcp()
        Assert.Equal(T("ConnectedOn"), App.UI(Function() F.ToolStripStatusLabel1.Text))
        Assert.Equal(T("SerialNumberString") & "4711", App.UI(Function() F.lblSetup.Text))
        Assert.False(App.UI(Function() F.chkNetworkConnection.Enabled))
        Assert.Equal({"20.9", "%"}, {Cell(0, "ValueValue"), Cell(0, "ValueUnit")})
        Assert.Equal(T("EmptyValue"), Cell(1, "ValueValue"))
        ' The unit of row 2 ends with the reference O2 of 3 %, the same value that
        ' HM_O2_Bezug_Value must report below.
        Assert.Equal({"12", T("MgM3String") & (3).ToString & "%"}, {Cell(2, "ValueValue"), Cell(2, "ValueUnit")})
        ' The comma is replaced because the grid may format 156.25 with a decimal comma, depending
        ' on culture.
        Assert.Equal("156.25", Cell(15, "ValueValue").Replace(",", "."))
        Assert.Equal("Heizöl EL", App.UI(Function() F.LblOnlineBrennstoff.Text))
        Assert.Equal("3", App.UI(Function() F.HM_O2_Bezug_Value))

        ' The new file holds only O2 and the serial number. The wait passes once the next poll
        ' shows 18.5, which proves that readings are not cached.
        WriteReadings("18.5", "SN=4711")
        App.WaitFor(Function() CStr(F.OnlineDataGrid("ValueValue", 0).Value) = "18.5")

        Trenne()
        Assert.False(App.UI(Function() F.Protocol.IsOpen))
        Assert.Equal(T("Connect"), App.UI(Function() F.btnVerbinden.Text))
        Assert.True(App.UI(Function() F.chkNetworkConnection.Enabled))
        ' Once disconnected, Clear must empty the grid completely.
        Klick(F.btnClear)
        Assert.Equal(0, App.UI(Function() F.OnlineDataGrid.RowCount))
    End Sub

    <Fact>
    Public Sub SerialPortConnectsAsStoredPort()
        Dim tty = Path.Combine(Dir, "tty")
        ' socat opens a pseudo-terminal linked at tty and forwards it to the analyzer's TCP port,
        ' so the application sees a serial device.
        Start("socat", "pty,link=" & tty & ",raw,echo=0 tcp:127.0.0.1:" & StartAnalyzer(FreePort()))
        ' socat creates the link only after it has started, so the serial connect must wait until
        ' the file exists.
        App.WaitFor(Function() File.Exists(tty))
        App.UI(Sub()
                   F.chkNetworkConnection.Checked = False
                   Settings.MessgeraetCOM = tty
                   Settings.MessgeraetBaudRate = "9600"
                   Klick(F.btnVerbinden)
               End Sub)
        App.WaitFor(Function() F.OnlineDataGrid.RowCount > 20)
        Assert.Equal(T("ConnectedOn") & tty & T("WithString") & "9600" & T("Baud"), App.UI(Function() F.ToolStripStatusLabel1.Text))
        Assert.Equal(T("SerialNumberString") & "4711", App.UI(Function() F.lblSetup.Text))
        Assert.Equal("20.9", Cell(0, "ValueValue"))
        Trenne()
    End Sub

    <Fact>
    Public Sub NoStoredPortSaysNoCOM()
        Dim texts = App.Answering(Sub()
                                      F.chkNetworkConnection.Checked = False
                                      Settings.MessgeraetCOM = ""
                                      Klick(F.btnVerbinden)
                                  End Sub, "OK")
        Assert.Equal({T("NoCOM")}, texts)
        Assert.False(App.UI(Function() F.Protocol.IsOpen))
    End Sub

    <Fact>
    Public Sub ScanWithoutDeviceEndsNotConnectedAndCancels()
        App.UI(Sub()
                   F.chkNetworkConnection.Checked = False
                   ' A path that doesn't exist stands for a stored port with no device behind it,
                   ' which makes the connect fall back to its scan.
                   Settings.MessgeraetCOM = Path.Combine(Dir, "none")
               End Sub)
        ' The click is posted with BeginInvoke and not run through App.UI, so this thread stays
        ' free to find and cancel the progress form while the click is still running.
        Dim scan = F.BeginInvoke(New Action(Sub() Klick(F.btnVerbinden)))
        Dim progress = Function() Application.OpenForms.OfType(Of FortschrittFrm)().FirstOrDefault()
        ' The scan may finish before any progress form appears, so either condition ends the wait,
        ' and the cancel click below is skipped when no form exists.
        App.WaitFor(Function() scan.IsCompleted OrElse progress() IsNot Nothing, 30)
        App.UI(Sub() progress()?.Button.PerformClick())
        App.WaitFor(Function() scan.IsCompleted, 30)
        Assert.Equal(T("NotConnected"), App.UI(Function() F.ToolStripStatusLabel1.Text))
        Assert.Null(App.UI(progress))
        Assert.False(App.UI(Function() F.Protocol.IsOpen))
    End Sub

    <Fact>
    Public Sub TickedValuesDrawInChartAndBigDisplayPauseAndContinue()
        Dim o2 = T("O2")
        App.UI(Sub()
                   Settings.ChartValueSettings.Add(o2)
                   Settings.BigDisplaySettings.Add(o2)
               End Sub)
        ConnectTcp()
        ' Six points show that the chart keeps sampling, not just that one reading was drawn.
        App.WaitFor(Function() F.OnlineChart.Series(0).Points.Count >= 6)
        App.WaitFor(Function() F.OnlinePanel.Controls.Count = 1)
        Dim tile = App.UI(Function()
                              Dim lbl = F.OnlinePanel.Controls(0)
                              Dim bmp As New Bitmap(lbl.Width, lbl.Height)
                              lbl.DrawToBitmap(bmp, New Rectangle(Point.Empty, lbl.Size))
                              Return bmp
                          End Function)
        Assert.Equal("lbl" & o2, App.UI(Function() F.OnlinePanel.Controls(0).Name))
        ' The test passes if at least one pixel of the rendered tile is strongly red (R over 200,
        ' G and B under 50).
        Assert.Contains(Enumerable.Range(0, tile.Width).SelectMany(Function(x) Enumerable.Range(0, tile.Height).Select(Function(y) tile.GetPixel(x, y))),
                        Function(c) c.R > 200 AndAlso c.G < 50 AndAlso c.B < 50)

        ' The first click pauses the display. The point count is taken after one 500 ms wait and
        ' must be the same after a second one, which shows that drawing has stopped.
        Klick(F.btnBreak)
        Threading.Thread.Sleep(500)
        Dim count = App.UI(Function() F.OnlineChart.Series(0).Points.Count)
        Threading.Thread.Sleep(500)
        Assert.Equal(count, App.UI(Function() F.OnlineChart.Series(0).Points.Count))
        Assert.Equal(T("ContinueString"), App.UI(Function() F.btnBreak.Text))

        ' A second click asks whether to clear the online display; answering OK must drop points
        ' and restart sampling, which the wait for two new points checks.
        Assert.Equal({T("ClearOnlinedisplayQuestion")}, App.Answering(Sub() Klick(F.btnBreak), "OK"))
        Assert.True(App.UI(Function() F.OnlineChart.Series(0).Points.Count) < count)
        App.WaitFor(Function() F.OnlineChart.Series(0).Points.Count >= 2)
        Trenne()
    End Sub

    <Fact>
    Public Sub MessgeraetDialogKeepsItsChoices()
        ' The first dialog stores DEMO, a port and a baud rate; the second one is cancelled after
        ' its shown values are read, so it proves that the stored choices are loaded back in.
        App.Answering(Sub() F.MessgerätToolStripMenuItem.PerformClick(),
                      New Action(Of Form)(Sub(d)
                                              Dim m = CType(d, MessgeraetFrm)
                                              m.cmbMessgeraet.SelectedItem = Res.DEMO
                                              m.cmbPort.Text = "/dev/ttyJ2K9"
                                              m.cmbBaudrate.SelectedItem = "19200"
                                              m.OK_Button.PerformClick()
                                          End Sub))
        Assert.Equal({T("DEMO"), T("DEMO"), "/dev/ttyJ2K9", "19200"},
                     App.UI(Function() {Settings.Messgeraet, GlobalModule.MessgeraetName, Settings.MessgeraetCOM, Settings.MessgeraetBaudRate}))
        Dim shown As String() = Nothing
        App.Answering(Sub() F.MessgerätToolStripMenuItem.PerformClick(),
                      New Action(Of Form)(Sub(d)
                                              Dim m = CType(d, MessgeraetFrm)
                                              shown = {m.cmbMessgeraet.Text, m.cmbPort.Text, m.cmbBaudrate.Text}
                                              m.Cancel_Button.PerformClick()
                                          End Sub))
        Assert.Equal({T("DEMO"), "/dev/ttyJ2K9", "19200"}, shown)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Try
            ' The Finally part still kills the processes and deletes the folder when disconnecting
            ' fails.
            If App.UI(Function() F.Protocol.IsOpen) Then Trenne()
        Finally
            For Each p In Processes
                If Not p.HasExited Then p.Kill()
            Next
            Directory.Delete(Dir, True)
        End Try
    End Sub
End Class
