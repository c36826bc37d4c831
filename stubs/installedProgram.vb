'Stand-in for the installed program, which this machine lacks. Copied as each of its four programs
'(etseguridad, etseguridadHelper, etseguridadNotifyIcon, etseguridadUpdateHelper), it runs until it is
'killed. Run as "installedProgram record FOLDER", it records in the shared settings, as the installed
'program does, its folder and its version 4.5.5.30006, and ends.
Module installedProgram
    Sub Main(args As String())
        If args.Length = 2 AndAlso args(0) = "record" Then
            localSettings.rutaPrograma = args(1)
            localSettings.lastProgramVersion = New Version(4, 5, 5, 30006)
            Return
        End If
        Threading.Thread.Sleep(Threading.Timeout.Infinite)
    End Sub
End Module
