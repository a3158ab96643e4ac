' Exports measurement data to a file the user picks, by rendering an RDLC local report. Each click
' handler first stops the seconds timer. It then fills a ReportParameter array through the class's
' Prepare… helpers, shows a save dialog, and binds the data sources and a report definition chosen
' by language. Finally it renders the report to bytes, writes them to the chosen file and opens
' that file. The GetFormularFile_… functions choose the .rdlc file next to the executable from
' My.Settings.Sprache. In both handlers, Finally turns the timer back on and disposes the viewer
' on every path.
Imports System.Threading
Imports System.IO
Imports System.Management
Imports Microsoft.Reporting.WinForms
Imports System.Windows.Forms.DataVisualization.Charting

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ' Code added 140203
    Private Sub ButtonPdfExport_Click(sender As System.Object, e As System.EventArgs)

        Dim bytes() As Byte
        ' The viewer is never shown on screen. It only hosts LocalReport for rendering and is
        ' disposed in Finally.
        Dim MeinReportViewer As New ReportViewer
        ' The name "Gasmessung" must match a dataset name in the report definition. The rows come
        ' from whatever MessdatenBindingSource holds at render time.
        Dim ReportDataQuelle As New ReportDataSource("Gasmessung", MessdatenBindingSource)
        ' An upper bound of 31 gives 32 slots, indices 0..31.
        Dim Reportparameter(31) As ReportParameter

        ' Stop the seconds timer for the whole export. It is turned back on at the end, also when
        ' the dialog is cancelled or the export fails.
        SekundenTimer.Enabled = False
        Try

            ' Array.Resize keeps any existing entries and grows the array to 45 slots (0..44)
            ' before PrepareExportOnlineMessung fills it.
            Array.Resize(Reportparameter, 45)

            PrepareExportOnlineMessung(Reportparameter)

            ' Code added 13.11.2013
            ' **** Messung als PDF speichern ****
            '-----------------------------------------------
            Dim mySaveFileDialog As New SaveFileDialog()

            mySaveFileDialog.AddExtension = True
            ' The same resource string is used here as the file extension and below as the render
            ' format passed to Render.
            mySaveFileDialog.DefaultExt = My.Resources.PdfExtension


            mySaveFileDialog.Filter = My.Resources.PdfAllFilesFilter

            mySaveFileDialog.RestoreDirectory = True

            ' On Cancel nothing is rendered or written, and Finally still turns the timer back on.
            If mySaveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then

                Dim diagrammtype As Boolean
                ' Only a sender named "ButtonPdfExport" takes the offline-measurement diagram; any
                ' other button takes the online chart. DirectCast throws InvalidCastException if
                ' the sender is not a Button.
                If DirectCast(sender, System.Windows.Forms.Button).Name = "ButtonPdfExport" Then
                    diagrammtype = True 'PDF-Export als Off-Line-Messung-Export
                Else
                    diagrammtype = False
                End If

                If diagrammtype Then
                    GetMeasurementDiagramm() 'Get Diagram vom MdiWindowSelected

                Else
                    ' The online case then overwrites parameter 28 (txtReportTitle) with the first
                    ' title of OnlineChart. Titles.Item(0) throws if the chart has no title.
                    GetOnlineDiagramm() 'Get Diagram vom Online Messung
                    ' Report Diagramm hinzufügen
                    Reportparameter(28) = New ReportParameter("txtReportTitle", OnlineChart.Titles.Item(0).Text)
                End If

                'Bound der ReportViewer den ReportDataSource and ReportParmeter
                MeinReportViewer.LocalReport.ReportPath = GetFormularFile_Report1()
                ' The report path is set first because SetParameters checks each parameter name
                ' against the parameters declared in that definition.
                MeinReportViewer.LocalReport.DataSources.Add(ReportDataQuelle)
                'Lokal Report kann auf EmbarRessource zugriff, default ist false
                MeinReportViewer.LocalReport.EnableExternalImages = True
                ' Every parameter name set by PrepareExportOnlineMessung and at index 28 must
                ' exist in the Report1 definition for the chosen language.
                MeinReportViewer.LocalReport.SetParameters(Reportparameter)
                MeinReportViewer.LocalReport.Refresh()

                'export report to PDF
                bytes = MeinReportViewer.LocalReport.Render(My.Resources.PdfExtension)
                MeinReportViewer.LocalReport.GetDocumentMap()
                MeinReportViewer.LocalReport.GetTotalPages()

                ' Releases the sandbox AppDomain that the local report used for rendering, once
                ' the bytes are available.
                MeinReportViewer.LocalReport.ReleaseSandboxAppDomain()
                Dim stream As System.IO.Stream = Nothing

                ' Only opening, writing and launching the file are caught here. An exception from
                ' Render above is not caught and leaves the handler through Finally.
                Try
                    ' OpenFile creates or overwrites the chosen file. It runs only after rendering
                    ' succeeded, so a render failure leaves an existing file unchanged.
                    stream = mySaveFileDialog.OpenFile

                    If Not (stream Is Nothing) Then

                        ' The stream is closed before Process.Start, so the file is complete and
                        ' released when the associated program opens it.
                        stream.Write(bytes, 0, bytes.Length)
                        stream.Close()

                        ' Starting a process with a document path opens the file in the program
                        ' the shell associates with its extension.
                        System.Diagnostics.Process.Start(mySaveFileDialog.FileName)


                    End If

                Catch Exception As Exception

                    ' Any failure while creating, writing or opening the saved file shows its cause.
                    If stream IsNot Nothing Then stream.Close()
                    MessageBox.Show(Exception.Message, My.Resources.ErrorString, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Try
            End If

            bytes = Nothing
        Finally
            ' This runs after success, after Cancel, and when an exception escapes, including one
            ' from rendering.
            SekundenTimer.Enabled = True
            MeinReportViewer.Dispose()
        End Try

    End Sub

    'Print Seite 1,2 und 4 des PDF 
    Function GetFormularFile_Messung() As String
        ' Only the three exact culture strings are recognised. Any other value, for example
        ' "de-AT", falls back to the English definition. The path is StartupPath plus the file
        ' name, so the .rdlc file must sit next to the executable.
        Dim FormularFile As String
        If My.Settings.Sprache = "de-DE" Then
            FormularFile = System.Windows.Forms.Application.StartupPath + "\Messung.rdlc"

        ElseIf My.Settings.Sprache = "en-US" Then
            FormularFile = System.Windows.Forms.Application.StartupPath + "\Messung_en.rdlc"

        ElseIf My.Settings.Sprache = "fr-FR" Then
            FormularFile = System.Windows.Forms.Application.StartupPath + "\Messung_fr.rdlc"
        Else
            FormularFile = System.Windows.Forms.Application.StartupPath + "\Messung_en.rdlc"
        End If

        Return FormularFile
    End Function

    ' Edit  28.01.2014
    'Print Seite 1 des PDFS

    Function GetFormularFile_Report1() As String
        ' Uses the same language mapping as GetFormularFile_Messung: de-DE gives Report1.rdlc,
        ' fr-FR gives Report1_fr.rdlc, and en-US or any other value gives Report1_en.rdlc.
        Dim FormularFile As String
        If My.Settings.Sprache = "de-DE" Then
            FormularFile = System.Windows.Forms.Application.StartupPath + "\Report1.rdlc"

        ElseIf My.Settings.Sprache = "en-US" Then
            FormularFile = System.Windows.Forms.Application.StartupPath + "\Report1_en.rdlc"

        ElseIf My.Settings.Sprache = "fr-FR" Then
            FormularFile = System.Windows.Forms.Application.StartupPath + "\Report1_fr.rdlc"
        Else
            FormularFile = System.Windows.Forms.Application.StartupPath + "\Report1_en.rdlc"
        End If
        Return FormularFile
    End Function

    ' Edit  28.01.2014
    'Print Seite 3 des PDFS
    Function GetFormularFile_Report3() As String
        ' Uses the same mapping for the Report3 definition, with Report3_en.rdlc for en-US and for
        ' every unrecognised setting.
        Dim FormularFile As String
        If My.Settings.Sprache = "de-DE" Then
            FormularFile = System.Windows.Forms.Application.StartupPath + "\Report3.rdlc"

        ElseIf My.Settings.Sprache = "en-US" Then
            FormularFile = System.Windows.Forms.Application.StartupPath + "\Report3_en.rdlc"

        ElseIf My.Settings.Sprache = "fr-FR" Then
            FormularFile = System.Windows.Forms.Application.StartupPath + "\Report3_fr.rdlc"
        Else
            FormularFile = System.Windows.Forms.Application.StartupPath + "\Report3_en.rdlc"
        End If
        Return FormularFile
    End Function


    ''' <summary>
    ''' Has three paths. From "ButtonPdfExportPunkt" with an Excel file name, it builds three tables
    ''' for the Messung definition. From that button with any other name, it renders Report3 from a
    ''' prepared point table. From any other button, it renders Report3 from the live
    ''' MessdatenBindingSource.
    ''' </summary>
    Private Sub ButtonPdfExportPunkt_Click(sender As System.Object, e As System.EventArgs)

        Dim bytes() As Byte
        Dim MeinReportViewer As New ReportViewer
        Dim messungReportDataSource As ReportDataSource = Nothing
        Dim daten_ReportDataSource As ReportDataSource = Nothing
        Dim messort_ReportDataSource As ReportDataSource = Nothing
        Dim messungTable As DataTable = Nothing
        Dim datenTable As DataTable = Nothing
        Dim messortTable As DataTable = Nothing

        ' An upper bound of 50 gives 51 slots for the Prepare helpers; the Excel path later cuts
        ' the array to 20.
        Dim Reportparameter(50) As ReportParameter
        Dim i As Integer
        Dim j As Integer

        Dim mySenderButton As System.Windows.Forms.Button = DirectCast(sender, System.Windows.Forms.Button)

        SekundenTimer.Enabled = False
        Try
            PrepareExportOnlineMessung(Reportparameter)

            Dim mySaveFileDialog As New SaveFileDialog()

            mySaveFileDialog.AddExtension = True
            i = 0
            j = 0
            'Z-Z für die Anzahl j Records suchen.
            For i = 0 To MessdatenDataGridView.Rows.Count - 1
                If MessdatenDataGridView.Rows(i).Selected Then
                    j = j + 1
                End If
            Next i

            ' AndAlso binds tighter than Or. PDF is therefore the default when 1 to 10 rows are
            ' selected or when the sender is not the point button. With 0 or more than 10 selected
            ' rows on the point button, for example 12, the Excel extension and filter are used
            ' instead.
            If ((j >= 1) AndAlso (j <= 10)) Or (Not mySenderButton.Name = "ButtonPdfExportPunkt") Then

                mySaveFileDialog.DefaultExt = My.Resources.PdfExtension
                mySaveFileDialog.Filter = My.Resources.PdfExcelAllFilesFilter

            Else
                mySaveFileDialog.DefaultExt = My.Resources.ExcelExtension
                mySaveFileDialog.Filter = My.Resources.ExcelAllFilesFilter

            End If
            mySaveFileDialog.RestoreDirectory = True

            If mySaveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' Only the point button can reach the Excel table path. For other senders the
                ' output format is still decided by the file name further down.
                If mySenderButton.Name = "ButtonPdfExportPunkt" Then  ' *** Online Punktmessung ****
                    ' True when the file name ends in ".<ExcelExtension>", as the format check below.
                    Dim File_Type As Boolean = mySaveFileDialog.FileName.ToLower.EndsWith("." & My.Resources.ExcelExtension.ToLower)
                    If File_Type Then
                        messungTable = Nothing
                        datenTable = Nothing
                        messortTable = Nothing

                        ' Reads the title from index 29, which PrepareExportOnlineMessung must
                        ' have filled. It is read before the resize below discards every index
                        ' from 20 up.
                        Dim Report_Titel As String = Reportparameter(29).Values(0)

                        'Daten auf der Summen/Result Seite belegen
                        'Als Kessel, Brenner und Motorangabe die in XML, doer DB dabei stehen
                        PrepareExcelTable(Reportparameter, messungTable, datenTable, messortTable, Report_Titel)

                        ' Array.Resize keeps indices 0..19, and each of them is replaced on the
                        ' following lines. No value from PrepareExportOnlineMessung reaches this
                        ' report's parameters.
                        Array.Resize(Reportparameter, 20)

                        ' This constructor sets only a name, taken from the NULL resource, and
                        ' gives no value.
                        Reportparameter(0) = New ReportParameter(My.Resources.NULL)

                        ' Each value is read late-bound by column name from the current row of
                        ' MessorteBindingSource, so a current row with these columns must exist.
                        ' DBNull values become empty strings through ToString.
                        Reportparameter(1) = New ReportParameter("txtKessel_HER", MessorteBindingSource.Current("Kessel_Hersteller").ToString())
                        Reportparameter(2) = New ReportParameter("txtKessel_TYP", MessorteBindingSource.Current("Kessel_Typ").ToString)
                        ' Power and unit are joined with one space, so "25" and "kW" give "25 kW".
                        ' An empty unit leaves a trailing space.
                        Reportparameter(3) = New ReportParameter("txtKessel_LEIST", MessorteBindingSource.Current("Kessel_Leistung").ToString() & " " & MessorteBindingSource.Current("Kessel_Leistung_Einheit").ToString)
                        Reportparameter(4) = New ReportParameter("txtKessel_JAHR", MessorteBindingSource.Current("Kessel_Herstellungsjahr").ToString())
                        Reportparameter(5) = New ReportParameter("txtKessel_MN", MessorteBindingSource.Current("Kessel_Modellnummer").ToString())
                        Reportparameter(6) = New ReportParameter("txtKessel_SN", MessorteBindingSource.Current("Kessel_Seriennummer").ToString())

                        Reportparameter(7) = New ReportParameter("txtBrenner_HER", MessorteBindingSource.Current("Brenner_Hersteller").ToString())
                        Reportparameter(8) = New ReportParameter("txtBrenner_TYP", MessorteBindingSource.Current("Brenner_Typ").ToString)
                        Reportparameter(9) = New ReportParameter("txtBrenner_LEIST", MessorteBindingSource.Current("Brenner_Leistung").ToString() & " " & MessorteBindingSource.Current("Brenner_Leistung_Einheit").ToString)
                        Reportparameter(10) = New ReportParameter("txtBrenner_JAHR", MessorteBindingSource.Current("Brenner_Herstellungsjahr").ToString())
                        Reportparameter(11) = New ReportParameter("txtBrenner_MN", MessorteBindingSource.Current("Brenner_Artikelnummer").ToString())
                        Reportparameter(12) = New ReportParameter("txtBrenner_SN", MessorteBindingSource.Current("Brenner_Seriennummer").ToString())

                        Reportparameter(13) = New ReportParameter("txtMotor_HER", MessorteBindingSource.Current("Motor_Hersteller").ToString())
                        Reportparameter(14) = New ReportParameter("txtMotor_TYP", MessorteBindingSource.Current("Motor_Typ").ToString)
                        Dim einheit As String = MessorteBindingSource.Current("Motor_Leistung_Einheit").ToString()
                        Reportparameter(15) = New ReportParameter("txtMotor_LEIST", MessorteBindingSource.Current("Motor_Leistung").ToString() & " " & einheit)
                        Reportparameter(16) = New ReportParameter("txtMotor_JAHR", MessorteBindingSource.Current("Motor_Herstellungsjahr").ToString())
                        Reportparameter(17) = New ReportParameter("txtMotor_MN", MessorteBindingSource.Current("Motor_Modellnummer").ToString())
                        Reportparameter(18) = New ReportParameter("txtMotor_SN", MessorteBindingSource.Current("Motor_Seriennummer").ToString())

                        ' The CxHy unit is fixed to ppm here rather than taken from the data.
                        Reportparameter(19) = New ReportParameter("txtCxHyEinheit", "[ppm]")


                        ' The names Messungen, Daten and Messorte must match datasets in the
                        ' Messung definition. Messorte and Daten are added here, and Messungen is
                        ' added after the branches.
                        messungReportDataSource = New ReportDataSource("Messungen", messungTable)
                        daten_ReportDataSource = New ReportDataSource("Daten", datenTable)
                        messort_ReportDataSource = New ReportDataSource("Messorte", messortTable)

                        MeinReportViewer.LocalReport.ReportPath = GetFormularFile_Messung()
                        MeinReportViewer.LocalReport.DataSources.Add(messort_ReportDataSource)
                        MeinReportViewer.LocalReport.DataSources.Add(daten_ReportDataSource)
                    Else
                        ' The PDF path from the point button passes the full 51-slot array and
                        ' gets back the table for the "Messungen" dataset.
                        PrepareExportPunktMessungTabelle(Reportparameter, messungTable)
                        messungReportDataSource = New ReportDataSource("Messungen", messungTable)

                        MeinReportViewer.LocalReport.ReportPath = GetFormularFile_Report3()
                    End If
                Else
                    ' Other senders bind the live MessdatenBindingSource under the dataset name
                    ' "Messdaten" instead of a built table.
                    PrepareExportPunktMessungOnline(Reportparameter)
                    messungReportDataSource = New ReportDataSource("Messdaten", MessdatenBindingSource)

                    MeinReportViewer.LocalReport.ReportPath = GetFormularFile_Report3()
                End If

                ' Each of the three branches assigns messungReportDataSource, so this single Add
                ' serves all of them.
                MeinReportViewer.LocalReport.DataSources.Add(messungReportDataSource)

                'Lokal Report kann auf EmbarRessource zugriff, default ist false
                MeinReportViewer.LocalReport.EnableExternalImages = True
                MeinReportViewer.LocalReport.SetParameters(Reportparameter)
                MeinReportViewer.LocalReport.Refresh()

                'export report to PDF
                Dim Export_FileFormat As String = My.Resources.PdfExtension
                ' The format comes from the last four characters of the name, for example
                ' "C:\x\run.pdf" gives ".pdf". When neither suffix matches, the PDF format set
                ' above is kept.
                If (mySaveFileDialog.FileName.Substring(mySaveFileDialog.FileName.Length - 4, 4).ToLower = "." & My.Resources.PdfExtension.ToLower) Then
                    Export_FileFormat = My.Resources.PdfExtension
                End If
                If (mySaveFileDialog.FileName.Substring(mySaveFileDialog.FileName.Length - 4, 4).ToLower = "." & My.Resources.ExcelExtension.ToLower) Then
                    ' My.Resources.EXCEL is the render format name, which is a different resource
                    ' from the Excel file extension.
                    Export_FileFormat = My.Resources.EXCEL
                End If
                bytes = MeinReportViewer.LocalReport.Render(Export_FileFormat)
                MeinReportViewer.LocalReport.GetDocumentMap()
                MeinReportViewer.LocalReport.GetTotalPages()

                MeinReportViewer.LocalReport.ReleaseSandboxAppDomain()
                Dim stream As System.IO.Stream = Nothing

                Try
                    stream = mySaveFileDialog.OpenFile

                    If Not (stream Is Nothing) Then

                        stream.Write(bytes, 0, bytes.Length)
                        stream.Close()

                        ' As in ButtonPdfExport_Click, the file is closed before the shell opens
                        ' it in its associated program.
                        System.Diagnostics.Process.Start(mySaveFileDialog.FileName)


                    End If

                Catch Exception As Exception

                    ' Closing here covers a Write that fails after OpenFile has already created
                    ' the file.
                    If stream IsNot Nothing Then stream.Close()
                    MessageBox.Show(Exception.Message, My.Resources.ErrorString, System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)

                End Try
            End If
            bytes = Nothing
        Finally
            ' Like the first handler, this turns the timer back on and frees the viewer whether
            ' the user cancelled, succeeded or hit an exception.
            SekundenTimer.Enabled = True
            MeinReportViewer.Dispose()
        End Try

    End Sub
End Class
