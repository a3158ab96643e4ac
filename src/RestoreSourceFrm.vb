''' <summary>
''' Lets the user pick a backup: the .bak files of the backup folder are listed each time the form
''' becomes visible, and OK stores the chosen file's full path in filename for the caller to read.
''' </summary>
Public Class RestoreSourceFrm
    ' Pfad der gewählten Sicherung
    Public filename As String

    Private Sub RestoreSourceFrm_VisibleChanged(sender As Object, e As EventArgs) Handles Me.VisibleChanged
        ' Sicherungen des Sicherungsordners bei jedem Öffnen neu auflisten; OK erst, wenn eine gewählt ist
        If Not Visible Then Exit Sub
        BackupListBox.Items.Clear()
        OK_Button.Enabled = False
        ' A missing backup folder leaves the list empty, so OK stays disabled and filename is not
        ' set.
        If System.IO.Directory.Exists(My.Settings.BackupPath) Then
            For Each f As String In System.IO.Directory.GetFiles(My.Settings.BackupPath, "*.bak")
                BackupListBox.Items.Add(System.IO.Path.GetFileName(f))
            Next
        End If
    End Sub

    Private Sub BackupListBox_SelectedIndexChanged(sender As Object, e As EventArgs) Handles BackupListBox.SelectedIndexChanged
        OK_Button.Enabled = BackupListBox.SelectedIndex > -1
    End Sub

    Private Sub OK_Button_Click(sender As Object, e As EventArgs) Handles OK_Button.Click
        ' The list holds bare file names, so the path is rebuilt from the BackupPath setting as it
        ' stands when OK is clicked.
        filename = System.IO.Path.Combine(My.Settings.BackupPath, CStr(BackupListBox.SelectedItem))
    End Sub
End Class
