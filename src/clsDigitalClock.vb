Imports System.Drawing.Drawing2D

''' <summary>
''' Draws a big-display tile: a dark rounded background and values in seven-segment digits.
''' The digit height is the font's size (the tiles use pixel fonts).
''' </summary>
Public Class clsDigitalClock
    ''' <summary>
    ''' All drawing goes to the Graphics passed to the constructor; the class never disposes it.
    ''' </summary>
    Private G As Graphics

    ' Segments a (top), b, c (right), d (bottom), e, f (left), g (middle) of each character.
    Private Shared ReadOnly Segmente As New Dictionary(Of Char, String) From {
        {"0"c, "abcdef"}, {"1"c, "bc"}, {"2"c, "abdeg"}, {"3"c, "abcdg"}, {"4"c, "bcfg"},
        {"5"c, "acdfg"}, {"6"c, "acdefg"}, {"7"c, "abc"}, {"8"c, "abcdefg"}, {"9"c, "abcdfg"}, {"-"c, "g"}}

    Public Sub New(g As Graphics)
        Me.G = g
    End Sub

    Public Sub DrawRoundedRectangle(Size As Size)
        ' The corner radius is a tenth of the shorter side, at least 2; a 200 by 60 tile gives r =
        ' 6, and the arcs end 2 pixels short of the right and bottom edges.
        Dim r = Math.Max(2, Math.Min(Size.Width, Size.Height) \ 10)
        Using Pfad As New GraphicsPath
            Pfad.AddArc(1, 1, 2 * r, 2 * r, 180, 90)
            Pfad.AddArc(Size.Width - 2 * r - 2, 1, 2 * r, 2 * r, 270, 90)
            Pfad.AddArc(Size.Width - 2 * r - 2, Size.Height - 2 * r - 2, 2 * r, 2 * r, 0, 90)
            Pfad.AddArc(1, Size.Height - 2 * r - 2, 2 * r, 2 * r, 90, 90)
            Pfad.CloseFigure()
            ' The smoothing mode stays set on G after this call and applies to any later drawing
            ' through it.
            G.SmoothingMode = SmoothingMode.AntiAlias
            G.FillPath(Brushes.Black, Pfad)
        End Using
    End Sub

    Private Function Breite(c As Char, h As Single) As Single
        ' The advance is a quarter of the height for a point or comma and 0.6 of it otherwise; at
        ' size 20, "12.5" measures 12 + 12 + 5 + 12 = 41.
        Return If(c = "."c Or c = ","c, h / 4, h * 0.6F)
    End Function

    Public Function MeasureString(Text As String, Font As Font) As SizeF
        Return New SizeF(Text.Sum(Function(c) Breite(c, Font.Size)), Font.Size)
    End Function

    Public Sub DrawSegmentString(Text As String, Font As Font, Brush As Brush, X As Single, Y As Single)
        ' Digits are 0.45 of the height wide, so the rest of the 0.6 advance is the gap to the
        ' next one; at size 20, w = 9 and the stroke t = 2.
        Dim h = Font.Size, w = h * 0.45F, t = h / 10
        Using Stift As New Pen(Brush, t) With {.StartCap = LineCap.Round, .EndCap = LineCap.Round}
            For Each c In Text
                If c = "."c Or c = ","c Then
                    G.FillEllipse(Brush, X, Y + h - t, t * 1.5F, t * 1.5F)
                ElseIf Segmente.ContainsKey(c) Then
                    Dim m = h / 2
                    For Each s In Segmente(c)
                        Select Case s
                            ' Each segment is shortened by t at both ends so that neighbouring
                            ' segments, even with their round caps, stay apart at the corners.
                            Case "a"c : G.DrawLine(Stift, X + t, Y, X + w - t, Y)
                            Case "b"c : G.DrawLine(Stift, X + w, Y + t, X + w, Y + m - t)
                            Case "c"c : G.DrawLine(Stift, X + w, Y + m + t, X + w, Y + h - t)
                            Case "d"c : G.DrawLine(Stift, X + t, Y + h, X + w - t, Y + h)
                            Case "e"c : G.DrawLine(Stift, X, Y + m + t, X, Y + h - t)
                            Case "f"c : G.DrawLine(Stift, X, Y + t, X, Y + m - t)
                            Case "g"c : G.DrawLine(Stift, X + t, Y + m, X + w - t, Y + m)
                        End Select
                    Next
                Else
                    ' Characters without segments are drawn as plain font text but still advance
                    ' 0.6 of the height, whatever the glyph's real width.
                    G.DrawString(c, Font, Brush, X, Y)
                End If
                X += Breite(c, h)
            Next
        End Using
    End Sub
End Class
