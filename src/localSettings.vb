''' <summary>
''' Keeps two shared settings, the program folder and the last program version, in one shared
''' applicationSettingsHandler, and each getter gives a fallback when nothing is stored.
''' </summary>
Public Class localSettings
    Private Shared settings As applicationSettingsHandler = applicationSettingsHandler.defaultInCommonApplicationData
    Public Shared Property rutaPrograma As String
        Get
            Dim value As String = settings.getValue("rutaPrograma", Nothing)
            If value Is Nothing Then
                ' A missing path defaults to the executable's folder plus a trailing backslash, so
                ' callers can append file names, and it is saved for later reads.
                value = My.Application.Info.DirectoryPath & "\"
                settings.setValue("rutaPrograma", value)
            End If
            Return value
        End Get
        Set(value As String)
            settings.setValue("rutaPrograma", value)
        End Set
    End Property
    Public Shared Property lastProgramVersion As Version
        Get
            Dim value As Version = settings.getValue("lastProgramVersion", Nothing)
            If value Is Nothing Then
                value = New Version(1, 0, 0, 0)
            End If
            Return value
        End Get
        Set(value As Version)
            settings.setValue("lastProgramVersion", value)
        End Set
    End Property
End Class
