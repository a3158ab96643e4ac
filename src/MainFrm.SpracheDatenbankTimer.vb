' Holds the main form's language switching, XML storage of the measurement dataset and several
' grid and button handlers, plus a periodic timer built on the Windows multimedia timer. A
' language change saves the dataset, tab indices, grid settings and binding positions. It then
' clears the form and rebuilds it under the new UI culture, and reruns its load handler. The timer
' never arms a periodic native timer. Each one-shot callback works out the delay to the next
' multiple of the interval counted from Start, arms a new one-shot, and then passes a
' MediaTimerTickEventArgs to either the constructor's callback or the Tick event.
Imports System.Data.SqlServerCe
Imports System.IO.Ports
Imports System.ComponentModel
Imports System.Globalization
Imports System.IO
Imports System.Math
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    Dim IsOpen As Boolean = False
    Dim chkMessdata(200) As CheckBox
    Public Protocol As New J2KProtocol
    ''' <summary>
    ''' ChangeLanguage sets every entry to Nothing before the controls are cleared and rebuilt.
    ''' </summary>
    Dim lblBigDisplays(100) As Label
    Dim MouseX As Integer = 0
    Dim MouseY As Integer = 0
    Public ReadyRead As Boolean = False
    Dim MaxMedianA = 5
    Dim MedianA As New ArrayList
    Dim TimeMedian As Date = Date.Now
    Dim DisplayTime As Date = Date.Now
    Public OnlineBrennstoff As String = ""
    Public WantsToRead = False
    ''' <summary>
    ''' Ensures the mixed-selection warning is shown once per selection. SelectionWarningCount holds
    ''' the selection size at the moment of warning, and 0 means no warning is pending.
    ''' </summary>
    Dim ShowedSelectionWarning As Boolean = False
    Dim SelectionWarningCount As Integer = 0

    'Neue Funktionen 2015
    Dim IsPause As Boolean = False

    ''' <summary>
    ''' Handles both added and removed rows. The point-measurement PDF export is disabled, and the
    ''' warning shown once, only when more than one measurement is selected and the data list holds
    ''' more than one row.
    ''' </summary>
    Private Sub MessdatenDataGridView_RowsAdded(sender As System.Object, e As System.EventArgs) Handles MessdatenDataGridView.RowsAdded, MessdatenDataGridView.RowsRemoved
        If MessungenDataGridView.SelectedRows.Count > 1 Then
            If MessdatenBindingSource.Count > 1 Then
                Me.ButtonPdfExportPunktMessungen.Enabled = False
                If Not ShowedSelectionWarning Then
                    MessageBox.Show(My.Resources.WarningExportContinuousMeasurementAndPointMeasurement, My.Resources.Warning, MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ShowedSelectionWarning = True
                    SelectionWarningCount = MessungenDataGridView.SelectedRows.Count
                End If
            End If
        End If

        ' Export is re-enabled once the selection shrinks below the remembered size. For example,
        ' a warning at 3 selected rows is undone when the selection drops to 2. While the count is
        ' 0 this test can never pass.
        If MessungenDataGridView.SelectedRows.Count < SelectionWarningCount Then
            Me.ButtonPdfExportPunktMessungen.Enabled = True
            ShowedSelectionWarning = False
            SelectionWarningCount = 0
        End If
    End Sub

    'Pausiert den DAS51 und ändert
    'Pause in Weiter
    Private Sub btnBreak_Click(sender As System.Object, e As System.EventArgs)
        ' Pausing only stops SekundenTimer. Resuming restarts it and also clears the online chart.
        If IsPause = False Then
            Me.btnBreak.Text = My.Resources.ContinueString
            Me.SekundenTimer.Enabled = False
            Me.IsPause = True
        Else
            Me.btnBreak.Text = My.Resources.Pause
            Me.SekundenTimer.Enabled = True
            Me.IsPause = False
            Call ClearOnlinechart()
        End If
    End Sub

    Public Sub New()
        ' The UI culture must be set before InitializeComponent, because the designer code loads
        ' the localized resources during that call.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(My.MySettings.Default.Sprache)
        InitializeComponent()
    End Sub

#Region "Multiple Sprachen"
    ''' <summary>
    ''' Each language item stores the culture name first. ChangeLanguage puts the current culture
    ''' back if the user declines.
    ''' </summary>
    Private Sub DeutschToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        My.MySettings.Default.Sprache = "de-DE"
        ChangeLanguage(My.MySettings.Default.Sprache)
    End Sub

    Private Sub EnglishToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        My.MySettings.Default.Sprache = "en-US"
        ChangeLanguage(My.MySettings.Default.Sprache)
    End Sub

    Private Sub FrancaisToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        My.MySettings.Default.Sprache = "fr-FR"
        ChangeLanguage(My.MySettings.Default.Sprache)
    End Sub

    Private Sub CroatianToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        My.MySettings.Default.Sprache = "hr-HR"
        ChangeLanguage(My.MySettings.Default.Sprache)
    End Sub

    Private Sub ChangeLanguage(lang As String)
        If MessageBox.Show(My.Resources.ReallyWantToChangeLanguage, My.Resources.Warning, MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.No Then
            ' The language shown stays the one kept for the next start.
            My.MySettings.Default.Sprache = System.Threading.Thread.CurrentThread.CurrentUICulture.Name
            Exit Sub
        End If

        ' IsOpen is cleared and the connect button disabled before the background worker is
        ' started again.
        Me.ToolStripStatusLabel1.Text = My.Resources.DisconnectConnection
        IsOpen = False
        btnVerbinden.Enabled = False
        ' RunWorkerAsync throws while the worker is still busy, so the message loop is pumped
        ' until it has finished. The worker then runs once more with IsOpen False.
        While ReadData.IsBusy
            Application.DoEvents()
        End While
        ReadData.RunWorkerAsync()
        btnClear_Click(Nothing, Nothing)
        For i As Short = 0 To lblBigDisplays.Length - 1
            lblBigDisplays(i) = Nothing
        Next

        ' The culture is switched before InitializeComponent below, so the rebuilt controls pick
        ' up the new language's resources.
        System.Threading.Thread.CurrentThread.CurrentUICulture = New CultureInfo(lang)

        Call SaveDatabase()

        ' Tab indices, grid settings and binding positions are written to the settings before the
        ' controls that hold them are discarded.
        My.MySettings.Default.MainTabControlIndex = Me.MainTabControl.SelectedIndex
        My.MySettings.Default.KundenTabControlIndex = Me.KundenTabControl.SelectedIndex
        My.MySettings.Default.MessorteTabControlIndex = Me.MessorteTabControl.SelectedIndex
        My.MySettings.Default.MessungenTabControlIndex = Me.MessungenTabControl.SelectedIndex
        My.MySettings.Default.MessdatenTabControlIndex = Me.MessdatenTabControl.SelectedIndex
        Call SaveGridSettings()
        Call SaveGlobalVars()
        My.MySettings.Default.KundenPosition = Me.KundenBindingSource.Position
        My.MySettings.Default.MessortePosition = Me.MessorteBindingSource.Position
        My.MySettings.Default.MessungenPosition = Me.MessungenBindingSource.Position
        ' Removing all controls and rerunning InitializeComponent and MainFrm_Load rebuilds the
        ' whole form in place, without closing the window.
        Me.Controls.Clear()
        Call InitializeComponent()
        Call MainFrm_Load(Nothing, Nothing)

    End Sub
#End Region

    'Funktionen zum Speichern und Laden der Datenbank
    'Speichert die Datenbank in eine Datei
    Sub SaveDatabase(Optional ByVal Path As String = "")
        ' An empty path selects DBFilename under the per-user application data folder. The whole
        ' dataset is written as XML text, and File.CreateText replaces any existing file.
        If Path = "" Then Path = Application.LocalUserAppDataPath & "\" & My.Settings.DBFilename
        Dim myStreamWriter As StreamWriter = File.CreateText(Path)
        myStreamWriter.Write(DAS5DatabaseDataSet.GetXml())
        myStreamWriter.Flush()
        myStreamWriter.Close()
    End Sub

    'Öffnet eine bereits gespeicherte Datenbank
    Sub LoadDatabase(Optional ByVal Path As String = "")
        ' On any failure reading the user copy, the file of the same name beside the executable is
        ' read instead. An error there propagates to the caller.
        If Path = "" Then Path = Application.LocalUserAppDataPath & "\" & My.MySettings.Default.DBFilename
        Try
            DAS5DatabaseDataSet.ReadXml(Path)
        Catch
            DAS5DatabaseDataSet.ReadXml(Application.StartupPath & "\" & My.MySettings.Default.DBFilename)
        End Try

    End Sub

    Private Sub MessdatenBindingSource_CurrentChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MessdatenBindingSource.CurrentChanged
        ' The info fields are updated only while the grid has a current row, so an empty list
        ' leaves them as they were.
        If MessdatenDataGridView.CurrentRow IsNot Nothing Then UpdateInfofelder()
    End Sub

    Private Sub MessdatenDataGridView_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MessdatenDataGridView.KeyDown
        ' Marking Delete as handled stops the grid's built-in row deletion. All four grids use
        ' this guard, so removal goes through the delete handlers instead of the keyboard.
        If e.KeyValue = Keys.Delete Then
            e.Handled = True
        End If
    End Sub

    Private Sub MessungenDataGridView_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MessungenDataGridView.KeyDown
        If e.KeyValue = Keys.Delete Then
            e.Handled = True
        End If
    End Sub

    Private Sub MessorteDataGridView_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles MessorteDataGridView.KeyDown
        If e.KeyValue = Keys.Delete Then
            e.Handled = True
        End If
    End Sub

    Private Sub KundenDataGridView_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles KundenDataGridView.KeyDown
        If e.KeyValue = Keys.Delete Then
            e.Handled = True
        End If
    End Sub

    Private Sub BtnAddCustomer_Click(sender As System.Object, e As System.EventArgs)
        KundenBindingSource.AddNew()
    End Sub

    Private Sub BtnAddMeasurementplace_Click(sender As System.Object, e As System.EventArgs)
        MessorteBindingSource.AddNew()
    End Sub

    Private Sub MessorteBindingSource_CurrentChanged(sender As Object, e As System.EventArgs) Handles MessorteBindingSource.CurrentChanged
        Call PrüfeEingabefreigabeMessorte()
    End Sub

    Private Sub HilfeToolStripMenuItem_Click(sender As System.Object, e As System.EventArgs)
        ' The menu item stays disabled while the viewer is being started, so repeated clicks
        ' cannot start it twice.
        HilfeToolStripMenuItem.Enabled = False
        Try
            ' If starting the help file named in the resources fails, the fixed file name is
            ' tried. A failure there is not caught.
            System.Diagnostics.Process.Start(Application.StartupPath & "\" & My.Resources.HELPPDF)
        Catch ex As Exception
            System.Diagnostics.Process.Start(Application.StartupPath & "\bda-DAS5-e.pdf")
        End Try
        HilfeToolStripMenuItem.Enabled = True
    End Sub

    Private Sub BtnDelMeasurementplace_Click(sender As System.Object, e As System.EventArgs)
        ' The click is forwarded only while the navigator's delete item is enabled, so this button
        ' follows the same enable state.
        If MessorteBindingNavigatorMessorteDelete.Enabled Then MessorteBindingNavigatorOwnDelete_Click(Nothing, Nothing)

    End Sub

    Private Sub BtnDelCustomer_Click(sender As System.Object, e As System.EventArgs)
        If KundenBindingNavigatorOwnDeleteItem.Enabled Then KundenBindingNavigatorOwnDeleteItem_Click(Nothing, Nothing)

    End Sub

    Private Sub MessorteDataGridView_SelectionChanged(sender As System.Object, e As System.EventArgs) Handles MessorteDataGridView.SelectionChanged
        ' Any selection change in the places grid switches the data view to the numeric tab.
        MessdatenTabControl.SelectedTab = MessdatenNumerischTabPage
    End Sub

    Public Sub GeneriereStatistik()
    End Sub

    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs)
        MsgBox(My.Settings.MyCompany)
    End Sub

    Private Sub Label17_Click(sender As System.Object, e As System.EventArgs)

    End Sub

End Class

Partial Public Class MediaTimer
    Implements IDisposable
#Region "Interop Declarations"

    Private NotInheritable Class NativeMethods
        Delegate Sub TimeProc(ByVal id As UInteger, ByVal msg As UInteger, ByVal user As IntPtr, ByVal param1 As IntPtr, ByVal param2 As IntPtr)

        Declare Function timeSetEvent Lib "winmm.dll" (ByVal delay As UInt32, ByVal resolution As UInt32, ByVal proc As TimeProc, ByVal user As IntPtr, ByVal mode As UInt32) As UInt32

        Declare Function timeKillEvent Lib "winmm.dll" (ByVal id As UInt32) As UInt32

        Private Sub New()
            'This is a static class. 
        End Sub

        Public Const TIME_ONESHOT As Integer = 0

    End Class

#End Region

#Region "Private Fields"
    Private disposed As Boolean

    Private _running As Boolean
    ''' <summary>
    ''' The period in milliseconds. Each tick adds it to NextMilliseconds to find the next scheduled
    ''' moment.
    ''' </summary>
    Private _timerInterval As UInt32
    ''' <summary>
    ''' The id returned by timeSetEvent, which timeKillEvent needs to cancel the pending one-shot.
    ''' </summary>
    Private _timerId As UInt32
    Private _startTime As Date
    Private TimerOneShotCallbackDelegate As NativeMethods.TimeProc
    ''' <summary>
    ''' True from arming until the callback starts or the timer is killed. It tells KillNativeTimer
    ''' whether a one-shot is still pending.
    ''' </summary>
    Private TimerActive As Boolean
    Private TimerLock As Object
    ''' <summary>
    ''' The scheduled time of the next tick, in milliseconds after Start.
    ''' </summary>
    Private NextMilliseconds As Long
    ''' <summary>
    ''' The Stopwatch timestamp taken at Start. All elapsed times are measured from it rather than
    ''' from the wall clock.
    ''' </summary>
    Private PerformanceStartCount As Long
    Private SampleCount As Long
    ''' <summary>
    ''' When set, this receives every tick and the Tick event is not raised.
    ''' </summary>
    Private CallbackMethod As MediaTimerTickCallback
#End Region

    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Const MinimumTime As Long = 1000 \ 50

    <EditorBrowsable(EditorBrowsableState.Advanced)> _
    Public Const MaximumTime As Long = 2000000

    Protected Overridable Sub Dispose(ByVal disposing As Boolean)
        If Not disposed Then
            If disposing Then
                'Do not need to dispose managed resources 
            End If
            ' The native timer is killed on both dispose paths. After the first call, disposed
            ' makes further calls do nothing.
            [Stop]()
        End If
        disposed = True
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Dispose(True)
        GC.SuppressFinalize(Me)
    End Sub

#Region "Events"

    Public Event Tick As EventHandler(Of MediaTimerTickEventArgs)

    Protected Overridable Sub OnTick(ByVal args As MediaTimerTickEventArgs)
        RaiseEvent Tick(Me, args)
    End Sub

#End Region

    Public Sub New()
        TimerLock = New Object
        'This delegate is asigned to an instance level private field
        'because if it is passed directly to the timeSetEvent function
        'garbage collection is not aware that the function pointer is
        'being passed to unmanaged code and it could be collected before
        'the Windows API function returns control.
        'If not declared at the instance level, it may not exist for the
        'lifetime of a timer.
        TimerOneShotCallbackDelegate = New NativeMethods.TimeProc(AddressOf TimerOneshotCallback)
    End Sub

    Public Sub New(ByVal callback As MediaTimerTickCallback)
        Me.New()
        CallbackMethod = callback
    End Sub

    Public ReadOnly Property StartTime() As Date
        Get
            Return _startTime
        End Get

    End Property
    Public ReadOnly Property Running() As Boolean
        Get
            Return _running
        End Get
    End Property

    'Start event, call to begin recurring event.
    Public Sub Start(ByVal interval As UInt32)
        ClearSyncTimer()
        _startTime = Date.Now
        _timerInterval = interval
        PerformanceStartCount = Stopwatch.GetTimestamp()
        NextMilliseconds = 0L
        SampleCount = 0L
        ' The first tick comes after 20 ms rather than after a full interval. Later ticks aim at
        ' multiples of the interval counted from Start.
        Dim firstInterval As UInt32 = CUInt(MinimumTime)
        _running = True
        ActivateNativeTimer(firstInterval)
    End Sub

    Public Sub [Stop]()
        ' Calling Stop twice does nothing. Clearing _running before the kill means a callback
        ' already running will not arm another one-shot.
        If Not _running Then Exit Sub
        _running = False
        KillNativeTimer()
    End Sub

#Region "Timer Management"

    'Process timer event in the mt thread
    Private Sub TimerOneshotCallback(ByVal id As UInt32, ByVal msg As UInt32, ByVal user As IntPtr, ByVal param1 As IntPtr, ByVal param2 As IntPtr)
        ' The one-shot has fired, so the flag is cleared. A KillNativeTimer call from now on skips
        ' timeKillEvent.
        TimerActive = False
        Dim stopWatchNow As Long = Stopwatch.GetTimestamp()
        Dim stopWatchElapsed As Double = CDbl(stopWatchNow - PerformanceStartCount) / CDbl(Stopwatch.Frequency)
        ' Seconds are multiplied by a million, so elapsed is in microseconds.
        Dim elapsed As Long = Convert.ToInt64(stopWatchElapsed * 1000 * 1000)
        ' ms is how far this tick lies past its scheduled moment. With interval 1000, the first
        ' tick at 20.3 ms gives ms 20.3 and the next delay is 1000 - 20.3, rounded to 980. A
        ' second tick at 1000.8 ms gives ms 0.8 and a next delay of 999.
        Dim ms As Double = elapsed / 1000.0F - NextMilliseconds
        NextMilliseconds += _timerInterval
        SampleCount += 1
        Dim nextInterval As Long = CLng(NextMilliseconds - elapsed / 1000.0F)
        ' The delay is clamped to 10 ms–4,000,000 ms. A tick running late still waits at least 10
        ' ms instead of arming a zero or negative delay.
        If nextInterval < 10 Then nextInterval = 10
        If nextInterval > 4000000 Then nextInterval = 4000000
        ' The check comes after the schedule update but before re-arming, so a Stop between ticks
        ' ends the chain here and no tick is delivered.
        If Not _running Then Exit Sub
        ActivateNativeTimer(Convert.ToUInt32(nextInterval))
        ' Microseconds times 10 gives 100-ns ticks, so this TimeSpan is the total time since
        ' Start, not the gap between ticks.
        Dim interval As New TimeSpan(elapsed * 10)
        ' The timestamp is Start's wall-clock time plus the Stopwatch's elapsed time, so changes
        ' to the system clock after Start do not shift it.
        Dim timestamp As Date = _startTime.AddSeconds(stopWatchElapsed)
        Dim e As New MediaTimerTickEventArgs(timestamp, _startTime, ms, CLng(elapsed / 1000), SampleCount, interval)
        ' This runs on the multimedia timer's thread, not the UI thread. Handlers must marshal any
        ' form access themselves.
        If CallbackMethod IsNot Nothing Then
            CallbackMethod(e)
        Else
            OnTick(e)
        End If
    End Sub

    Private Sub ActivateNativeTimer(ByVal millisecs As UInt32)
        SyncLock TimerLock
            TimerActive = True
            ' Each tick arms a fresh one-shot with 1 ms resolution. The lock keeps TimerActive and
            ' _timerId consistent with KillNativeTimer.
            _timerId = NativeMethods.timeSetEvent(millisecs, CUInt(1), TimerOneShotCallbackDelegate, IntPtr.Zero, NativeMethods.TIME_ONESHOT)
        End SyncLock
    End Sub

    Private Sub KillNativeTimer()
        'If stopping and Timer is not active, exit completely,
        'lock will be release on exit.
        SyncLock TimerLock
            ' Leaving SyncLock with Exit Sub still releases the lock.
            If Not TimerActive Then Exit Sub
            TimerActive = False
            NativeMethods.timeKillEvent(_timerId)
        End SyncLock
    End Sub

#End Region

End Class

<EditorBrowsable(EditorBrowsableState.Advanced)> _
<DebuggerStepThrough()> _
Public Class MediaTimerTickEventArgs
    Inherits EventArgs

    ''' <summary>
    ''' Every value is fixed at construction. The properties only read them back.
    ''' </summary>
    Public Sub New(ByVal timestamp As Date, ByVal startTime As DateTime, ByVal elapsed As Double, ByVal totalElapsed As Long, ByVal sampleCount As Long, ByVal span As TimeSpan)
        _timestamp = timestamp
        _elapsed = elapsed
        _totalElapsed = totalElapsed
        _startTime = startTime
        _sampleCount = sampleCount
        _span = span
    End Sub

    Private _timestamp As Date

    'Time current interval fired.
    Public ReadOnly Property Timestamp() As Date
        Get
            Return _timestamp
        End Get
    End Property

    Private _elapsed As Double

    'Number of milliseconds that elapsed since previuos timer
    'interval fired.
    Public ReadOnly Property ElapsedMilliseconds() As Double
        Get
            Return _elapsed
        End Get
    End Property

    Private _totalElapsed As Long

    'Number of milliseconds since timer was started.
    Public ReadOnly Property TotalMilliseconds() As Long
        Get
            Return _totalElapsed
        End Get
    End Property

    Private _startTime As DateTime
    Private _sampleCount As Long
    Private _span As TimeSpan

    Public ReadOnly Property SampleCount() As Long
        Get
            Return _sampleCount
        End Get
    End Property

    Public ReadOnly Property TimeSpan() As TimeSpan
        Get
            Return _span
        End Get
    End Property

    Public ReadOnly Property StartTime() As DateTime
        Get
            Return _startTime
        End Get
    End Property

End Class
