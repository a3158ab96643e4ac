' Exports the customers selected in the main form's customer grid to a comma-separated text file
' in the configured CSV folder. Übertragen asks before overwriting an existing file and then calls
' MessorteAlsCSVSchreiben, which looks up each selected customer's measuring sites in the dataset.
' It writes one record per site and per measurement number. Each record is a run of
' comma-separated fields padded with commas to 510 characters. InsertAtPosition places the
' customer's name and address after fixed comma counts.
Imports System.IO
Imports System.Text

Public Class KundenZumGerätFrm

    ''' <summary>
    ''' VorbelegteMessungen is the number of measurements per site; with the default 0 the inner
    ''' loop never runs, so the file is emptied and gets no records.
    ''' </summary>
    Public Sub Übertragen(Optional VorbelegteMessungen As Int32 = 0)
        Dim sFilename As String
        sFilename = My.Settings.CSVIOFolder & My.Resources.J2KDVTXT
        If (System.IO.File.Exists(sFilename)) Then
            ' Only an explicit Yes continues; No, Cancel or closing the dialog leaves the existing
            ' file untouched.
            If MessageBox.Show(My.Resources.TheFile & sFilename & My.Resources.Exists & vbLf & My.Resources.OverwriteFileQuestion, My.Resources.TransferCustomer, MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question) <> DialogResult.Yes Then
                Exit Sub
            End If
        End If
        MessorteAlsCSVSchreiben(sFilename, VorbelegteMessungen)
    End Sub

    ''' <summary>
    ''' Zero or a negative count gives an empty string; Dup(",", 36) gives 36 commas, so the next
    ''' text starts in field 37.
    ''' </summary>
    Public Function Dup(ByVal zeichen As Char, ByVal anzahl As Int32) As String
        Dim s_res As String = ""
        Dim i As Int32

        For i = 1 To anzahl
            s_res = s_res & zeichen
        Next

        Return s_res
    End Function

    ''' <summary>
    ''' Appends s2 right after the x-th comma, counting from 1, for example "a,b,c" with "X" at 2
    ''' becomes "a,b,Xc". If s has fewer than x commas it comes back unchanged.
    ''' </summary>
    Private Sub InsertAtPosition(ByRef s As String, s2 As String, x As Int32)
        Dim i As Int32 = 0
        Dim p As Int32 = 0
        Dim s_res As String = ""
        For i = 0 To s.Length - 1
            s_res = s_res & s.Chars(i)
            If s.Chars(i) = "," Then
                p = p + 1
                If p = x Then
                    s_res = s_res & s2
                End If
            End If
        Next
        s = s_res
    End Sub

    Private Sub MessorteAlsCSVSchreiben(sFilename As String, Optional MessungenAnzahl As Int32 = 0)
        Dim s As String
        Dim Name As String = My.Resources.NULL
        Dim Kundennummer As String = My.Resources.NULL
        Dim Messort As String = My.Resources.NULL
        Dim Messungenname As String = My.Resources.Measurement
        Dim writer As StreamWriter = Nothing
        Dim mDataGrid As DataGridView = MainFrm.KundenDataGridView

        Dim anz As Int32 = 0

        ' With no selected rows nothing is written and no message is shown.
        If mDataGrid.SelectedRows.Count > 0 Then
            Try
                ' Delete everything before writing
                writer = New StreamWriter(sFilename, False, Encoding.Default)

                ' Asked once for all customers; pressing Cancel returns an empty string, giving
                ' names such as " 1", " 2".
                Dim MName As String = InputBox(My.Resources.NameOfMeasurementQuestion, My.Resources.Naming, My.Resources.Measurement)
                Dim i As Int32
                For i = mDataGrid.SelectedRows.Count - 1 To 0 Step -1
                    Dim selRow As DataGridViewRow = mDataGrid.SelectedRows(i)
                    Kundennummer = selRow.Cells(0).Value

                    ' Single quotes are doubled so the customer number stays one literal in the
                    ' filter expression.
                    Dim rowK() As DataRow = MainFrm.DAS5DatabaseDataSet.Kunden.Select("Kundennummer = '" & Kundennummer.Replace("'", "''") & "'")
                    Dim rowM() As DataRow = MainFrm.DAS5DatabaseDataSet.Messorte.Select("KUNDENID = " & rowK(0).Item("KUNDENID"))

                    Dim j As Int32
                    For j = 0 To rowM.Length - 1
                        For n As Int32 = 1 To MessungenAnzahl
                            Name = MName
                            Messort = rowM(j).Item("Anlagennummer").ToString
                            ' replace commas
                            Name = Name.Replace(",", ";")
                            Messort = Messort.Replace(",", ";")
                            Kundennummer = Kundennummer.Replace(",", ";")
                            Messungenname = Name & " " & n.ToString

                            ' The layout is 36 empty fields, then the measurement name, the site
                            ' number and the customer number in fields 37 to 39, padded with
                            ' commas up to 510 characters.
                            s = Dup(",", 36) & Messungenname & "," & Messort & "," & Kundennummer
                            While s.Length < 510
                                s = s & ","
                            End While

                            ' Commas in these values become semicolons, so inserting them does not
                            ' add commas that would shift the 51st and 52nd positions used next.
                            Dim Kundenname = rowK(0).Item("Name").ToString
                            Dim kStrasse = rowK(0).Item("Strasse").ToString
                            Dim kStadt = rowK(0).Item("PLZ").ToString & " " & rowK(0).Item("Ort").ToString
                            Kundenname = Kundenname.Replace(",", ";")
                            kStrasse = kStrasse.Replace(",", ";")
                            kStadt = kStadt.Replace(",", ";")

                            ' The name goes after the 50th comma, the street after the 51st, and
                            ' the postcode plus city after the 52nd.
                            InsertAtPosition(s, Kundenname, 50)
                            InsertAtPosition(s, kStrasse, 51)
                            InsertAtPosition(s, kStadt, 52)

                            ' The insertions lengthen the line, so cutting back to 510 mostly
                            ' drops trailing padding commas; 30 inserted characters remove the
                            ' last 30.
                            s = Microsoft.VisualBasic.Left(s, 510)

                            writer.WriteLine(s)
                            anz = anz + 1
                            writer.Flush()
                        Next
                    Next
                Next
                MessageBox.Show(anz.ToString & " " & My.Resources.CustomersSuccessfullyTransfered, My.Resources.TransferSuccesfull, MessageBoxButtons.OK)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            ' The writer is closed whether the loop finished or an exception was shown.
            If Not writer Is Nothing Then
                writer.Close()
            End If
        End If

    End Sub

    Private Sub KundenAlsCSVSchreiben(sFilename As String)
        Dim s As String

        Dim mDataGrid As DataGridView = MainFrm.KundenDataGridView
        Dim anz As Int32 = 0

        If mDataGrid.SelectedRows.Count > 0 Then
            Dim writer As StreamWriter = Nothing
            Try
                writer = New StreamWriter(sFilename, False)

                For Each selRow As DataGridViewRow In mDataGrid.SelectedRows

                    Dim sFirmenname As String = selRow.Cells(2).Value
                    Dim sOrt As String = selRow.Cells(4).Value
                    Dim sKundennummer As String = selRow.Cells(0).Value

                    ' Same 510-character layout, but filled directly from grid columns 2, 4 and 0
                    ' with no address insertion.
                    s = Dup(",", 36) & sFirmenname & "," & sOrt & "," & sKundennummer
                    While s.Length < 510
                        s = s & ","
                    End While

                    writer.WriteLine(s)
                    anz = anz + 1
                Next


                writer.Flush()
                MessageBox.Show(anz.ToString & My.Resources.CustomersSuccessfullyTransfered, My.Resources.TransferSuccesfull, MessageBoxButtons.OK)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
            If Not writer Is Nothing Then
                writer.Close()
            End If
        End If
    End Sub

    Private Sub KundenZumGerätFrm_FormClosed(sender As System.Object, e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed
        ' Releases the form's resources as soon as it has been closed.
        Dispose()
    End Sub
End Class
