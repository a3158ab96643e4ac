' Stand-in for the J2KN flue-gas analyzer (a device that can't be had here). It speaks DAS51's
' line protocol (README, "Analyzer protocol") on TCP 127.0.0.1; socat bridges it to a
' pseudo-terminal as a serial device. It answers from a readings file, read again at each request:
' lines "<code>=<value>" (e.g. "03=20.9", decimals as written; "---" is no valid reading),
' "SN=<serial number>", "B5=<fuel name>"; "#" starts a comment.
' Start: mono J2KNAnalyzer.exe <readings file> [port, 4000 unless given]
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading

Module J2KNAnalyzer
    Dim Datei As String

    Sub Main(args As String())
        Datei = args(0)
        Dim Listener As New TcpListener(IPAddress.Loopback, If(args.Length > 1, CInt(args(1)), 4000))
        Listener.Start()
        Console.WriteLine("J2KN stand-in listening on " & Listener.LocalEndpoint.ToString)
        Do
            Dim Client = Listener.AcceptTcpClient()
            Dim t As New Thread(Sub() Bediene(Client)) With {.IsBackground = True}
            t.Start()
        Loop
    End Sub

    Private Sub Bediene(Client As TcpClient)
        Try
            Using s = Client.GetStream(), r As New StreamReader(s, New UTF8Encoding(False)),
                  w As New StreamWriter(s, New UTF8Encoding(False)) With {.NewLine = vbCrLf, .AutoFlush = True}
                Do
                    Dim Zeile = r.ReadLine()
                    If Zeile Is Nothing Then Exit Do
                    Zeile = Zeile.Trim()
                    If Zeile = "" Then Continue Do
                    w.WriteLine(Antwort(Zeile))
                Loop
            End Using
        Catch ex As IOException
        End Try
        Client.Close()
    End Sub

    Private Function Antwort(Anfrage As String) As String
        Dim Werte As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each z In File.ReadAllLines(Datei, Encoding.UTF8)
            Dim i = z.IndexOf("="c)
            If z.StartsWith("#") OrElse i < 1 Then Continue For
            Werte(z.Substring(0, i).Trim()) = z.Substring(i + 1).Trim()
        Next
        Dim Code = Anfrage.Substring(1)
        Dim Wert As String = Nothing
        Werte.TryGetValue(If(Anfrage = "N", "SN", Code), Wert)
        Select Case Anfrage(0)
            Case "N"c
                Return "N;" & If(Wert, "1")
            Case "T"c
                Return Anfrage & ";" & Wert
            Case "V"c
                Dim Zahl As Decimal
                If Wert Is Nothing OrElse Not Decimal.TryParse(Wert, Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, Zahl) Then
                    Return Anfrage & ";32767;0"
                End If
                Dim Deci = If(Wert.Contains("."), Wert.Length - Wert.IndexOf("."c) - 1, 0)
                Return Anfrage & ";" & CInt(Zahl * CDec(10 ^ Deci)).ToString & ";" & Deci
        End Select
        Return "?" & Anfrage
    End Function
End Module
