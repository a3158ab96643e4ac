''' <summary>
''' Values shared by the forms; MainFrm restores them from My.Settings at start and keeps them at closing.
''' </summary>
Module GlobalModule
    Public Techniker As String = ""
    Public MessgeraetName As String = ""
    Public Messungstyp As Integer = 0
    Public ImportMessungPath As String = ""
    Public dtMessungStart As Date
    Public dtLetzteSicherung As Date

    ''' <summary>
    ''' Name and time of a backup file, for the restore messages.
    ''' </summary>
    Public Function DateOfFile2Text(file As String) As String
        Return IO.Path.GetFileName(file) & " (" & IO.File.GetLastWriteTime(file).ToString("g") & ")"
    End Function
End Module
