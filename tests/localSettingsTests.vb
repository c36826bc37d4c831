Imports ET_Seguridad_4_5_5_30006_hotfix
Imports Xunit

Public Class localSettingsTests
    Inherits sharedSettingsBackup

    <Fact>
    Public Sub aValueStoredByOneHandlerIsReadByAnotherWithItsType()
        ' The random subfolder does not exist yet, so setValue must create it before saving.
        Dim file As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName(), "settings.xml")
        Dim writer As New applicationSettingsHandler(file)
        writer.setValue("lastProgramVersion", New Version(4, 5, 5, 29999))
        ' Storing the same key again removes the earlier entry, so only 30006 can be read back.
        writer.setValue("lastProgramVersion", New Version(4, 5, 5, 30006))
        writer.setValue("rutaPrograma", "C:\Programa\")

        Dim reader As New applicationSettingsHandler(file)
        ' The stored type name makes getValue return a Version, built by Version.Parse, rather
        ' than a string.
        Assert.Equal(New Version(4, 5, 5, 30006), Assert.IsType(Of Version)(reader.getValue("lastProgramVersion", Nothing)))
        Assert.Equal("C:\Programa\", Assert.IsType(Of String)(reader.getValue("rutaPrograma", Nothing)))
        Assert.Equal("default", reader.getValue("missing", "default"))
        ' A file that does not exist reads as empty settings, so the default is returned.
        Assert.Equal("default", New applicationSettingsHandler(file & ".missing").getValue("rutaPrograma", "default"))
    End Sub

    <Fact>
    Public Sub withNothingStoredTheFallbacksAreUsedAndTheFolderIsStored()
        ' The base class has moved the shared file aside, so nothing is stored and the fallback
        ' version is read.
        Assert.Equal(New Version(1, 0, 0, 0), localSettings.lastProgramVersion)

        Dim folder As String = localSettings.rutaPrograma
        ' With nothing stored, the folder is the assembly's directory plus a backslash, and
        ' reading it also writes it to the shared file.
        Assert.Equal(IO.Path.GetDirectoryName(GetType(localSettings).Assembly.Location) & "\", folder)
        Assert.Equal(folder, applicationSettingsHandler.defaultInCommonApplicationData.getValue("rutaPrograma", Nothing))
    End Sub
End Class
