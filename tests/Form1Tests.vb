Imports System.Reflection
Imports ET_Seguridad_4_5_5_30006_hotfix
Imports Xunit

'The update's steps run against the stand-ins in stubs/: tests/run puts them on PATH and sets
'SC_STATE_DIR. The thread and its messages are left out, since MessageBox.Show blocks and
'Environment.Exit would end the test runner.
Public Class Form1Tests
    Inherits sharedSettingsBackup

    Private Shared ReadOnly apps As String() = {"etseguridad", "etseguridadHelper", "etseguridadNotifyIcon", "etseguridadUpdateHelper"}
    Private Shared ReadOnly services As String() = {"clopd", "clopdStart", "etencryptservice"}

    ''' <summary>
    ''' Invokes a private instance method of the form by name through reflection, so any exception
    ''' the step throws arrives wrapped in a TargetInvocationException; a name that matches no such
    ''' method makes GetMethod return Nothing and the call fail.
    ''' </summary>
    Private Shared Sub runStep(form As Form1, name As String)
        GetType(Form1).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form, Nothing)
    End Sub

    Private Shared Function serviceState(service As String) As String
        ' Each service's state is the text of a file named after it under SC_STATE_DIR, trimmed so
        ' that a trailing newline does not spoil the comparison with "STOPPED" or "RUNNING".
        Return IO.File.ReadAllText(IO.Path.Combine(Environment.GetEnvironmentVariable("SC_STATE_DIR"), service)).Trim()
    End Function

    ''' <summary>
    ''' Ids rather than counts are returned, so a restarted process can be told apart from the one
    ''' running before the steps.
    ''' </summary>
    Private Shared Function processIds(app As String) As Integer()
        Return Process.GetProcessesByName(app).Select(Function(p) p.Id).ToArray()
    End Function

    <Fact>
    Public Sub loadingTheFormShowsTheStartPanel()
        Using form As New Form1()
            form.Show()
            Assert.Equal("ET-Seguridad 4.5.5.30006 Actualizador", form.Text)
            Assert.NotNull(form.Icon)
            Assert.Equal("Pulse Actualizar ahora", form.Label1.Text)
            Assert.Equal("Actualizar ahora", form.Button1.Text)
            Assert.True(form.panelTemp.Visible)
            Assert.False(form.panelUpdate.Visible)
            Assert.NotNull(form.PictureBox1.Image)
            Assert.Null(form.PictureBox2.Image)
            Assert.Null(form.PictureBox3.Image)
        End Using
    End Sub

    <Fact>
    Public Sub theStepsStopReplaceAndRestartTheInstalledProgram()
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())
        ' The assertions that follow need exactly one running process per name in apps once this
        ' command has finished.
        Process.Start("installProgram", folder).WaitForExit()
        ' Snapshot of the ids before any step, used after the restart to prove that each helper is
        ' a new process.
        Dim before = apps.ToDictionary(Function(a) a, Function(a) processIds(a))
        Assert.All(apps, Sub(a) Assert.Single(before(a)))
        Dim form As New Form1()

        runStep(form, "stopAllPrograms")
        Assert.All(apps, Sub(a) Assert.Empty(processIds(a)))
        Assert.All(services, Sub(s) Assert.Equal("STOPPED", serviceState(s)))

        runStep(form, "performUpdate")
        ' The update must write the embedded etseguridadStarter resource, byte for byte, as
        ' etseguridadStarter.exe in the recorded folder.
        Assert.Equal(Global.ET_Seguridad_4_5_5_30006_hotfix.My.Resources.etseguridadStarter, IO.File.ReadAllBytes(IO.Path.Combine(folder, "etseguridadStarter.exe")))

        runStep(form, "restartAllPrograms")
        ' The restart leaves etseguridad itself stopped, which is why the loop skips the first
        ' entry of apps.
        Assert.Empty(processIds("etseguridad"))
        For Each app In apps.Skip(1)
            Dim restarted = Assert.Single(Process.GetProcessesByName(app))
            Assert.DoesNotContain(restarted.Id, before(app))
            ' Killed here so that no process outlives the test and breaks the single-process
            ' checks of a later run.
            restarted.Kill()
        Next
        Assert.All(services, Sub(s) Assert.Equal("RUNNING", serviceState(s)))
    End Sub

    <Fact>
    Public Sub aProgramMissingFromTheFolderFailsTheRestartBeforeTheServices()
        Dim folder As String = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        ' Stored with a trailing separator, the same form localSettings gives rutaPrograma by
        ' default; the folder is empty, so no program can be started from it.
        localSettings.rutaPrograma = folder & IO.Path.DirectorySeparatorChar
        For Each service In services
            ' Waits with no time limit for each stop to finish, so every service is stopped before
            ' the step runs.
            Shell("sc stop " & service, AppWinStyle.Hide, True, -1)
        Next

        Dim failure = Assert.Throws(Of TargetInvocationException)(Sub() runStep(New Form1(), "restartAllPrograms"))
        Assert.IsType(Of ComponentModel.Win32Exception)(failure.InnerException)
        ' Services still stopped show that the failure to start a program ends the step before any
        ' service is started.
        Assert.All(services, Sub(s) Assert.Equal("STOPPED", serviceState(s)))
    End Sub
End Class
