Imports System.Management
Imports System.Text.RegularExpressions

''' <summary>
''' Chooses the device (the J2KN analyzer or DEMO), its serial port and its baud rate.
''' </summary>
Public Class MessgeraetFrm

    ''' <summary>
    ''' Port name → device name as Windows names it (e.g. "COM5" → "... Bluetooth ... (COM5)").
    ''' Empty where WMI has no provider.
    ''' </summary>
    Public Shared Function SerialFriendlyNames() As Dictionary(Of String, String)
        Dim Namen As New Dictionary(Of String, String)
        Try
            Using Suche As New ManagementObjectSearcher("SELECT Name FROM Win32_PnPEntity WHERE Name LIKE '%(COM%'")
                For Each Geraet In Suche.Get()
                    Dim Name = CStr(Geraet("Name"))
                    Dim Treffer = Regex.Match(Name, "\((COM\d+)\)")
                    If Treffer.Success Then Namen(Treffer.Groups(1).Value) = Name
                Next
            End Using
        Catch ex As Exception
        End Try
        Return Namen
    End Function

    Private Sub MessgeraetFrm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        cmbPort.Items.AddRange(System.IO.Ports.SerialPort.GetPortNames())
        cmbMessgeraet.SelectedItem = If(My.Settings.Messgeraet = My.Resources.DEMO, My.Resources.DEMO, "J2KN")
        cmbPort.Text = My.Settings.MessgeraetCOM
        cmbBaudrate.SelectedItem = My.Settings.MessgeraetBaudRate
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        My.Settings.Messgeraet = cmbMessgeraet.Text
        GlobalModule.MessgeraetName = cmbMessgeraet.Text
        My.Settings.MessgeraetCOM = cmbPort.Text
        If cmbBaudrate.SelectedItem IsNot Nothing Then My.Settings.MessgeraetBaudRate = cmbBaudrate.Text
        Me.DialogResult = DialogResult.OK
        Me.Close()
    End Sub
End Class
