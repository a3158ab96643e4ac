' Records measurements into the main form's Messungen and Messdaten binding sources, with one
' Messungen header per measurement and one Messdaten row per sample, and imports CSV exports into
' the same tables. A point measurement writes one header whose start and end are equal and one
' value row, then runs the stop handler, which ends the measurement and closes the form. A
' continuous measurement takes its interval and duration from two combo boxes. Each PrecisionTimer
' tick only clears the behandelt flag, and the next WBTimer tick then writes one row stamped with
' dtGeschrieben, stopping once Counter passes CounterStop. NeueMessung decides whether the next
' row first needs a new header, and EndeMessung sets it back. The StreamReader sr is shared by the
' demo reader and both import routines.
Imports System.IO


Public Class NeueMessungFrm
    'Bei Timertick ist nicht klar, welchen Intervall ein Record dauern soll
    'Wir wollen eine Genauigkeit von 1s
    'Intervall berechnen wir aus Timertick-Zeit, wenn Intervall bekannt ist, müssen wir bei mehrfachem (verzögerten) Auftreten eines Timerticks
    'das Intervall mehrfach schreiben
    'der Anwender kann bis zu einem Stop vorgeben

    Dim dtGeschrieben As Date
    ''' <summary>
    ''' Set at the start of a continuous measurement. dtEndzeit is this plus the chosen duration,
    ''' and only the status line reads it, for the remaining time.
    ''' </summary>
    Dim dtStartzeit As Date
    Dim dtEndzeit As Date
    ''' <summary>
    ''' Number of WriteData calls since the start. The start itself makes one call, so after the
    ''' first timed row it is 2. WBTimer_Tick compares it with CounterStop.
    ''' </summary>
    Dim Counter As Integer = 0
    ''' <summary>
    ''' Duration divided by interval, rounded by CInt, with 0 meaning no automatic stop. For
    ''' example, 300 s with 30 s gives 10, and 90 s with 60 s gives 2 because CInt rounds 1.5 to the
    ''' even number.
    ''' </summary>
    Dim CounterStop As Integer = 0
    ''' <summary>
    ''' Interval in seconds, and PrecisionTimer is started with this value times 1000 milliseconds.
    ''' </summary>
    Dim nIntervalls As Integer = 0
    ''' <summary>
    ''' Duration in seconds from DURATION_ComboBox.
    ''' </summary>
    Dim nStops As Integer = 0
    Dim dtlastfired As Date
    ''' <summary>
    ''' Handshake between the two timers: PrecisionTimerTick sets it False, and WBTimer_Tick writes
    ''' one row and sets it True. Because it is a flag and not a count, several precision ticks
    ''' between two WBTimer ticks still yield just one row.
    ''' </summary>
    Dim behandelt = False
    Dim LastTimeStamp As String
    ''' <summary>
    ''' Read only by StopTimer_Tick. tcStartzeit is an Environment.TickCount value in milliseconds,
    ''' and nStopAfterSec is the number of whole seconds after which that timer stops the
    ''' measurement.
    ''' </summary>
    Dim nStopAfterSec As Integer = 0
    Dim tcStartzeit As Integer = 0
    ''' <summary>
    ''' While True, the next Add routine first creates a header and sets this to False. EndeMessung
    ''' sets it True again, and the closing handler ends a measurement only while it is False.
    ''' </summary>
    Dim NeueMessung As Boolean = True           'Prüfen, ob hier ein MessDatensatz neu angelegt werden muss
    Dim MessungStartzeitpunkt As Date = New Date
    Dim MessungAktuellZeitPunkt As Date = New Date       'Letzter gemessener Zeitpunkt
    Dim PointCounter As Integer = 0
    ''' <summary>
    ''' Set by EndeMessung and cleared at a continuous start. While it is set, StatuszeileAnzeigen
    ''' shows the stopped text.
    ''' </summary>
    Dim MessungWurdeBeendet As Boolean = False
    ''' <summary>
    ''' True once an end button or the stop handler has ended the measurement, so FormClosing skips
    ''' its confirmation question.
    ''' </summary>
    Dim CloseDurchMessungBeendenButton As Boolean
    ''' <summary>
    ''' True from a start until the stop handler runs. Together with CloseDurchMessungBeendenButton
    ''' being False, it makes FormClosing ask before closing.
    ''' </summary>
    Dim MessungLäuft As Boolean = False
    ''' <summary>
    ''' Reader shared by the demo loop, CSVDatenImportieren and
    ''' CSVDatenImportierenmitKundenZuordnung. Each of them assigns this field anew when it opens a
    ''' file.
    ''' </summary>
    Dim sr As StreamReader
    ''' <summary>
    ''' First character of the current culture's decimal separator. It is used to turn '.' in
    ''' numeric CSV values into the local form.
    ''' </summary>
    Dim DecimalSeparator As Char = System.Globalization.CultureInfo.CurrentCulture.NumberFormat.NumberDecimalSeparator
    ''' <summary>
    ''' True only during the AddPunktDaten call of a point measurement, so that the new header gets
    ''' an end time equal to its start.
    ''' </summary>
    Dim PunktMessung As Boolean


    ''' <summary>
    ''' Sets the pace of a continuous measurement. Its Tick is handled by PrecisionTimerTick, and
    ''' Running is checked before each row and by the status line.
    ''' </summary>
    Private WithEvents PrecisionTimer As New MediaTimer

    ''' <summary>
    ''' Opens the demo CSV file next to the executable with the system's default encoding and skips
    ''' its two header lines, leaving sr at the first data line. If the file does not exist, sr is
    ''' left as it was.
    ''' </summary>
    Public Sub CSVOpenDemoFile()
        Dim strFilename As String
        strFilename = Path.GetDirectoryName(Application.ExecutablePath) & "\" & My.Resources.DEMOCSV
        If File.Exists(strFilename) Then
            sr = My.Computer.FileSystem.OpenTextFileReader(strFilename, System.Text.Encoding.Default)
            sr.ReadLine()   'Kopfzeile 1
            sr.ReadLine()   'Kopfzeile 2
        End If
    End Sub
    ''' <summary>
    ''' Closes and releases the shared reader. Calling it again while sr is Nothing does nothing.
    ''' </summary>
    Public Sub CSVCloseDemoFile()
        If sr IsNot Nothing Then sr.Close()
        sr = Nothing
    End Sub
    ''' <summary>
    ''' Copies one CSV value into the named column of the Messdaten row that is current in
    ''' MainFrm.MessdatenBindingSource, so the caller must have started that row with AddNew. An
    ''' index past the end of the array, or a value that is empty after trimming, leaves the column
    ''' untouched. Any exception, such as a value the column type cannot take, is written to the
    ''' debug output and ignored, and the caller goes on with the next field.
    ''' </summary>
    Public Sub CSVFeldZuDBFeld(CSVFelder As String(), IndexCSVFeld As Integer, DBFeldname As String)
        Dim sPart As String = ""
        Try
            If IndexCSVFeld < CSVFelder.Length Then
                ' In a number column every '.' becomes the current culture's decimal separator, so
                ' "20.9" is stored as "20,9" under a German culture. Text columns keep their dots.
                sPart = CSVFelder(IndexCSVFeld)
                If MainFrm.DAS5DatabaseDataSet.Messdaten.Columns(DBFeldname).DataType IsNot GetType(String) Then sPart = Replace(CSVFelder(IndexCSVFeld), ".", DecimalSeparator)
                sPart = Trim(sPart)
            End If
            If sPart.Length > 0 Then
                'DB übertragen
                MainFrm.MessdatenBindingSource.Current(DBFeldname) = sPart
            End If
            'mrout: 0  /O2/, /%/
            'mrout: 1  /CO_Einheit1/, /ppm/
            'NO
            'mrout: 3  /NO2_Eiheit1/, /ppm/
            'mrout: 4  /NOx_Einheit1/, /ppm/
            'mrout: 5  /SO2_Einheit1/, /ppm/
            'mrout: 7  /Einheit1_Index/, /0/
            'mrout: 11  /Temp_Gas/, /°C/
            'mrout: 12  /Temp_Luft/, /°C/
            'mrout: 13  /Zug/, /hPa/
            'mrout: 14  /CO2/, /%/

        Catch ex As Exception
            Debug.WriteLine(">" & sPart & "< " & My.Resources.Length & " s:" & sPart.Length.ToString() & " " & DBFeldname & " " & ex.Message())
        End Try

    End Sub

    'Geraté: 01_L1
    Private Function EinheitenAusDatensatz(ByRef CSVHeader As String()) As Object
        ' Fills display names for CSV columns 1 to 68 in the array passed in and returns that same
        ' array. The array therefore needs at least 69 elements, or an IndexOutOfRangeException
        ' results.
        CSVHeader(1) = "O2 [% ]"
        CSVHeader(2) = "CO [ppm]"
        CSVHeader(3) = "NO [ppm]"
        CSVHeader(4) = "NO2 [ppm]"
        CSVHeader(5) = "SO2 [ppm]"
        CSVHeader(6) = "T Gas [°C]"
        CSVHeader(7) = "T Luft [°C]"
        CSVHeader(8) = "Zug [hPa]"
        CSVHeader(9) = "CO2 [%]"
        CSVHeader(10) = "Eta [%]"
        CSVHeader(11) = "Verluste [%]"
        CSVHeader(12) = "Lambda []"
        CSVHeader(13) = "Taupunkt [°C]"
        CSVHeader(14) = "GI []"
        CSVHeader(15) = "O2 CO [%]"
        CSVHeader(16) = "CO CO 0% [ppm]"
        CSVHeader(17) = "CO CO [?]"
        CSVHeader(18) = "O2 Ring [%]"
        CSVHeader(19) = "T Kessel [°C]"
        CSVHeader(20) = "T Sensor [°C]"
        CSVHeader(21) = "O2 Bezug [%]"
        CSVHeader(22) = "BI []"
        CSVHeader(23) = "Brennstoff []"
        CSVHeader(24) = "Russ 1 []"
        CSVHeader(25) = "Russ 2 []"
        CSVHeader(26) = "Russ 3 []"
        CSVHeader(27) = "Text 1 []"
        CSVHeader(28) = "Text 2 []"
        CSVHeader(29) = "Text 3 []"
        CSVHeader(30) = "Seriennr []"
        CSVHeader(31) = "CO Ring [ppm]"
        CSVHeader(32) = "Zug Ring [hPa]"
        CSVHeader(33) = "CxHy [ppm]"
        CSVHeader(34) = "T1 dT [°C]"
        CSVHeader(35) = "T2 dt [°C]"
        CSVHeader(36) = "Kommentar 1 []"
        CSVHeader(37) = "Kommentar 2 []"
        CSVHeader(38) = "Kommentar 3 []"
        CSVHeader(39) = "Kommentar 4 []"
        CSVHeader(40) = "4 Pascal [Pa]"
        CSVHeader(41) = "Luftdruck [hPa]"
        CSVHeader(42) = "CO Einheit 1 []"
        CSVHeader(43) = "NO Einheit 1 []"
        CSVHeader(44) = "NO2 Einheit 1 []"
        CSVHeader(45) = "NOx Einheit 1 []"
        CSVHeader(46) = "SO2 Einheit 1 []"
        CSVHeader(47) = "Einheit 1 Index []"
        CSVHeader(48) = "CO Einheit 2 []"
        CSVHeader(49) = "NO Einheit 2 []"
        CSVHeader(50) = "NO2 Einheit 2 []"
        CSVHeader(51) = "NOx Einheit 2 []"
        CSVHeader(52) = "SO2 Einheit 2 []"
        CSVHeader(53) = "Einheit 2 Index []"
        CSVHeader(54) = "Ölderivat Index []"
        CSVHeader(55) = "H2 []"
        CSVHeader(56) = "H2 Einheit 1 []"
        CSVHeader(57) = "S6 []"
        CSVHeader(58) = "S6 Einheit 2 []"
        CSVHeader(59) = "Flow [m/s]"
        CSVHeader(60) = "CO Umgebung [ppm]"
        CSVHeader(61) = "Reserved N1 []"
        CSVHeader(62) = "Reserved N2 []"
        CSVHeader(63) = "Reserved N3 []"
        CSVHeader(64) = "Reserved N4 []"
        CSVHeader(65) = "Reserved T1 []"
        CSVHeader(66) = "Reserved T2 []"
        CSVHeader(67) = "Reserved T3 []"
        CSVHeader(68) = "Reserved T4 []"
        Return CSVHeader
    End Function

    ''' <summary>
    ''' Maps one split CSV line onto the current Messdaten row by fixed column positions, then
    ''' renames the five Einheit1 grid columns after this line's unit index. Columns such as 0, 1,
    ''' 43, 48 and 57 are not copied, and the callers set date and time themselves. The direct reads
    ''' of felder(27) to felder(29) need at least 30 fields, unlike CSVFeldZuDBFeld, which checks
    ''' the length.
    ''' </summary>
    Private Sub FelderInDatensatz(felder As String())
        'CSV-Felder in DB-Felder übertragen
        CSVFeldZuDBFeld(felder, 2, "O2")
        CSVFeldZuDBFeld(felder, 3, "CO")
        CSVFeldZuDBFeld(felder, 4, "NO")
        CSVFeldZuDBFeld(felder, 5, "NO2")
        CSVFeldZuDBFeld(felder, 6, "SO2")
        CSVFeldZuDBFeld(felder, 12, "Temp_Gas")
        CSVFeldZuDBFeld(felder, 13, "Temp_Luft")
        CSVFeldZuDBFeld(felder, 14, "Zug")
        CSVFeldZuDBFeld(felder, 15, "CO2")
        CSVFeldZuDBFeld(felder, 16, "Eta")
        CSVFeldZuDBFeld(felder, 17, "Verluste")
        CSVFeldZuDBFeld(felder, 18, "Lambda")
        CSVFeldZuDBFeld(felder, 19, "Taupunkt")
        CSVFeldZuDBFeld(felder, 20, "Gift_Index")
        CSVFeldZuDBFeld(felder, 21, "O2_CO")
        CSVFeldZuDBFeld(felder, 22, "CO_CO_0Prozent")
        CSVFeldZuDBFeld(felder, 23, "CO_CO")
        CSVFeldZuDBFeld(felder, 24, "O2_Ring")
        CSVFeldZuDBFeld(felder, 25, "Temp_Kessel")
        CSVFeldZuDBFeld(felder, 26, "Temp_Sensor")
        CSVFeldZuDBFeld(felder, 27, "O2_Bezug")
        CSVFeldZuDBFeld(felder, 29, "Normiert")
        CSVFeldZuDBFeld(felder, 30, "Brennstoff_Index")
        CSVFeldZuDBFeld(felder, 31, "Brennstoff_Text")
        CSVFeldZuDBFeld(felder, 32, "Russzahl_1")
        CSVFeldZuDBFeld(felder, 33, "Russzahl_2")
        CSVFeldZuDBFeld(felder, 34, "Russzahl_3")
        CSVFeldZuDBFeld(felder, 36, "Text_1")
        CSVFeldZuDBFeld(felder, 37, "Text_2")
        CSVFeldZuDBFeld(felder, 38, "Text_3_KDNR")
        CSVFeldZuDBFeld(felder, 39, "Seriennummer")
        CSVFeldZuDBFeld(felder, 40, "CO_Ring")
        CSVFeldZuDBFeld(felder, 41, "Zug_Ring")
        CSVFeldZuDBFeld(felder, 42, "CxHy")
        CSVFeldZuDBFeld(felder, 44, "Temp1_DeltaT")
        CSVFeldZuDBFeld(felder, 45, "Temp2_DeltaT")
        CSVFeldZuDBFeld(felder, 49, "Kommentar_1")
        CSVFeldZuDBFeld(felder, 50, "Kommentar_2")
        CSVFeldZuDBFeld(felder, 51, "Kommentar_3")
        CSVFeldZuDBFeld(felder, 52, "Kommentar_4")
        CSVFeldZuDBFeld(felder, 58, "Luftdruck")
        'Neue Einheiten sind bereits berechnet
        CSVFeldZuDBFeld(felder, 7, "CO_Einheit1")
        CSVFeldZuDBFeld(felder, 8, "NO_Einheit1")
        CSVFeldZuDBFeld(felder, 9, "NO2_Einheit1")
        CSVFeldZuDBFeld(felder, 10, "NOx_Einheit1")
        CSVFeldZuDBFeld(felder, 11, "SO2_Einheit1")

        'Hier Sonderbehandlung f. Felder, die sich erst im Verlauf der Messung/Datenzeilen herausstellen
        'Abweichender Zusammenhang der Einheiten
        If felder(29) = "N" And (felder(28) = 0 Or felder(28) = 1) Then
            ' When column 29 is "N", units 0 and 1 are turned into their normalised forms 4 and 5
            ' before being stored, so "0" becomes 4. Comparing the text with 0 and 1 converts it
            ' to a number, so a non-numeric column 28 throws here. Because And evaluates both
            ' sides, this happens even when column 29 is not "N".
            If felder(28) = 0 Then felder(28) = 4
            If felder(28) = 1 Then felder(28) = 5
        End If
        ' Stored after the adjustment, so Einheit1_Index holds 4 or 5 in the normalised cases.
        CSVFeldZuDBFeld(felder, 28, "Einheit1_Index")


        'Spaltenüberschriften anpassen Spalten CO_EINHEIT1 ...
        Dim Einheit1_Index As String = Trim(felder(28))

        ' Any index other than "0" to "5" leaves this empty, giving headings such as "CO []".
        Dim Einheit1_Index_Text As String = ""
        'mrout: 0  /Einheit1_Index/, /0/  'ListIndex 0 = ppm
        'mrout: 1  /Einheit1_Index/, /1/  'ListIndex 1 = mg/m³
        'mrout: 2  /Einheit1_Index/, /2/  'ListIndex 2 = mg/kWh
        'mrout: 3  /Einheit1_Index/, /3/  'ListIndex 3 = mg/MJ
        'mrout: 4  /Einheit1_Index/, /4/  'ListIndex 4 = ppm Norm
        'mrout: 5  /Einheit1_Index/, /5/  'ListIndex 5 = mg/Norm m³
        'Einheit 4, wenn Normiert
        If Einheit1_Index = "0" Then Einheit1_Index_Text = My.Resources.Ppm
        If Einheit1_Index = "1" Then Einheit1_Index_Text = My.Resources.MgM3
        If Einheit1_Index = "2" Then Einheit1_Index_Text = My.Resources.MgKwh0
        If Einheit1_Index = "3" Then Einheit1_Index_Text = My.Resources.MgMJ
        If Einheit1_Index = "4" Then Einheit1_Index_Text = My.Resources.PpmN
        If Einheit1_Index = "5" Then Einheit1_Index_Text = My.Resources.MgN
        ' The headings follow the line just processed, so during an import the last imported line
        ' decides them.
        MainFrm.MessdatenDataGridView.Columns("CO_Einheit1").HeaderText = "CO [" & Einheit1_Index_Text & "]"
        MainFrm.MessdatenDataGridView.Columns("NO_Einheit1").HeaderText = "NO [" & Einheit1_Index_Text & "]"
        MainFrm.MessdatenDataGridView.Columns("NO2_Einheit1").HeaderText = "NO2 [" & Einheit1_Index_Text & "]"
        MainFrm.MessdatenDataGridView.Columns("NOx_Einheit1").HeaderText = "NOx [" & Einheit1_Index_Text & "]"
        MainFrm.MessdatenDataGridView.Columns("SO2_Einheit1").HeaderText = "SO2 [" & Einheit1_Index_Text & "]"
        ' Normalised units append the reference oxygen from column 27. For example, index 4 with
        ' "3" there gives "CO [" plus the normalised ppm text plus "]3%".
        If Einheit1_Index = "4" Or Einheit1_Index = "5" Then
            MainFrm.MessdatenDataGridView.Columns("CO_Einheit1").HeaderText = "CO [" & Einheit1_Index_Text & "]" & felder(27) & "%"
            MainFrm.MessdatenDataGridView.Columns("NO_Einheit1").HeaderText = "NO [" & Einheit1_Index_Text & "]" & felder(27) & "%"
            MainFrm.MessdatenDataGridView.Columns("NO2_Einheit1").HeaderText = "NO2 [" & Einheit1_Index_Text & "]" & felder(27) & "%"
            MainFrm.MessdatenDataGridView.Columns("NOx_Einheit1").HeaderText = "NOx [" & Einheit1_Index_Text & "]" & felder(27) & "%"
            MainFrm.MessdatenDataGridView.Columns("SO2_Einheit1").HeaderText = "SO2 [" & Einheit1_Index_Text & "]" & felder(27) & "%"
        End If
        ' Units 2 and 3 get a fixed "0%" suffix instead of column 27.
        If Einheit1_Index = "2" Or Einheit1_Index = "3" Then
            MainFrm.MessdatenDataGridView.Columns("CO_Einheit1").HeaderText = "CO [" & Einheit1_Index_Text & "]0%"
            MainFrm.MessdatenDataGridView.Columns("NO_Einheit1").HeaderText = "NO [" & Einheit1_Index_Text & "]0%"
            MainFrm.MessdatenDataGridView.Columns("NO2_Einheit1").HeaderText = "NO2 [" & Einheit1_Index_Text & "]0%"
            MainFrm.MessdatenDataGridView.Columns("NOx_Einheit1").HeaderText = "NOx [" & Einheit1_Index_Text & "]0%"
            MainFrm.MessdatenDataGridView.Columns("SO2_Einheit1").HeaderText = "SO2 [" & Einheit1_Index_Text & "]0%"
        End If

        CSVFeldZuDBFeld(felder, 35, "Ölderivat_Index")
        CSVFeldZuDBFeld(felder, 53, "H2")
        CSVFeldZuDBFeld(felder, 54, "H2_Einheit1")
        CSVFeldZuDBFeld(felder, 55, "S6")
        CSVFeldZuDBFeld(felder, 56, "S6_Einheit1")
        CSVFeldZuDBFeld(felder, 46, "Flow")
        CSVFeldZuDBFeld(felder, 47, "CO_Umgebung")
        CSVFeldZuDBFeld(felder, 65, "Reserved_N1")
        CSVFeldZuDBFeld(felder, 66, "Reserved_N2")

    End Sub

    ''' <summary>
    ''' Reads the next demo line and copies it into the current Messdaten row. At the end of the
    ''' file the reader is closed and reopened, so the demo data repeat from the first data line.
    ''' Lines are split on every comma, with no handling of quoted fields.
    ''' </summary>
    Private Sub CSVGetData()
        'Liest die nächste Zeile der Demodatei
        Dim felder As String()
        Dim sZeile As String
        ' The demo file is opened on first use.
        If sr Is Nothing Then CSVOpenDemoFile()
        If sr.Peek() > -1 Then
            sZeile = sr.ReadLine()
        Else
            CSVCloseDemoFile()
            CSVOpenDemoFile()
            sZeile = sr.ReadLine()
        End If
        felder = sZeile.Split(CChar(","))
        FelderInDatensatz(felder)
    End Sub

    ''' <summary>
    ''' Loads the Messungen table into the form's own dataset and restores the measurement type from
    ''' Messungstyp and the tab from the settings. It also resets the buttons and combo boxes, so
    ''' every open starts with no measurement running. Setting TypComboBox.SelectedIndex raises
    ''' TypComboBox_SelectedIndexChanged, which shows the matching button pair.
    ''' </summary>
    Private Sub NeueMessungFrm_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        Me.MessungenTableAdapter.Fill(Me.DAS5DatabaseDataSet.Messungen)
        TypComboBox.SelectedIndex = Messungstyp

        VerlaufOnlineStartButton.Enabled = True
        VerlaufOnlineStopButton.Enabled = False
        PunktOnlineDataAddButton.Enabled = True
        PunktOnlineDataEndButton.Enabled = False
        BemerkungTextBox.Text = ""  'am Anfang einer Messung darf noch keiner Bemerkung eingegeben sein
        CloseDurchMessungBeendenButton = False
        MessungLäuft = False

        OnlineOfflineTabControl.SelectedIndex = My.Settings.OnlineOfflineTabControlIndex
        'INTERVAL_ComboBox und DURATION_ComboBox initial auf erste Eintrag in Comboliste setzen
        SetTooltips()
        ' The first list entry of each combo box is the default. GetSecondsFromComboBox reads
        ' whichever entry is selected when the start button is clicked.
        INTERVAL_ComboBox.SelectedIndex = 0
        DURATION_ComboBox.SelectedIndex = 0
        INTERVAL_ComboBox.Enabled = True
        DURATION_ComboBox.Enabled = True
        PrecisionTimer.Stop()

    End Sub

    Private Sub SetTooltips()
        ToolTip.SetToolTip(TypComboBox, My.Resources.TTChooseMeasurementtype)
        ToolTip.SetToolTip(BemerkungTextBox, My.Resources.TTAddComment)
        ToolTip.SetToolTip(VerlaufOnlineStartButton, My.Resources.TTStartContinuous)
        ToolTip.SetToolTip(VerlaufOnlineStopButton, My.Resources.TTStopContinuous)
        ToolTip.SetToolTip(PunktOnlineDataAddButton, My.Resources.TTAddPoint)
        ToolTip.SetToolTip(PunktOnlineDataEndButton, My.Resources.TTEndPoint)
    End Sub

    ''' <summary>
    ''' Stops the timer and the demo reader before the form is disposed, and stores the selected tab
    ''' so that the next Load restores it.
    ''' </summary>
    Private Sub NeueMessungFrm_FormClosed(sender As Object, e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        PrecisionTimer.Stop()
        CSVCloseDemoFile()
        My.Settings.OnlineOfflineTabControlIndex = OnlineOfflineTabControl.SelectedIndex
        Me.Dispose()
    End Sub
    ''' <summary>
    ''' While a measurement is running and no end button has ended it, the user must confirm, and
    ''' any answer other than Yes cancels the close. Otherwise a measurement with an open header is
    ''' ended, and the chosen type is kept in Messungstyp for the next Load.
    ''' </summary>
    Private Sub NeueMessungFrm_FormClosing(sender As Object, e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If CloseDurchMessungBeendenButton = False And MessungLäuft = True Then
            Dim erg As DialogResult
            erg = MessageBox.Show(My.Resources.WindowCloseMeasurementStopQuestion, My.Resources.StopMeasurement, MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If erg <> Windows.Forms.DialogResult.Yes Then
                e.Cancel = True
            ElseIf NeueMessung = False Then
                ' Yes ends the run as the stop button does, with its end time.
                EndeMessung()
            End If
        Else
            If NeueMessung = False Then EndeMessung()
            Messungstyp = TypComboBox.SelectedIndex
        End If
    End Sub

    ''' <summary>
    ''' Entry point to the import dialog. SelectFileButton_Click has no Handles clause, so it runs
    ''' through this call.
    ''' </summary>
    Public Sub ReadContinousCalculation()
        SelectFileButton_Click(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' Suggests a start folder, lets the user pick a CSV file and imports it as one continuous
    ''' measurement through CSVDatenImportieren.
    ''' </summary>
    Private Sub SelectFileButton_Click(sender As System.Object, e As System.EventArgs)     'Messung einlesen

        ' Without a usable stored path, every drive root is checked for the device's export file,
        ' and the last drive that has it becomes ImportMessungPath, for example "E:\". If no drive
        ' has it, the path stays as it was.
        If ImportMessungPath = "" OrElse Not File.Exists(ImportMessungPath) Then
            'Laufwerke suchen, die die Datei J2KDL00.CSV enthalten
            Dim DLs() As System.IO.DriveInfo = System.IO.DriveInfo.GetDrives()
            Dim sDatei As String = ""
            For Each DL As IO.DriveInfo In DLs
                sDatei = DL.Name & My.Resources.J2KDL00CSV
                If File.Exists(sDatei) Then ImportMessungPath = DL.Name
            Next
        End If

        With CSVFileDialog
            .Filter = My.Resources.CSVFilter
            .AddExtension = True
            .AutoUpgradeEnabled = False
            .Title = My.Resources.OpenMeasurementFile
            ' Removes the export file name, so that a stored full path to that file gives its
            ' folder.
            .InitialDirectory = ImportMessungPath.Replace(My.Resources.J2KDL00CSV, "")
            .RestoreDirectory = False
        End With
        If CSVFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Kept for the next call of this dialog.
            ImportMessungPath = CSVFileDialog.FileName
            ' CSVDatenImportieren writes this text into the header's TypMessung column.
            TypComboBox.Text = My.Resources.ContinousMeasurement

            'Die Datei importieren       
            CSVDatenImportieren(CSVFileDialog.FileName)
        End If
    End Sub

    ''' <summary>
    ''' Index 0 shows the point-measurement buttons and index 1 the continuous ones. Any other index
    ''' leaves visibility unchanged.
    ''' </summary>
    Private Sub TypComboBox_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles TypComboBox.SelectedIndexChanged
        If TypComboBox.SelectedIndex = 0 Then           'Punktmessung ausgewählt
            PunktOnlineDataAddButton.Visible = True
            PunktOnlineDataEndButton.Visible = True
            VerlaufOnlineStartButton.Visible = False
            VerlaufOnlineStopButton.Visible = False
        End If
        If TypComboBox.SelectedIndex = 1 Then           'Verlaufsmessung ausgewählt
            PunktOnlineDataAddButton.Visible = False
            PunktOnlineDataEndButton.Visible = False
            VerlaufOnlineStartButton.Visible = True
            VerlaufOnlineStopButton.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Takes one point measurement, which needs either the demo device or an open protocol
    ''' connection. PunktMessung is True only around AddPunktDaten, so that its header gets equal
    ''' start and end times. The stop handler called at the end runs EndeMessung, which closes the
    ''' form, so each click yields one header with one row.
    ''' </summary>
    Private Sub PunktOnlineDataAddButton_Click(sender As System.Object, e As System.EventArgs) Handles PunktOnlineDataAddButton.Click
        If MessgeraetName = My.Resources.DEMO Or MainFrm.Protocol.IsOpen = True Then
            PointCounter = 0
            MessungStartzeitpunkt = Now
            PunktMessung = True
            AddPunktDaten()
            PunktMessung = False
            PunktOnlineDataEndButton.Enabled = True
            TypComboBox.Enabled = False
            MainFrm.MainTabControl.SelectedIndex = 3
            MessungLäuft = True
            ' The button and tab states set above last only until this call closes the form.
            VerlaufOnlineStopButton_Click(Nothing, Nothing)
        Else
            MessageBox.Show(My.Resources.NoConnectionToDevice, My.Resources.NoConnection, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Ends the point measurement through EndeMessung, which closes the form. The type box and the
    ''' tab are reset afterwards.
    ''' </summary>
    Private Sub PunktOnlineDataEndButton_Click(sender As System.Object, e As System.EventArgs) Handles PunktOnlineDataEndButton.Click
        CloseDurchMessungBeendenButton = True           'damit beim Close des Formulars keine weiter Sicherheitsabfrage kommt
        EndeMessung()
        TypComboBox.Enabled = True
        MainFrm.MainTabControl.SelectedIndex = 2
        MessungLäuft = False
    End Sub

    ''' <summary>
    ''' Creates the header on the first call of a measurement, with start and end both set to one
    ''' Now value. That value also becomes dtGeschrieben, so the value row gets the same stamp.
    ''' Later calls while NeueMessung is False only add rows. dtMessungStart is the point
    ''' StatuszeileAnzeigen measures elapsed time from.
    ''' </summary>
    Private Sub AddPunktDaten()        'Diese Funktion wird aufgerufen, nachdem der Punktmessungknopf gedrückt wurde 
        If NeueMessung = True Then
            NeueMessung = False
            With MainFrm.MessungenBindingSource
                .AddNew()
                Dim dt As Date = Now
                .Current("StartMessung") = dt
                If PunktMessung = True Then
                    .Current("EndeMessung") = dt
                    dtGeschrieben = dt
                End If
                .Current("KUNDENID") = MainFrm.KundenBindingSource.Current("KUNDENID")
                .Current("Bemerkung") = BemerkungTextBox.Text
                .Current("Techniker") = Techniker
                .Current("Messgerät") = MessgeraetName
                dtMessungStart = Now
                .Current("TypMessung") = My.Resources.PointMeasurement
                .EndEdit()      'letzte Daten stehen
            End With
        End If
        AddWerte()      'Die Daten vom Messgerät in die Messdatenbank übertragen
    End Sub

    ''' <summary>
    ''' Continuous counterpart of AddPunktDaten. The header's StartMessung is dtGeschrieben, which
    ''' WriteData has already advanced, so it equals the first row's stamp, and its end is written
    ''' later by EndeMessung. For example, a start at 10:00:00 with a 30 s interval gives 10:01:00,
    ''' because the start and the first tick each add one interval.
    ''' </summary>
    Private Sub AddVerlaufsDaten()
        If NeueMessung = True Then
            NeueMessung = False
            With MainFrm.MessungenBindingSource
                .AddNew()
                .Current("StartMessung") = dtGeschrieben
                .Current("KUNDENID") = MainFrm.KundenBindingSource.Current("KUNDENID")
                .Current("Bemerkung") = BemerkungTextBox.Text
                .Current("Techniker") = Techniker
                .Current("Messgerät") = MessgeraetName
                dtMessungStart = Now
                .Current("TypMessung") = My.Resources.ContinousMeasurement
                .EndEdit()      'letzte Daten stehen
            End With    'MainFrm.MessungenBindingSource
        End If
        AddWerte()      'Die Daten vom Messgerät in die Messdatenbank übertragen
    End Sub

    ''' <summary>
    ''' Writes dtGeschrieben as the end time when a header exists, commits the pending edits of both
    ''' binding sources and closes the form. NeueMessung is set back to True first, so the closing
    ''' handler that Close triggers does not end the measurement a second time. Any exception in
    ''' these steps is swallowed, and the form is closed in every case.
    ''' </summary>
    Private Sub EndeMessung()
        With MainFrm.MessungenBindingSource
            Try
                If Not NeueMessung Then .Current("EndeMessung") = dtGeschrieben
                .EndEdit()      'letzte Daten stehen

                MainFrm.MessdatenBindingSource.EndEdit()
                NeueMessung = True
                MessungWurdeBeendet = True
                MainFrm.ToolStripStatusLabel1.Text = My.Resources.MeasurementStopped
            Catch
            End Try
        End With    'MainFrm.MessungenBindingSource
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds one Messdaten row filled from the main form's latest device values and stamped with
    ''' dtGeschrieben to the second. KUNDENID and MESSORTID come from the current customer and the
    ''' current header, so AddPunktDaten or AddVerlaufsDaten must have made that header current
    ''' first.
    ''' </summary>
    Public Sub AddWerte()       'Diese Routine wird alle Zeit aufgerufen
        Dim aktWerte As DataRow
        With MainFrm.MessdatenBindingSource
            .AddNew()
            aktWerte = CType(MainFrm.MessdatenBindingSource.Current, DataRowView).Row
            'Geändert wegen Suchtermin, sie setzen auf Sekundengenauigkeit
            'Hier Werte in einem Datenrow 
            aktWerte("DatumUhrzeit") = dtGeschrieben.ToString("yyyy-MM-dd HH:mm:ss")
            aktWerte("KUNDENID") = MainFrm.KundenBindingSource.Current("KUNDENID")
            aktWerte("MESSORTID") = MainFrm.MessungenBindingSource.Current("MESSORTID")
            ' From here on a failing statement is skipped and the next one runs, including the
            ' demo read, EndEdit and the status update below. A value that a column refuses is
            ' left unset.
            On Error Resume Next
            aktWerte("O2") = MainFrm.HM_O2_Value
            aktWerte("CO") = MainFrm.HM_CO_Value
            aktWerte("NO") = MainFrm.HM_NO_Value
            aktWerte("NO2") = MainFrm.HM_NO2_Value
            aktWerte("SO2") = MainFrm.HM_SO2_Value
            aktWerte("Temp_Gas") = MainFrm.HM_TGAS_Value
            aktWerte("Temp_Luft") = MainFrm.HM_TLUFT_Value
            aktWerte("Temp_Sensor") = MainFrm.HM_TKESSEL_Value
            aktWerte("O2_Bezug") = MainFrm.HM_O2_Bezug_Value
            aktWerte("H2") = MainFrm.HM_H2_Value
            aktWerte("CxHy") = MainFrm.HM_CXHY_Value
            aktWerte("Zug") = MainFrm.HM_ZUG_Value
            aktWerte("CO2") = MainFrm.HM_CO2_Value
            aktWerte("Eta") = MainFrm.HM_ETA_Value
            aktWerte("Verluste") = MainFrm.HM_VERLUSTE_Value
            aktWerte("Lambda") = MainFrm.HM_LAMBDA_Value
            aktWerte("Taupunkt") = MainFrm.HM_TAUPUNKT_Value
            aktWerte("Seriennummer") = MainFrm.HM_SERIENNNUMMER_VALUE
            aktWerte("Luftdruck") = MainFrm.HM_LUFTDRUCK_Value
            aktWerte("S6") = MainFrm.HM_SEN6_Value
            aktWerte("Flow") = MainFrm.HM_VGAS_Value


            aktWerte("Brennstoff_Text") = MainFrm.OnlineBrennstoff                'Name aus dem Index
            aktWerte("Normiert") = MainFrm.HM_NORMIERT_VALUE

            'Einheit1


            aktWerte("CO_Einheit1") = MainFrm.HM_CO_berechnet_Value
            aktWerte("NO_Einheit1") = MainFrm.HM_NO_berechnet_Value
            aktWerte("NO2_Einheit1") = MainFrm.HM_NO2_berechnet_Value
            aktWerte("NOx_Einheit1") = MainFrm.HM_NOX_berechnet_Value
            aktWerte("SO2_Einheit1") = MainFrm.HM_SO2_berechnet_Value
            aktWerte("H2_Einheit1") = MainFrm.HM_H2_berechnet_Value
            aktWerte("S6_Einheit1") = MainFrm.HM_SEN6_berechnet_Value

            'sonstige Werte
            aktWerte("Reserved_N1") = MainFrm.HM_ANALOG1_Value
            aktWerte("Reserved_N2") = MainFrm.HM_ANALOG2_Value
            aktWerte("Einheit1_Index") = MainFrm.HM_EINHEIT1_INDEX_VALUE

            'Spaltenüberschriften anpassen Spalten CO_EINHEIT1 ...
            MainFrm.MessdatenDataGridView.Columns("CO_Einheit1").HeaderText = "CO [" & MainFrm.HM_CO_berechnet_Unit & "] "
            ' Like the CO heading above, each of these headings uses the CO unit text.
            MainFrm.MessdatenDataGridView.Columns("NO_Einheit1").HeaderText = "NO [" & MainFrm.HM_CO_berechnet_Unit & "] "
            MainFrm.MessdatenDataGridView.Columns("NO2_Einheit1").HeaderText = "NO2 [" & MainFrm.HM_CO_berechnet_Unit & "] "
            MainFrm.MessdatenDataGridView.Columns("NOx_Einheit1").HeaderText = "NOx [" & MainFrm.HM_CO_berechnet_Unit & "] "
            MainFrm.MessdatenDataGridView.Columns("SO2_Einheit1").HeaderText = "SO2 [" & MainFrm.HM_CO_berechnet_Unit & "] "
            MainFrm.MessdatenDataGridView.Columns("H2_Einheit1").HeaderText = "H2 [" & MainFrm.HM_CO_berechnet_Unit & "] "
            MainFrm.MessdatenDataGridView.Columns("S6_Einheit1").HeaderText = "S6 [" & MainFrm.HM_CO_berechnet_Unit & "] "

            ' For the demo device, the next demo line then overwrites the device values in this
            ' same row before it is committed.
            If MessgeraetName = My.Resources.DEMO Then CSVGetData()

            .EndEdit()      'letzte Daten stehen

            ' The status line is updated after each row, and WantsToRead is then set back to
            ' False.
            StatuszeileAnzeigen()
            'Das Messgerät synchronisieren
            MainFrm.WantsToRead = False
        End With
    End Sub

    ''' <summary>
    ''' Starts a continuous measurement, which needs the demo device or an open protocol connection.
    ''' It fixes interval and duration, computes CounterStop, calls WriteData once so that
    ''' dtGeschrieben already points one interval ahead, and starts PrecisionTimer. WBTimer_Tick
    ''' then writes the rows after each precision tick, and no header exists until the first row is
    ''' written.
    ''' </summary>
    Private Sub VerlaufOnlineStartButton_Click(sender As System.Object, e As System.EventArgs) Handles VerlaufOnlineStartButton.Click   'Verlaufsmessung starten
        LastTimeStamp = String.Empty
        If MessgeraetName = My.Resources.DEMO Or MainFrm.Protocol.IsOpen = True Then
            VerlaufOnlineStartButton.Enabled = False
            VerlaufOnlineStopButton.Enabled = True
            MessungWurdeBeendet = False                     'Beim Start einer Messung muss diese Variable noch False sein
            TypComboBox.Enabled = False                     'bei der Verlaufsmessung bleibt der Messtyp festgelegt
            PointCounter = 0
            MainFrm.MainTabControl.SelectedIndex = 4
            MessungLäuft = True
            MessungStartzeitpunkt = Now

            INTERVAL_ComboBox.Enabled = False
            DURATION_ComboBox.Enabled = False

            ' For example, "30 s" and "5 m" give 30 and 300, so CounterStop becomes 10.
            nIntervalls = GetSecondsFromComboBox(INTERVAL_ComboBox)
            nStops = GetSecondsFromComboBox(DURATION_ComboBox)

            Counter = 0
            ' CInt rounds to the nearest whole number, with ties going to even. A duration of at
            ' most half an interval therefore gives 0, which disables the automatic stop.
            CounterStop = CInt(nStops / nIntervalls)

            dtStartzeit = Now
            dtEndzeit = dtStartzeit.AddSeconds(nStops)

            dtGeschrieben = Now
            WriteData()

            ' Each row, the first too, waits for a tick of PrecisionTimer.
            behandelt = True
            ' Period in milliseconds, so 30 s gives 30000.
            PrecisionTimer.Start(nIntervalls * 1000)

        Else
            MessageBox.Show(My.Resources.NoConnectionToDevice, My.Resources.NoConnection, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    ''' <summary>
    ''' Stops the timer, re-enables the combo boxes and ends the measurement, and EndeMessung closes
    ''' the form. The point button, StopTimer_Tick and WBTimer_Tick call it as well.
    ''' </summary>
    Public Sub VerlaufOnlineStopButton_Click(sender As System.Object, e As System.EventArgs) Handles VerlaufOnlineStopButton.Click
        'Messungstimer anhalten!
        PrecisionTimer.Stop()

        'Enable buttons
        INTERVAL_ComboBox.Enabled = True
        DURATION_ComboBox.Enabled = True

        CloseDurchMessungBeendenButton = True           'damit beim Close des Formulars keine weiter Sicherheitsabfrage kommt
        EndeMessung()
        VerlaufOnlineStartButton.Enabled = True
        VerlaufOnlineStopButton.Enabled = False
        TypComboBox.Enabled = True
        MessungLäuft = False
    End Sub


    ''' <summary>
    ''' Adds a continuous row on each tick without calling WriteData. Counter and dtGeschrieben
    ''' therefore stay unchanged, and rows written here share one stamp.
    ''' </summary>
    Private Sub DemodatenTimer_Tick(sender As System.Object, e As System.EventArgs) Handles DemodatenTimer.Tick
        AddVerlaufsDaten()
        MainFrm.RefreshEinheit1()
    End Sub




    ''' <summary>
    ''' Validates the form and commits the pending edit of this form's own Messungen binding source,
    ''' not the main form's.
    ''' </summary>
    Private Sub MessungenBindingNavigatorSaveItem_Click(sender As System.Object, e As System.EventArgs)
        Me.Validate()
        Me.MessungenBindingSource.EndEdit()

    End Sub

    ''' <summary>
    ''' Writes the status line. For a continuous measurement it shows the count so far and, when an
    ''' automatic stop is set, the time left until dtEndzeit. For other types the label ends with
    ''' the stopped text, as it also does once MessungWurdeBeendet is set.
    ''' </summary>
    Private Sub StatuszeileAnzeigen()
        Dim diff As TimeSpan = Now.Subtract(dtMessungStart)
        Dim dt As DateTime = New DateTime
        dt = dt.Add(diff)
        Dim sT4 As String = My.Resources.MeasurementPoints
        Dim sT5 As String = My.Resources.PointMeasurementActive

        If TypComboBox.SelectedItem = My.Resources.ContinousMeasurement Then
            Dim Text As String
            Dim nDiff As Integer
            Dim dtDiff As Date
            ' Returning here leaves the label untouched and also skips the MessungWurdeBeendet
            ' check at the end.
            If Not PrecisionTimer.Running Then
                Text = String.Empty
                Exit Sub
            End If
            ' Counter includes the WriteData call made at start, so after the first row the text
            ' reads 2.
            Text = Counter.ToString() & " Messpunkte geschrieben"
            If CounterStop > 0 Then
                'Die Lebensdauer der Messung überwachen
                nDiff = CInt(DateDiff(DateInterval.Second, Now, dtEndzeit))
                ' Seconds left are turned into clock text, so 125 s gives "00:02:05".
                Dim ts As TimeSpan = TimeSpan.FromSeconds(nDiff)
                dtDiff = New DateTime(ts.Ticks)
                Text &= ", verbleibend " & dtDiff.ToString("HH:mm:ss")
            End If
            MainFrm.ToolStripStatusLabel1.Text = Text
        Else
            MainFrm.ToolStripStatusLabel1.Text = sT5 & MainFrm.MessdatenDataGridView.RowCount.ToString() & sT4
            MainFrm.ToolStripStatusLabel1.Text = My.Resources.MeasurementStopped
        End If

        If MessungWurdeBeendet = True Then MainFrm.ToolStripStatusLabel1.Text = My.Resources.MeasurementStopped
    End Sub

    ''' <summary>
    ''' Imports one CSV export as a single measurement in two passes. The first pass counts data
    ''' lines for the progress bar and takes the start time from the first data line and the end
    ''' time from the last. The second pass adds one Messdaten row per line. After two header lines,
    ''' each data line holds date and time in "dd.MM.yyyy" and "HH:mm:ss" form in columns 0 and 1.
    ''' </summary>
    Private Sub CSVDatenImportieren(ByVal aFilename As String)
        ' A line with fewer fields ends the second pass, and the rest of the file is not read.
        Const AnzMinVorgabeFelder As Integer = 5
        'Schwierigkeit: Kunden und Messort werden als Vorgabe angenommen, ohne dass eine Auswahlbox gezeigt wird
        If File.Exists(aFilename) = False Then
            MessageBox.Show(My.Resources.SelectedFileNoAccess, My.Resources.FileNotFound, MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim AnzProgressBar As Integer = 0
        Dim sLine1 As String = ""
        Dim sLine2 As String = ""
        Dim CSVHeader() As String       'Kopfzeile teilen
        Dim KopfMessungsStart1 As String = ""
        Dim KopfMessungsStart2 As String = ""
        Dim KopfMessungsEnde1 As String = ""
        Dim KopfMessungsEnde2 As String = ""
        Dim VDatum As String = ""
        Dim VUhrzeit As String = ""
        Dim sPart As String
        Dim StartzeitPunkt As DateTime
        Dim VDatumUhrzeitVorgabe As DateTime
        Try
            'Datei lesen NUMMERN
            sr = My.Computer.FileSystem.OpenTextFileReader(aFilename, System.Text.Encoding.Default)
            ' Both passes skip the comment line and the column-name line.
            sr.ReadLine()   'Kopfzeile Bemerkung
            sr.ReadLine()   'Spaltennamen
            If sr.Peek() > -1 Then
                sLine1 = sr.ReadLine()      'Beginnzeitpunkt
                AnzProgressBar += 1
            End If
            Do While sr.Peek() > -1
                sLine2 = sr.ReadLine()      'Endzeitpunkt
                AnzProgressBar += 1
            Loop
            CSVHeader = sLine1.Split(CChar(","))
            If CSVHeader.Count > 0 Then KopfMessungsStart1 = CSVHeader(0)
            If CSVHeader.Count > 1 Then KopfMessungsStart2 = CSVHeader(1)

            CSVHeader = sLine2.Split(CChar(","))
            If CSVHeader.Count > 0 Then KopfMessungsEnde1 = CSVHeader(0)
            If CSVHeader.Count > 1 Then KopfMessungsEnde2 = CSVHeader(1)
            ' With only one data line, sLine2 stays empty, its parse fails and the catch below
            ' applies.
            VDatumUhrzeitVorgabe = DateTime.ParseExact(KopfMessungsStart1 & " " & KopfMessungsStart2, "dd.MM.yyyy HH:mm:ss", Nothing)
            StartzeitPunkt = DateTime.ParseExact(KopfMessungsEnde1 & " " & KopfMessungsEnde2, "dd.MM.yyyy HH:mm:ss", Nothing)
        Catch ex As Exception
            ' Any failure in the first pass gives the fixed fallback time for both start and end,
            ' and a progress maximum of 0.
            AnzProgressBar = 0
            VDatumUhrzeitVorgabe = DateTime.ParseExact("01.01.1980 12:00:00", "dd.MM.yyyy HH:mm:ss", Nothing)
            StartzeitPunkt = DateTime.ParseExact("01.01.1980 12:00:00", "dd.MM.yyyy HH:mm:ss", Nothing)
        End Try

        ' The reader is closed between the passes and reopened below from the top of the file.
        If sr IsNot Nothing Then sr.Close()

        FortschrittFrm.ProgressBar.Minimum = 0
        FortschrittFrm.ProgressBar.Maximum = AnzProgressBar
        FortschrittFrm.ProgressBar.Value = 0
        FortschrittFrm.Show()


        ' The header takes the current customer and the type text, for example the
        ' continuous-measurement text set by SelectFileButton_Click.
        With MainFrm.MessungenBindingSource
            .AddNew()
            .Current("StartMessung") = VDatumUhrzeitVorgabe
            .Current("EndeMessung") = StartzeitPunkt
            .Current("KUNDENID") = MainFrm.KundenBindingSource.Current("KUNDENID")
            .Current("Bemerkung") = BemerkungTextBox.Text
            .Current("Techniker") = Techniker
            .Current("Messgerät") = MessgeraetName
            .Current("TypMessung") = TypComboBox.Text
            .EndEdit()
        End With

        'Hier die Lines einlesen
        'Nur in Verbindung mit Kunden- und Messortauswahl möglich        
        Dim bdsq As BindingSource = MainFrm.MessdatenBindingSource
        ' Second pass over the same file through the shared reader field.
        sr = My.Computer.FileSystem.OpenTextFileReader(aFilename, System.Text.Encoding.Default)
        sr.ReadLine()
        sr.ReadLine()
        Dim i As Integer = 0
        Do While sr.Peek() > -1
            bdsq.AddNew()
            'Hier aktuelle Kundennummer und Datensatznummer vorgeben
            bdsq.Current("KUNDENID") = MainFrm.KundenBindingSource.Current("KUNDENID")
            ' MESSORTID comes from the header that was just added.
            bdsq.Current("MESSORTID") = MainFrm.MessungenBindingSource.Current("MESSORTID")
            sPart = sr.ReadLine()
            i += 1
            'Progressbar fortschreiten lassen
            If i Mod 10 = 0 Then
                ' Every tenth line the bar and label are updated. The maximum is raised when the
                ' first pass counted fewer lines, as after its fallback set it to 0.
                If i > FortschrittFrm.ProgressBar.Maximum Then FortschrittFrm.ProgressBar.Maximum = i
                FortschrittFrm.ProgressBar.Value = i
                FortschrittFrm.Label.Text = i.ToString() & My.Resources.FromString & AnzProgressBar.ToString() & My.Resources.DatarowsFound
                FortschrittFrm.Label.Update()
            End If
            ' Keeps the bar in step between the tenth-line updates while it is below the maximum.
            If i < FortschrittFrm.ProgressBar.Maximum Then FortschrittFrm.ProgressBar.Value = i
            'Spalten immer teilen
            CSVHeader = sPart.Split(CChar(","))
            ' CancelEdit discards the row that was added for this line.
            If CSVHeader.Length < AnzMinVorgabeFelder Then
                bdsq.CancelEdit()
                Exit Do 'Keine wertvollen daten mehr
            End If
            If CSVHeader.Count > 0 Then VDatum = CSVHeader(0)
            If CSVHeader.Count > 1 Then VUhrzeit = CSVHeader(1)
            Dim dtStartzeitPunkt As DateTime
            'Exportiert wird Datum und Uhrzeit
            Try
                dtStartzeitPunkt = DateTime.ParseExact(VDatum & " " & VUhrzeit, "dd.MM.yyyy HH:mm:ss", Nothing)
            Catch ex As Exception
                dtStartzeitPunkt = DateTime.ParseExact("01.01.1980 12:00:00", "dd.MM.yyyy HH:mm:ss", Nothing)
            End Try
            ' A line whose date or time does not parse gets the fallback time instead of being
            ' skipped.
            bdsq.Current("DatumUhrzeit") = dtStartzeitPunkt
            FelderInDatensatz(CSVHeader)
            bdsq.EndEdit()      'letzte Daten sichern
        Loop

        If sr IsNot Nothing Then sr.Close()

        FortschrittFrm.Hide()
        ' The count shown is that of the rows written in the second pass.
        MessageBox.Show(My.Resources.ThereWere & bdsq.Count.ToString & " " & My.Resources.DatarowsImported & ".", My.Resources.ImportFinished, MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' Looks up a customer number. On success it moves the current customer there, which later
    ''' KUNDENID reads pick up. On failure it leaves the position unchanged and returns False.
    ''' </summary>
    Private Function KundeVorhanden(sKundennummer As String) As Boolean
        Dim iIndex = MainFrm.KundenBindingSource.Find("Kundennummer", sKundennummer)
        If (iIndex) > (-1) Then
            MainFrm.KundenBindingSource.Position = iIndex
            MainFrm.KundenDataGridView.Update()
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Does the same lookup as KundeVorhanden. After the move, its answer is whether
    ''' MessorteDataGridView shows any rows.
    ''' </summary>
    Private Function MessortVorhandenBeiKunde(sKundennummer As String) As Boolean
        Dim iIndex = MainFrm.KundenBindingSource.Find("Kundennummer", sKundennummer)
        If (iIndex) > (-1) Then
            MainFrm.KundenBindingSource.Position = iIndex
            MainFrm.KundenDataGridView.Update()
            MainFrm.MessorteDataGridView.Update()
            If MainFrm.MessorteDataGridView.RowCount = 0 Then
                Return False
            Else
                Return True
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Imports a CSV file in which each line is its own point measurement with its own customer.
    ''' Each accepted line gets a Messungen header with equal start and end and one Messdaten row.
    ''' An unknown customer number from column 38 is added as a new customer with a standard site
    ''' from column 37, and a known customer missing that site gets one too. The Cancel button stops
    ''' the import after the current line.
    ''' </summary>
    Public Sub CSVDatenImportierenmitKundenZuordnung(ByVal sFilename As String)
        Dim AnzImportiert As Integer
        Dim sVDatum As String = ""
        Dim sVUhrzeit As String = ""
        Dim CSVHeader() As String
        Dim sFelder As String
        'Keine Abfrage des Kunden, wenn vorgeben, soll der Inhalt des vorgegebenen Spalte au den Spaltenuhalt geprüft werden
        Dim sKundenV As String
        Dim sKundennummer As String
        Dim bKundeVorhanden As Boolean
        Dim bMessortVorhandenBeiKunde As Boolean
        ' A missing file returns without any message.
        If File.Exists(sFilename) = False Then
            Exit Sub
        End If
        Dim fi As FileInfo
        AnzImportiert = 0

        'Jetzt wird Datei-Verfügbarkeit statt Kunden- und Messortverfügbarkeit geprüft
        sr = My.Computer.FileSystem.OpenTextFileReader(sFilename, System.Text.Encoding.Default)
        fi = My.Computer.FileSystem.GetFileInfo(sFilename)
        FortschrittFrm.Show(Me)
        FortschrittFrm.ProgressBar.Minimum = 0
        FortschrittFrm.ProgressBar.Maximum = CInt(fi.Length)
        FortschrittFrm.ProgressBar.Value = 0
        FortschrittFrm.Button.Enabled = True
        FortschrittFrm.Button.Visible = True
        FortschrittFrm.Button.Text = My.Resources.Cancel
        FortschrittFrm.ButtonClicked = False
        FortschrittFrm.Label.Text = My.Resources.Fileimport & ": " & sFilename & vbCrLf & My.Resources.Progress & ": " & ((FortschrittFrm.ProgressBar.Value / fi.Length) * 100).ToString("F") & "%"
        While sr.Peek() > -1 And FortschrittFrm.ButtonClicked = False
            sFelder = sr.ReadLine()
            FortschrittFrm.ProgressBar.Value += sFelder.Length
            FortschrittFrm.Label.Text = My.Resources.Fileimport & ": " & sFilename & vbCrLf & My.Resources.Progress & ": " & ((FortschrittFrm.ProgressBar.Value / fi.Length) * 100).ToString("F") & "%"
            ' DoEvents lets the progress form repaint and lets its Cancel click set ButtonClicked,
            ' which the loop condition checks.
            Application.DoEvents()
            CSVHeader = sFelder.Split(CChar(","))
            '-> Kunde, Messort, Datenzeile und Endezeile bestimmen
            sKundenV = ""       'Kunde nicht vorgegeben
            ' Each line needs at least 39 fields. A shorter one, such as an empty last line, is
            ' skipped.
            If CSVHeader.Count < 39 Then Continue While
            ' Column 38 holds the customer number, column 37 the site and column 36 the remark,
            ' from which all spaces are removed.
            sKundennummer = Trim(CSVHeader(38))

            If CSVHeader.Count > 38 Then sKundenV = sKundennummer

            ' A known number moves the current customer to it, and the steps below write under
            ' that customer.
            bKundeVorhanden = KundeVorhanden(sKundenV)

            If bKundeVorhanden = True Then
                bMessortVorhandenBeiKunde = MessortVorhandenBeiKunde(sKundenV)
                If bMessortVorhandenBeiKunde = False Then
                    'Fehlermeldung Messort für Kunde kann nicht angelegt werden, Messort 1 wird angelegt
                    MessageBox.Show(My.Resources.NoMeasuringPlaceForCustomer & sKundenV & vbLf & My.Resources.StandardMeasurementsiteCreated, My.Resources.Information, MessageBoxButtons.OK, MessageBoxIcon.Information)
                    ' Site name from column 37, with trailing spaces removed.
                    Dim sMessortCSV As String = CSVHeader(37)
                    MainFrm.StandardMessortAnlegen(sMessortCSV.TrimEnd(CChar(" ")), "")
                End If
                Dim Vorhanden As Boolean = False
                Dim iIndex As Integer
                ' Searches the first grid column for the site name from column 37, and a match
                ' becomes the current site.
                For iIndex = 0 To MainFrm.MessorteDataGridView.Rows.Count - 1
                    'Wert aus CSV mit Listenelement abgleichen
                    If MainFrm.MessorteDataGridView.Rows(iIndex).Cells(0).Value.ToString().Trim() = CSVHeader(37).Trim() Then
                        'Vorhanden
                        MainFrm.MessorteBindingSource.Position = iIndex
                        MainFrm.MessungenDataGridView.Update()
                        Vorhanden = True
                        Exit For
                    End If
                Next

                Dim sMessort As String = CSVHeader(37).Trim()

                ' A site still not found is created.
                If Vorhanden = False Then
                    MainFrm.StandardMessortAnlegen(sMessort, "")
                End If

                '-> Messdaten schreiben
                CSVHeader = sFelder.Split(CChar(","))

                If CSVHeader.Count > 0 Then sVDatum = CSVHeader(0)
                If CSVHeader.Count > 1 Then sVUhrzeit = CSVHeader(1)
                ' Any exception in this block, such as a date or time not in "dd.MM.yyyy HH:mm:ss"
                ' form, drops the rest of the line without a message. A header that was already
                ' committed stays.
                If sVDatum <> "" Then
                    Dim dtVDatumUhrzeit As Object = Nothing
                    Try
                        dtVDatumUhrzeit = DateTime.ParseExact(sVDatum & " " & sVUhrzeit, "dd.MM.yyyy HH:mm:ss", Nothing)

                        With MainFrm.MessungenBindingSource
                            .AddNew()
                            .Current("StartMessung") = dtVDatumUhrzeit
                            .Current("KUNDENID") = MainFrm.KundenBindingSource.Current("KUNDENID")
                            .Current("Bemerkung") = CSVHeader(36).Replace(" ", "")
                            .Current("Techniker") = GlobalModule.Techniker
                            .Current("Messgerät") = GlobalModule.MessgeraetName
                            .Current("TypMessung") = My.Resources.PointMeasurement
                            .Current("EndeMessung") = dtVDatumUhrzeit
                            .EndEdit()
                            AnzImportiert += 1
                        End With    'MainFrm.MessungenBindingSource
                        'Kopfsatzdaten bekannt, Daten protokollieren
                        Dim bdsq As BindingSource = MainFrm.MessdatenBindingSource
                        bdsq.AddNew()
                        bdsq.Current("KUNDENID") = MainFrm.KundenBindingSource.Current("KUNDENID")
                        bdsq.Current("MESSORTID") = MainFrm.MessungenBindingSource.Current("MESSORTID")
                        If CSVHeader.Count > 0 Then sVDatum = CSVHeader(0)
                        If CSVHeader.Count > 1 Then sVUhrzeit = CSVHeader(1)
                        dtVDatumUhrzeit = DateTime.ParseExact(sVDatum & " " & sVUhrzeit, "dd.MM.yyyy HH:mm:ss", Nothing)
                        bdsq.Current("DatumUhrzeit") = dtVDatumUhrzeit
                        FelderInDatensatz(CSVHeader)
                        bdsq.EndEdit()      'letzte Daten sichern

                    Catch ex As Exception
                    End Try
                Else
                    ' With an empty date the first ParseExact here throws, so the catch below
                    ' takes over.
                    Try
                        Dim dtVDatumUhrzeit As Date
                        dtVDatumUhrzeit = DateTime.ParseExact(sVDatum & " " & sVUhrzeit, "dd.MM.yyyy HH:mm:ss", Nothing)

                        With MainFrm.MessungenBindingSource
                            .AddNew()
                            .Current("StartMessung") = dtVDatumUhrzeit
                            .Current("KUNDENID") = MainFrm.KundenBindingSource.Current("KUNDENID")
                            .Current("Bemerkung") = CSVHeader(36).Replace(" ", "")
                            .Current("Techniker") = GlobalModule.Techniker
                            .Current("Messgerät") = GlobalModule.MessgeraetName
                            .Current("TypMessung") = My.Resources.PointMeasurement
                            .Current("EndeMessung") = dtVDatumUhrzeit
                            .EndEdit()
                            AnzImportiert += 1
                        End With    'MainFrm.MessungenBindingSource
                        'Kopfsatzdaten bekannt, Daten protokollieren
                        Dim bdsq As BindingSource = MainFrm.MessdatenBindingSource
                        bdsq.AddNew()
                        bdsq.Current("KUNDENID") = MainFrm.KundenBindingSource.Current("KUNDENID")
                        bdsq.Current("MESSORTID") = MainFrm.MessungenBindingSource.Current("MESSORTID")
                        If CSVHeader.Count > 0 Then sVDatum = CSVHeader(0)
                        If CSVHeader.Count > 1 Then sVUhrzeit = CSVHeader(1)
                        If sVDatum = "00.00.0000" Or sVDatum = "" Then
                            Dim t As Date = Date.Now
                            sVDatum = t.ToShortDateString
                        End If

                        If sVUhrzeit = "00:00:00" Or sVUhrzeit = "" Then
                            Dim t As Date = Date.Now
                            sVUhrzeit = t.ToLongTimeString
                        End If

                        dtVDatumUhrzeit = DateTime.ParseExact(sVDatum & " " & sVUhrzeit, "dd.MM.yyyy HH:mm:ss", Nothing)
                        bdsq.Current("DatumUhrzeit") = dtVDatumUhrzeit
                        FelderInDatensatz(CSVHeader)
                        bdsq.EndEdit()      'letzte Daten sichern
                    Catch thex As Exception
                    End Try
                End If
            Else
                ' For an unknown customer, a new customer row holding only the number is appended
                ' and becomes current, and a standard site is created from column 37.
                MainFrm.KundenBindingSource.MoveLast()
                MainFrm.KundenBindingSource.AddNew()
                MainFrm.KundenBindingSource.Current("Kundennummer") = sKundenV
                MainFrm.KundenBindingSource.EndEdit()
                CSVHeader = sFelder.Split(CChar(","))
                MainFrm.StandardMessortAnlegen(CSVHeader(37).Trim(), "")

                '-> Messdaten schreiben
                If CSVHeader.Count > 0 Then sVDatum = CSVHeader(0)
                If CSVHeader.Count > 1 Then sVUhrzeit = CSVHeader(1)

                ' Lines with an empty or all-zero date or time still get the new customer and
                ' site, but no measurement.
                If Not (sVDatum = "00.00.0000" OrElse sVDatum = "" _
                         OrElse sVUhrzeit = "00:00:00" OrElse sVUhrzeit = "") Then

                    ' Times containing AM or PM are read with the invariant culture as a 12-hour
                    ' clock without seconds, and all other times as a 24-hour clock with seconds.
                    ' No Try surrounds this branch, so a parse error leaves the method with the
                    ' exception.
                    Dim VDatumUhrzeit As DateTime
                    'Anscheinend ist das US-englische Format hier gefragt
                    If sVUhrzeit.Contains("AM") Or sVUhrzeit.Contains("PM") Then
                        VDatumUhrzeit = DateTime.ParseExact(sVDatum & " " & sVUhrzeit, "dd'.'MM'.'yyyy hh':'mm tt", System.Globalization.CultureInfo.InvariantCulture)
                    Else
                        VDatumUhrzeit = DateTime.ParseExact(sVDatum & " " & sVUhrzeit, "dd.MM.yyyy HH:mm:ss", Nothing)
                    End If

                    With MainFrm.MessungenBindingSource
                        .AddNew()
                        .Current("StartMessung") = VDatumUhrzeit
                        .Current("KUNDENID") = MainFrm.KundenBindingSource.Current("KUNDENID")
                        .Current("Bemerkung") = CSVHeader(36).Replace(" ", "")
                        .Current("Techniker") = GlobalModule.Techniker
                        .Current("Messgerät") = GlobalModule.MessgeraetName
                        .Current("TypMessung") = My.Resources.PointMeasurement
                        .Current("EndeMessung") = VDatumUhrzeit
                        .EndEdit()      'letzte Daten sichern
                        AnzImportiert += 1
                    End With    'MainFrm.MessungenBindingSource
                    'Kopfsatzdaten bekannt, Daten protokollieren
                    Dim bdsq As BindingSource = MainFrm.MessdatenBindingSource
                    bdsq.AddNew()

                    bdsq.Current("KUNDENID") = MainFrm.KundenBindingSource.Current("KUNDENID")
                    bdsq.Current("MESSORTID") = MainFrm.MessungenBindingSource.Current("MESSORTID")
                    If CSVHeader.Count > 0 Then sVDatum = CSVHeader(0)
                    If CSVHeader.Count > 1 Then sVUhrzeit = CSVHeader(1)
                    If sVDatum = "00.00.0000" Or sVDatum = "" Then
                        Dim t As Date = Date.Now
                        sVDatum = t.ToShortDateString
                    End If

                    If sVUhrzeit = "00:00:00" Or sVUhrzeit = "" Then
                        Dim t As Date = Date.Now
                        sVUhrzeit = t.ToLongTimeString
                    End If

                    If sVUhrzeit.Contains("AM") Or sVUhrzeit.Contains("PM") Then
                        VDatumUhrzeit = DateTime.ParseExact(sVDatum & " " & sVUhrzeit, "dd'.'MM'.'yyyy hh':'mm tt", System.Globalization.CultureInfo.InvariantCulture)
                    Else
                        VDatumUhrzeit = DateTime.ParseExact(sVDatum & " " & sVUhrzeit, "dd.MM.yyyy HH:mm:ss", Nothing)

                    End If

                    bdsq.Current("DatumUhrzeit") = VDatumUhrzeit
                    FelderInDatensatz(CSVHeader)
                    bdsq.EndEdit()      'letzte Daten sichern
                End If
            End If

        End While

        ' The progress form and reader are closed, and the summary appears only when at least one
        ' line was imported.
        FortschrittFrm.Close()
        If sr IsNot Nothing Then sr.Close()

        If AnzImportiert > 0 Then
            MessageBox.Show(My.Resources.ThereWere & AnzImportiert.ToString & My.Resources.PointmeasurementReadAndAccounted, My.Resources.ImportSuccessful, MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

    End Sub

    Private Sub IntervallMaskedTextBox_TextChanged(sender As Object, e As System.EventArgs)

    End Sub


    ''' <summary>
    ''' Stops the measurement once more whole seconds than nStopAfterSec have passed since
    ''' tcStartzeit. Integer division drops fractions, so 2999 ms count as 2 s.
    ''' </summary>
    Private Sub StopTimer_Tick(sender As Object, e As System.EventArgs) Handles StopTimer.Tick
        Dim diff As Integer = (System.Environment.TickCount() - tcStartzeit) \ 1000
        If diff > nStopAfterSec Then
            StopTimer.Enabled = False
            VerlaufOnlineStopButton_Click(Me, Nothing)
        Else

        End If
    End Sub

    ''' <summary>
    ''' Only records the time and clears behandelt. WBTimer_Tick then writes the row itself.
    ''' </summary>
    Public Sub PrecisionTimerTick() Handles PrecisionTimer.Tick
        dtlastfired = Now
        behandelt = False
    End Sub

    ''' <summary>
    ''' Reads a combo entry of the form number, space, unit, where the unit is s, m or h, and
    ''' returns seconds. For example, "30 s" gives 30, "5 m" gives 300 and "1 h" gives 3600. A
    ''' number that does not parse gives 0, and an unknown unit keeps the bare number.
    ''' </summary>
    Private Function GetSecondsFromComboBox(ByVal aComboBox As ComboBox) As Integer
        ' Geht auch einfacherer: aComboBox.Text

        Dim sText As String = CStr(aComboBox.Items.Item(aComboBox.SelectedIndex)) '30 Sekunden
        Dim sParts() As String = sText.Split(CChar(" "))
        Dim nSec As Integer = 0
        Dim sZ As String = sParts(0)
        ' Split always returns at least one element, so sParts(0) exists even for empty text.
        If sParts.Count > 0 Then Integer.TryParse(sZ, nSec)
        If sParts.Count > 1 Then
            If sParts(1) = "s" Then nSec *= 1
            If sParts(1) = "m" Then nSec *= 60
            If sParts(1) = "h" Then nSec = nSec * 60 * 60
        End If
        Return nSec
    End Function

    ''' <summary>
    ''' Called once per row, before the row is added, so the new row gets the advanced stamp.
    ''' </summary>
    Public Sub WriteData()
        Counter += 1
        dtGeschrieben = dtGeschrieben.AddSeconds(nIntervalls)
    End Sub

    ''' <summary>
    ''' Polls the timer handshake, checking for the stop first. With CounterStop 10, rows are
    ''' written with Counter 2 through 11, ten in all, and the tick after that stops the
    ''' measurement. A row is written only while PrecisionTimer is running and only after a
    ''' precision tick.
    ''' </summary>
    Private Sub WBTimer_Tick(sender As Object, e As System.EventArgs) Handles WBTimer.Tick
        If CounterStop > 0 Then
            If Counter > CounterStop Then
                VerlaufOnlineStopButton_Click(Me, Nothing)
                Exit Sub
            End If
        End If
        If (Not behandelt) And PrecisionTimer.Running Then
            WriteData()
            AddVerlaufsDaten()
            MainFrm.RefreshEinheit1()
            behandelt = True
        End If
    End Sub
End Class
