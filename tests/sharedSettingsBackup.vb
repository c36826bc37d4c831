'Moves the shared settings file aside for a test and puts it back afterwards, so that a test starts
'with no settings stored and leaves those of the machine as they were.
Public MustInherit Class sharedSettingsBackup
    Implements IDisposable

    Protected Shared ReadOnly sharedFile As String = IO.Path.Combine(
        Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData), "ET-Seguridad", "settings.xml")
    Private Shared ReadOnly backupFile As String = sharedFile & ".test-backup"

    Protected Sub New()
        If IO.File.Exists(sharedFile) Then
            IO.File.Move(sharedFile, backupFile)
        End If
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        IO.File.Delete(sharedFile)
        If IO.File.Exists(backupFile) Then
            IO.File.Move(backupFile, sharedFile)
        End If
    End Sub
End Class
