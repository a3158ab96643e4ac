''' <summary>
''' Declares the tick callback type; clearing the sync timer just calls KillNativeTimer.
''' </summary>
Public Delegate Sub MediaTimerTickCallback(ByVal e As MediaTimerTickEventArgs)

Partial Public Class MediaTimer

    Private Sub ClearSyncTimer()
        KillNativeTimer()
    End Sub

End Class
