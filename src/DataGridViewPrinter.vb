Imports System.Drawing.Printing

''' <summary>
''' Pages a DataGridView onto a PrintDocument: on each page the title, the header row and the rows that fit;
''' columns wider than the page go on to further pages. PrintPage calls DrawDataGridView once per page; the page
''' is the area within the margins of the document's page settings.
''' </summary>
Public Class DataGridViewPrinter
    Private ReadOnly Grid As DataGridView
    Private ReadOnly Dokument As PrintDocument
    Private ReadOnly Zentriert, MitTitel, MitSeitenzahl As Boolean
    Private ReadOnly Titel As String
    Private ReadOnly TitelFont As Font
    Private ReadOnly TitelFarbe As Color
    Private ReadOnly Gruppen As New List(Of List(Of DataGridViewColumn))
    Private Zeilen As List(Of DataGridViewRow)
    Private Gruppe, Zeile, Seite As Integer

    Public Sub New(ByVal aDataGridView As DataGridView, ByVal aPrintDocument As PrintDocument, ByVal CenterOnPage As Boolean,
                   ByVal WithTitle As Boolean, ByVal aTitleText As String, ByVal aTitleFont As Font, ByVal aTitleColor As Color,
                   ByVal WithPaging As Boolean)
        Grid = aDataGridView
        Dokument = aPrintDocument
        Zentriert = CenterOnPage
        MitTitel = WithTitle
        Titel = aTitleText
        TitelFont = aTitleFont
        TitelFarbe = aTitleColor
        MitSeitenzahl = WithPaging
    End Sub

    ''' <summary>Draws the next page; True while pages remain.</summary>
    Public Function DrawDataGridView(ByVal g As Graphics) As Boolean
        ' The page within its margins comes from the document (a printer's Graphics has no clip bounds under Mono), in
        ' hundredths of an inch; drawn in points, where libgdiplus' printing places text whatever the unit, with the
        ' columns' pixels taken as points.
        g.PageUnit = GraphicsUnit.Point
        Dim Bereich As RectangleF
        With Dokument.DefaultPageSettings
            Dim Papier = If(.Landscape, New Size(.PaperSize.Height, .PaperSize.Width), New Size(.PaperSize.Width, .PaperSize.Height))
            Bereich = RectangleF.FromLTRB(.Margins.Left * 0.72F, .Margins.Top * 0.72F, (Papier.Width - .Margins.Right) * 0.72F, (Papier.Height - .Margins.Bottom) * 0.72F)
        End With
        If Zeilen Is Nothing Then Vorbereiten(Bereich.Width)
        Dim Schrift = If(Grid.DefaultCellStyle.Font, Grid.Font)
        Dim Kopfschrift As New Font(Schrift, FontStyle.Bold)
        Dim Spalten = Gruppen(Gruppe)
        Dim Breite = Spalten.Sum(Function(c) c.Width)
        Dim x0 = Bereich.Left + If(Zentriert, (Bereich.Width - Breite) / 2, 0)
        Dim y = Bereich.Top
        Seite += 1

        If MitTitel Then
            Dim Groesse = g.MeasureString(Titel, TitelFont)
            Using Pinsel As New SolidBrush(TitelFarbe)
                g.DrawString(Titel, TitelFont, Pinsel, If(Zentriert, Bereich.Left + (Bereich.Width - Groesse.Width) / 2, Bereich.Left), y)
            End Using
            y += Groesse.Height + 10
        End If
        Dim Unten = Bereich.Bottom - If(MitSeitenzahl, Schrift.GetHeight(g) + 10, 0)

        Dim Kopfhoehe = Kopfschrift.GetHeight(g) + 6
        Zeichne(g, Spalten, Function(c) c.HeaderText, Kopfschrift, x0, y, Kopfhoehe, Brushes.LightGray)
        y += Kopfhoehe

        Dim Zeilenhoehe = Schrift.GetHeight(g) + 6
        Dim Erste = True
        Do While Zeile < Zeilen.Count AndAlso (Erste OrElse y + Zeilenhoehe <= Unten)
            Dim r = Zeilen(Zeile)
            Zeichne(g, Spalten, Function(c) Convert.ToString(r.Cells(c.Index).FormattedValue), Schrift, x0, y, Zeilenhoehe, Brushes.White)
            y += Zeilenhoehe
            Zeile += 1
            Erste = False
        Loop

        If MitSeitenzahl Then
            Dim Nummer = Seite.ToString
            g.DrawString(Nummer, Schrift, Brushes.Black, Bereich.Left + (Bereich.Width - g.MeasureString(Nummer, Schrift).Width) / 2, Bereich.Bottom - Schrift.GetHeight(g))
        End If

        If Zeile >= Zeilen.Count Then
            Zeile = 0
            Gruppe += 1
        End If
        Return Gruppe < Gruppen.Count
    End Function

    ' Visible rows and columns; the columns in display order, grouped into sets that fit the page width.
    Private Sub Vorbereiten(ByVal Seitenbreite As Single)
        Zeilen = Grid.Rows.Cast(Of DataGridViewRow).Where(Function(r) r.Visible AndAlso Not r.IsNewRow).ToList()
        Dim Breite As Single = 0
        For Each c In Grid.Columns.Cast(Of DataGridViewColumn).Where(Function(s) s.Visible).OrderBy(Function(s) s.DisplayIndex)
            If Gruppen.Count = 0 OrElse Breite + c.Width > Seitenbreite Then
                Gruppen.Add(New List(Of DataGridViewColumn))
                Breite = 0
            End If
            Gruppen.Last().Add(c)
            Breite += c.Width
        Next
        If Gruppen.Count = 0 Then Gruppen.Add(New List(Of DataGridViewColumn))
    End Sub

    Private Sub Zeichne(ByVal g As Graphics, ByVal Spalten As List(Of DataGridViewColumn), ByVal Text As Func(Of DataGridViewColumn, String),
                        ByVal Schrift As Font, ByVal x As Single, ByVal y As Single, ByVal h As Single, ByVal Grund As Brush)
        For Each c In Spalten
            g.FillRectangle(Grund, x, y, c.Width, h)
            g.DrawRectangle(Pens.Black, x, y, c.Width, h)
            ' Drawn from a point and shortened to the cell: libgdiplus' printing drops text drawn into a layout
            ' rectangle or a clip.
            Dim t = Text(c)
            Do While t.Length > 1 AndAlso g.MeasureString(t, Schrift).Width > c.Width - 2
                t = t.Remove(t.Length - 2) & "…"
            Loop
            g.DrawString(t, Schrift, Brushes.Black, x + 2, y + 3)
            x += c.Width
        Next
    End Sub

End Class
