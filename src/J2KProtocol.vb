Imports System.IO
Imports System.IO.Ports
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Line protocol of the J2KN analyzer over a serial port or TCP (README, "Analyzer protocol"):
''' "N" answers "N;serial number", "V" & code answers "V" & code & ";raw;decimals",
''' "T" & code answers "T" & code & ";text". A raw value of 32767 is no valid reading.
''' </summary>
Public Class J2KProtocol

    ''' <summary>
    ''' One reading. Index is the hex code as a number ("4E" gives 78), Value is the raw integer,
    ''' Deci is its decimal count, and Shown tells whether it is meant to be listed.
    ''' </summary>
    Public Structure DataStructure
        Public Index As Integer
        Public Name As String
        Public Unit As String
        Public Value As Integer
        Public Deci As Integer
        Public Shown As Boolean
    End Structure

    ''' <summary>
    ''' GetValue starts every reading with this value, so a failed request leaves it in place.
    ''' </summary>
    Public Const UngueltigerWert As Integer = 32767

    Private Port As SerialPort
    Private Client As TcpClient
    Private Strom As Stream
    Private Reader As StreamReader
    Private Writer As StreamWriter
    ''' <summary>
    ''' Filled by the caller through AddLastReadValue. Lookups by Index take the first match, so the
    ''' first entry wins when a code is added twice.
    ''' </summary>
    Private LastValues As New List(Of DataStructure)
    Private mSerialnumber As Integer

    ''' <summary>
    ''' Closes any earlier connection first. Any exception while opening or in Verbinde closes
    ''' everything again and gives False.
    ''' </summary>
    Public Function ConnectToJ2KNOn(Port As String, Baud As Integer) As Boolean
        CloseConnection()
        Try
            Try
                Me.Port = New SerialPort(Port, Baud, Parity.None, 8, StopBits.One) With {.ReadTimeout = 1000}
                Me.Port.Open()
                Strom = Me.Port.BaseStream
            Catch ex As IOException When File.Exists(Port)
                ' Mono sets DTR on opening, which a pseudo-terminal refuses; it is then used as a file.
                Me.Port = Nothing
                ' A buffer size of 1 keeps each written request from waiting in the FileStream's
                ' buffer.
                Strom = New FileStream(Port, FileMode.Open, FileAccess.ReadWrite, FileShare.ReadWrite, 1)
            End Try
            Return Verbinde()
        Catch ex As Exception
            CloseConnection()
            Return False
        End Try
    End Function

    Public Function ConnectToJ2KNOnTcp(Host As String, Port As Integer) As Boolean
        CloseConnection()
        Try
            Client = New TcpClient
            ' ConnectAsync is waited on for at most 3000 ms. A timeout becomes an IOException, so
            ' the shared Catch closes the client.
            If Not Client.ConnectAsync(Host, Port).Wait(3000) Then Throw New IOException(Host)
            Strom = Client.GetStream
            Return Verbinde()
        Catch ex As Exception
            CloseConnection()
            Return False
        End Try
    End Function

    ' The analyzer counts as found when it answers the serial number request.
    Private Function Verbinde() As Boolean
        ' Reader and writer wrap the same stream. UTF8Encoding(False) keeps the writer from
        ' sending a byte order mark, AutoFlush sends each request at once, and NewLine ends it
        ' with CR LF.
        Reader = New StreamReader(Strom, New UTF8Encoding(False))
        Writer = New StreamWriter(Strom, New UTF8Encoding(False)) With {.NewLine = vbCrLf, .AutoFlush = True}
        Dim Antwort = Anfrage("N")
        ' A missing answer, or one that is not an integer, means no analyzer. For example,
        ' "N;12345" yields Antwort "12345" and Serialnumber 12345.
        If Antwort Is Nothing OrElse Not Integer.TryParse(Antwort, mSerialnumber) Then
            CloseConnection()
            Return False
        End If
        Return True
    End Function

    ' Sends one request line and returns the text after "request;", or Nothing when the line
    ' is lost; a lost line closes the connection.
    Private Function Anfrage(Befehl As String) As String
        ' A set Reader is the sign of an open connection, both here and in IsOpen; CloseConnection
        ' clears it.
        If Reader Is Nothing Then Return Nothing
        Try
            Writer.WriteLine(Befehl)
            Dim Zeile As String
            Do
                Dim Lesen = Reader.ReadLineAsync()
                ' Each line gets 2000 ms. A timeout or the end of the stream throws, and the Catch
                ' then closes the connection.
                If Not Lesen.Wait(2000) OrElse Lesen.Result Is Nothing Then Throw New IOException(Befehl)
                Zeile = Lesen.Result
            Loop Until Zeile.StartsWith(Befehl & ";")
            Return Zeile.Substring(Befehl.Length + 1)
        Catch ex As Exception
            CloseConnection()
            Return Nothing
        End Try
    End Function

    Public Function IsOpen() As Boolean
        Return Reader IsNot Nothing
    End Function

    ''' <summary>
    ''' Reader and Writer are only dropped. The stream, port and client are closed and set to
    ''' Nothing, so a second call finds nothing left to close.
    ''' </summary>
    Public Sub CloseConnection()
        Reader = Nothing
        Writer = Nothing
        If Strom IsNot Nothing Then Strom.Close()
        If Port IsNot Nothing Then Port.Close()
        If Client IsNot Nothing Then Client.Close()
        Strom = Nothing
        Port = Nothing
        Client = Nothing
    End Sub

    Public ReadOnly Property Serialnumber As Integer
        Get
            Return mSerialnumber
        End Get
    End Property

    Public Function GetValue(Code As String) As DataStructure
        ' Convert.ToInt32 throws on a code that is not hex. Every reading starts as shown, with
        ' Value set to UngueltigerWert.
        Dim Wert As New DataStructure With {.Index = Convert.ToInt32(Code, 16), .Value = UngueltigerWert, .Shown = True}
        Select Case Code
            Case "03" : Wert.Name = My.Resources.O2 : Wert.Unit = "%"
            Case "04" : Wert.Name = My.Resources.CO : Wert.Unit = "ppm"
            Case "21" : Wert.Name = My.Resources.CO & " " & My.Resources.Berechnet : Wert.Unit = "ppm"
            Case "05" : Wert.Name = My.Resources.NO : Wert.Unit = "ppm"
            Case "28" : Wert.Name = My.Resources.NO & " " & My.Resources.Berechnet : Wert.Unit = "ppm"
            Case "06" : Wert.Name = My.Resources.NO2 : Wert.Unit = "ppm"
            Case "29" : Wert.Name = My.Resources.NO2 & " " & My.Resources.Berechnet : Wert.Unit = "ppm"
            Case "4E" : Wert.Name = My.Resources.NOx & " " & My.Resources.Berechnet : Wert.Unit = "ppm"
            Case "07" : Wert.Name = My.Resources.SO2 : Wert.Unit = "ppm"
            Case "2A" : Wert.Name = My.Resources.SO2 & " " & My.Resources.Berechnet : Wert.Unit = "ppm"
            Case "2F" : Wert.Name = "H2" : Wert.Unit = "ppm"
            Case "4F" : Wert.Name = "H2 " & My.Resources.Berechnet : Wert.Unit = "ppm"
            Case "30" : Wert.Name = "S6" : Wert.Unit = "ppm"
            Case "50" : Wert.Name = "S6 " & My.Resources.Berechnet : Wert.Unit = "ppm"
            Case "08" : Wert.Name = "CxHy" : Wert.Unit = "ppm"
            Case "0B" : Wert.Name = My.Resources.TempGas : Wert.Unit = "°C"
            Case "0A" : Wert.Name = My.Resources.TempAir : Wert.Unit = "°C"
            Case "4D" : Wert.Name = My.Resources.Luftdruck : Wert.Unit = "hPa"
            Case "0F" : Wert.Name = "CO2" : Wert.Unit = "%"
            Case "0D" : Wert.Name = "Lambda" : Wert.Unit = ""
            Case "3D" : Wert.Name = My.Resources.Verluste : Wert.Unit = "%"
            Case "0E" : Wert.Name = My.Resources.Wirkungsgrad : Wert.Unit = "%"
            Case "4C" : Wert.Name = My.Resources.Taupunkt : Wert.Unit = "°C"
            Case "09" : Wert.Name = My.Resources.Zug : Wert.Unit = "hPa"
            Case "2E" : Wert.Name = My.Resources.Stroemung : Wert.Unit = "m/s"
            Case "24" : Wert.Name = "Analog 1" : Wert.Unit = "V"
            Case "27" : Wert.Name = "Analog 2" : Wert.Unit = "V"
            ' 0C is read for HM_TKESSEL only; C3 is shown last, where the online point report reads it.
            Case "0C" : Wert.Name = My.Resources.TempBoiler : Wert.Unit = "°C" : Wert.Shown = False
            Case "C3" : Wert.Name = My.Resources.O2Bezug : Wert.Unit = "%"
            ' An unlisted code is named by the code itself, has no unit and is hidden.
            Case Else : Wert.Name = Code : Wert.Unit = "" : Wert.Shown = False
        End Select
        Dim Antwort = Anfrage("V" & Code)
        If Antwort IsNot Nothing Then
            ' The answer is "raw;decimals", so "215;1" gives Value 215 and Deci 1. A field that
            ' does not parse makes TryParse store 0, not UngueltigerWert.
            Dim Felder = Antwort.Split(";"c)
            Integer.TryParse(Felder(0), Wert.Value)
            If Felder.Length > 1 Then Integer.TryParse(Felder(1), Wert.Deci)
        End If
        Return Wert
    End Function

    Public Function GetStringValue(Code As String) As String
        ' Gives an empty string when the request fails, and the connection is then closed.
        Return If(Anfrage("T" & Code), "")
    End Function

    Public Sub AddLastReadValue(Value As DataStructure)
        LastValues.Add(Value)
    End Sub

    Public Function LastReadValues() As DataStructure()
        Return LastValues.ToArray
    End Function

    Public Sub ResetLastReadValue()
        LastValues.Clear()
    End Sub

    ''' <summary>
    ''' The list holds structure copies, so the changed copy has to be written back by index. Only
    ''' the first entry with the code is changed, and an unknown code changes nothing.
    ''' </summary>
    Public Sub SetLastReadValueBy(Code As String, Unit As String)
        Dim i = LastValues.FindIndex(Function(w) w.Index = Convert.ToInt32(Code, 16))
        If i < 0 Then Exit Sub
        Dim Wert = LastValues(i)
        Wert.Unit = Unit
        LastValues(i) = Wert
    End Sub

    Public Function GetValueByIndex(Code As String) As DataStructure
        Return GetValueByIndex(Convert.ToInt32(Code, 16))
    End Function

    Public Function GetValueByIndex(Index As Integer) As DataStructure
        ' When nothing matches, Find returns a default DataStructure: Index 0, Value 0 and Name
        ' Nothing, not UngueltigerWert.
        Return LastValues.Find(Function(w) w.Index = Index)
    End Function

    Public Function NotValidValue(Value As Integer, Index As Integer) As Boolean
        Return Value = UngueltigerWert
    End Function
End Class
