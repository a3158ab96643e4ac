Partial Public Class MainFrm
    Inherits System.Windows.Forms.Form

    ' Called by MainFrm_Load, which ChangeLanguage runs again after the rebuild.
    Private Sub MainFrm_LoadOnline()
        ' Creates either string list when it is missing, so later Remove and Add calls on
        ' BigDisplaySettings need no null check.
        If My.Settings.ChartValueSettings Is Nothing Then My.Settings.ChartValueSettings = New Specialized.StringCollection
        If My.Settings.BigDisplaySettings Is Nothing Then My.Settings.BigDisplaySettings = New Specialized.StringCollection
        ' Restores the saved connection choice and address; the change handlers below write each
        ' edit straight back to the settings.
        chkNetworkConnection.Checked = My.Settings.UseTCPIP
        txtIpAddress.Text = My.Settings.IPAddress
    End Sub

    ' One read cycle per tick; ReadData_RunWorkerCompleted starts the timer again.
    Private Sub SekundenTimer_Tick(sender As Object, e As EventArgs) Handles SekundenTimer.Tick
        ' Stopping first means no further tick fires during a read. If the connection is closed or
        ' the worker is busy, no read starts and the timer stays stopped.
        SekundenTimer.Stop()
        If IsOpen AndAlso Not ReadData.IsBusy Then ReadData.RunWorkerAsync()
    End Sub

    Public Sub EnableTCPIPSettings(Enable As Boolean)
        ' Both network controls are switched together.
        chkNetworkConnection.Enabled = Enable
        txtIpAddress.Enabled = Enable
    End Sub

    Private Sub chkNetworkConnection_CheckedChanged(sender As Object, e As EventArgs) Handles chkNetworkConnection.CheckedChanged
        My.Settings.UseTCPIP = chkNetworkConnection.Checked
    End Sub

    Private Sub txtIpAddress_TextChanged(sender As Object, e As EventArgs) Handles txtIpAddress.TextChanged
        My.Settings.IPAddress = txtIpAddress.Text
    End Sub

    Private Sub MessgerätToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles MessgerätToolStripMenuItem.Click
        ' Using disposes the device dialog once its modal ShowDialog returns.
        Using Dialog As New MessgeraetFrm
            Dialog.ShowDialog(Me)
        End Using
    End Sub
End Class
