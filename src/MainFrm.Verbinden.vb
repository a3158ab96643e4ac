' Handles the main form's connect and disconnect button for a measuring device that can be reached
' over TCP or a serial port. The click handler picks one path: TCP to the typed address on port
' 4000, the saved serial port and baud rate, or a scan of every serial port over a list of baud
' rates. Every successful path sets the button to disconnect, calls EnableTCPIPSettings(False),
' shows the serial number, sets IsOpen and starts SekundenTimer. Disconnecting stops the online
' recording, waits until ReadData is idle, runs it again and then clears the form.
Imports System.Threading
Imports System.Xml.Serialization
Imports DAS51.My
Imports Microsoft.Reporting.WinForms
Imports System.ComponentModel
Imports System.Net.Sockets

Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    Private Sub btnVerbinden_Click(sender As Button, e As EventArgs)
            ' Only a blank or whitespace-only saved port blocks the click, and only when the
            ' network option is off.
            If Trim(My.Settings.MessgeraetCOM) = String.Empty AndAlso Not chkNetworkConnection.Checked Then
                MsgBox(My.Resources.Resources.NoCOM)
                Exit Sub
            End If

            btnBreak.Enabled = True
            IsPause = False
            btnBreak.Text = My.Resources.Resources.Pause


            ' Or evaluates both sides, so the connect branch runs when either the protocol or the
            ' form's own IsOpen flag reports closed.
            If Not Protocol.IsOpen Or Not IsOpen Then
                'Versuche zu verbinden
                If chkNetworkConnection.Checked Then
                    TryConnectOnTcp(txtIpAddress.Text, 4000)
                Else
                    If My.Settings.MessgeraetCOM <> "" Then
                        TryConnectOn(My.Settings.MessgeraetCOM, My.Settings.MessgeraetBaudRate)
                        ' If the saved port and rate no longer answer, the full scan runs as a
                        ' fallback.
                        If Not Protocol.IsOpen() Then
                            TryConnect()
                        End If
                    Else
                        TryConnect()
                    End If
                End If
            Else
                NeueMessungFrm.VerlaufOnlineStopButton_Click(Nothing, Nothing)
                ToolStripStatusLabel1.Text = My.Resources.Resources.DisconnectConnection
                IsOpen = False
                btnVerbinden.Enabled = False
                If Protocol.IsOpen Then
                    ' RunWorkerAsync throws while the worker is still busy, so this loop pumps UI
                    ' messages until the previous run has finished.
                    While (ReadData.IsBusy)
                        Application.DoEvents()
                    End While

                    ReadData.RunWorkerAsync()
                End If
                btnClear_Click(Nothing, Nothing)
            End If
        End Sub

        Private Sub TryConnectOnTcp(ByVal Hostname As String, ByVal Port As Integer)
            ToolStripStatusLabel1.Text = My.Resources.Resources.ConnectingToDeviceOn + Hostname
            Application.DoEvents()

            Dim success = Protocol.ConnectToJ2KNOnTcp(Hostname, Port)
            If success Then
                btnVerbinden.Text = My.Resources.Resources.Disconnect
                EnableTCPIPSettings(False)
                ToolStripStatusLabel1.Text = My.Resources.Resources.ConnectedOn
                lblSetup.Text = My.Resources.Resources.SerialNumberString & Protocol.Serialnumber
                IsOpen = True
                ' Only the TCP path sets a 5 ms interval; the serial paths start the timer with
                ' whatever interval it already has.
                SekundenTimer.Interval = 5
                SekundenTimer.Start()
            Else

                ' A failed TCP attempt closes the protocol connection; the serial failure paths do
                ' not.
                Protocol.CloseConnection()
                btnVerbinden.Enabled = True
                ToolStripStatusLabel1.Text = My.Resources.Resources.NotConnected
                btnVerbinden.Text = My.Resources.Resources.Connect


            End If
        End Sub


        Private Sub TryConnectOn(ByVal Port As String, ByVal Baud As Integer)

            ToolStripStatusLabel1.Text = My.Resources.Resources.ConnectingToDeviceOn & Port & My.Resources.Resources.WithString & Baud.ToString & My.Resources.Resources.Baud
            Application.DoEvents()

            ' Each serial attempt waits one second first, and the UI thread is blocked during that
            ' time.
            System.Threading.Thread.Sleep(1000)
            Dim Success = Protocol.ConnectToJ2KNOn(Port, Baud)
            If Success Then
                btnVerbinden.Text = My.Resources.Resources.Disconnect
                EnableTCPIPSettings(False)
                ToolStripStatusLabel1.Text = My.Resources.Resources.ConnectedOn & Port & My.Resources.Resources.WithString & Baud.ToString & My.Resources.Resources.Baud
                lblSetup.Text = My.Resources.Resources.SerialNumberString & Protocol.Serialnumber
                IsOpen = True
                SekundenTimer.Start()

            Else
                btnVerbinden.Enabled = True
                ToolStripStatusLabel1.Text = My.Resources.Resources.NotConnected
                btnVerbinden.Text = My.Resources.Resources.Connect
            End If

        End Sub

        Private Sub TryConnect()
            'Attempt to find device
            btnVerbinden.Enabled = False
            ' These rates set the progress maximum. They are replaced for each port below, so
            ' Bluetooth ports try 9600 only and all other ports try eight rates, fastest first.
            Dim BaudRates As Int32() = {115200, 38400, 19200, 14400, 9600, 4800, 2400, 1200}
            Dim ComPorts = (System.IO.Ports.SerialPort.GetPortNames())
            Dim devices = MessgeraetFrm.SerialFriendlyNames()

        FortschrittFrm.Show(Me)
        FortschrittFrm.Button.Visible = True
        FortschrittFrm.Button.Enabled = True
        FortschrittFrm.Button.Text = My.Resources.Resources.Cancel
        FortschrittFrm.ButtonClicked = False
        FortschrittFrm.ProgressBar.Minimum = 0
        ' With three ports the maximum is 3 × 8 + 1 = 25. Bluetooth ports use fewer steps, so the
        ' bar may never reach the end.
        FortschrittFrm.ProgressBar.Maximum = ComPorts.Count * BaudRates.Length + 1
        FortschrittFrm.Text = My.Resources.Resources.ConnectWithDevice
        For i = 0 To ComPorts.Count - 1

            If FortschrittFrm.ButtonClicked Then Exit For
            Dim strName As String = ""
            ' If the port has no friendly name, strName may come back as Nothing, which is why the
            ' checks below test it.
            devices.TryGetValue(ComPorts(i), strName)
            ' A port is treated as Bluetooth when its friendly name contains the Bluetooth
            ' resource string. Such ports are skipped unless the WithBluetooth setting is on.
            If strName IsNot Nothing AndAlso strName.IndexOf(My.Resources.Resources.BluetoothDeviceString) > -1 Then
                If Not My.Settings.WithBluetooth Then
                    Continue For
                End If
            End If

            ToolStripStatusLabel1.Text = My.Resources.Resources.ConnectingToDeviceOn & ComPorts(i) & My.Resources.Resources.WithString & BaudRates(0).ToString & My.Resources.Resources.Baud
            FortschrittFrm.Label.Text = ToolStripStatusLabel1.Text
            FortschrittFrm.ProgressBar.Value = FortschrittFrm.ProgressBar.Value + 1

            If strName IsNot Nothing AndAlso strName.IndexOf(My.Resources.Resources.BluetoothDeviceString) > -1 Then
                BaudRates = {9600}
            Else
                BaudRates = {115200, 38400, 19200, 14400, 9600, 4800, 2400, 1200}
            End If

            For j = 0 To BaudRates.Length - 1

                FortschrittFrm.Label.Text = My.Resources.Resources.ConnectingToDeviceOn & ComPorts(i) & My.Resources.Resources.WithString & BaudRates(j).ToString & My.Resources.Resources.Baud
                ' Cancel is checked before each attempt. Exit For only leaves the rate loop, and
                ' the check at the top of the port loop then ends the scan.
                If FortschrittFrm.ButtonClicked Then
                    Exit For
                Else

                    ' The guarded step keeps the value at no more than Maximum − 1.
                    If FortschrittFrm.ProgressBar.Value < FortschrittFrm.ProgressBar.Maximum - 1 Then
                        FortschrittFrm.ProgressBar.Value = FortschrittFrm.ProgressBar.Value + 1
                    End If

                    Application.DoEvents()
                End If

                Dim iBaud As Integer = BaudRates(j)
                Dim strPort As String = ComPorts(i)

                System.Threading.Thread.Sleep(1000)
                Dim Success = Protocol.ConnectToJ2KNOn(strPort, iBaud)
                If Success Then
                    btnVerbinden.Text = My.Resources.Resources.Disconnect
                    EnableTCPIPSettings(False)
                    ToolStripStatusLabel1.Text = My.Resources.Resources.ConnectedOn & ComPorts(i) & My.Resources.Resources.WithString & BaudRates(j).ToString & My.Resources.Resources.Baud
                    lblSetup.Text = My.Resources.Resources.SerialNumberString & Protocol.Serialnumber
                    ' Saving the working port and rate lets the next click try them directly
                    ' through TryConnectOn.
                    My.Settings.MessgeraetCOM = strPort
                    My.Settings.MessgeraetBaudRate = iBaud
                    IsOpen = True
                    SekundenTimer.Start()
                    FortschrittFrm.Close()
                    ' Exit Sub skips the failure reset below, so it only runs after every
                    ' combination has failed or the user has cancelled.
                    Exit Sub
                Else
                    Continue For
                End If
            Next

        Next
        FortschrittFrm.Close()
        btnVerbinden.Enabled = True
        ToolStripStatusLabel1.Text = My.Resources.Resources.NotConnected
    End Sub

End Class
