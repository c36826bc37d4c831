Public Class Form1
    Public Property appsToStop As String() = {"etseguridad", _
                                     "etseguridadHelper", _
                                     "etseguridadNotifyIcon", _
                                     "etseguridadUpdateHelper"}
    Public Property servicesToStop As String() = {"clopd", _
                                         "clopdStart", _
                                         "etencryptservice"}


    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles Me.Load
        panelUpdate.Visible = False
        PictureBox1.Image = My.Resources.ajax_loader
        PictureBox2.Image = Nothing
        PictureBox3.Image = Nothing
    End Sub
    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        'Comprueba la versión de ET-Seguridad instalada en el equipo
        If localSettings.lastProgramVersion > New Version(4, 5, 5, 30006) Then
            MessageBox.Show("ET-Seguridad ya está actualizado en este equipo. No hace falta que realices ninguna acción.")
            Me.Close()
            Exit Sub
        ElseIf localSettings.lastProgramVersion < New Version(4, 5, 5, 30006) Then
            MessageBox.Show("Esta actualización es sólo para los programas en versión 4.5.5.30006. No te preocupes, no hace falta instalarla en este equipo.")
            Me.Close()
            Exit Sub
        End If

        'El usuario pulsa el botón
        panelTemp.Visible = False
        panelUpdate.Visible = True
        ' Disabling the button stops a second click from starting another update thread.
        Button1.Enabled = False

        'Lanza la actualización
        Dim updateThread As New System.Threading.Thread(AddressOf startUpdate)
        updateThread.Start()
    End Sub
    Private Sub step1interfaceUpdate()
        PictureBox1.Image = My.Resources.checkmark2
        PictureBox2.Image = My.Resources.ajax_loader
        PictureBox3.Image = Nothing
    End Sub
    Private Sub step2interfaceUpdate()
        PictureBox1.Image = My.Resources.checkmark2
        PictureBox2.Image = My.Resources.checkmark2
        PictureBox3.Image = My.Resources.ajax_loader
    End Sub
    Private Sub step3interfaceUpdate()
        PictureBox1.Image = My.Resources.checkmark2
        PictureBox2.Image = My.Resources.checkmark2
        PictureBox3.Image = My.Resources.checkmark2

        MessageBox.Show("La actualización se ha realizado correctamente. ¡Muchas gracias!")
        Me.Close()
    End Sub

    Delegate Sub step1CallBack()
    Delegate Sub step2CallBack()
    Delegate Sub step3CallBack()
    Private Sub startUpdate()
        ' Everything below runs only when called off the UI thread, as from the thread started in
        ' Button1_Click. A call from the UI thread does nothing.
        If Me.InvokeRequired Then
            Try
                'Paso 1: Detiene todos los programas que hagan falta
                stopAllPrograms()

                'Actualiza la interfaz
                ' Controls may only be touched on the UI thread. Invoke runs the update there and
                ' blocks until it finishes, so the steps stay in order.
                Me.Invoke(New step1CallBack(AddressOf Me.step1interfaceUpdate))

                'Paso 2: Reemplaza el programa por la versión incluida en el actualizador
                performUpdate()

                'Actualiza la interfaz
                Me.Invoke(New step2CallBack(AddressOf Me.step2interfaceUpdate))

                'Paso 3) Reinicia los programas
                restartAllPrograms()

                'Actualiza la interfaz
                Me.Invoke(New step3CallBack(AddressOf Me.step3interfaceUpdate))

            Catch ex As Exception
                ' Any failure in any step ends here. Environment.Exit stops the whole process,
                ' including this non-background thread.
                MessageBox.Show(ex.Message & vbNewLine & ex.StackTrace)
                MessageBox.Show("Póngase en contacto con el servicio técnico: 900 00 00 00")
                Environment.Exit(0)
            End Try
        End If
    End Sub
#Region "Update Functions"
    Private Sub restartAllPrograms()
        'Primero, relanza todos los programas. Posteriormente, reinicia los servicios
        For Each app In appsToStop
            'No se puede reiniciar a sí mismo de la forma habitual, por lo que no se reinicia.
            'El programa se reiniciará a sí mismo.
            If app = "etseguridad" Then
                Continue For
            End If
            System.Threading.Thread.Sleep(1000)
            Process.Start(localSettings.rutaPrograma & app & ".exe")
        Next
        For Each service In servicesToStop
            Try
                System.Threading.Thread.Sleep(1000)
                ' Wait is True with timeout -1, so each sc call finishes before the next starts.
                ' Errors are ignored so one failing service does not skip the rest.
                Shell("sc start " & service, AppWinStyle.Hide, True, -1)
            Catch ex As System.Exception
            End Try
        Next
    End Sub
    Private Sub performUpdate()
        Dim rutaNueva As String = localSettings.rutaPrograma & "etseguridadStarter.exe"

        ' If the file is locked, the exception reaches the catch in startUpdate and the later
        ' steps do not run.
        System.IO.File.Delete(rutaNueva)
        System.Threading.Thread.Sleep(1000)

        System.IO.File.WriteAllBytes(rutaNueva, My.Resources.etseguridadStarter)
        System.Threading.Thread.Sleep(2000)
    End Sub
    Private Sub stopAllPrograms()
        'Primero, detiene aquellos programas que necesitan ser detenidos para ser reemplazados. Posteriormente, todos los servicios
        For Each app In appsToStop
            Dim processes = Process.GetProcessesByName(app)
            For Each proc In processes
                ' Kill does not wait for the process to exit.
                proc.Kill()
            Next
        Next
        For Each service In servicesToStop
            Try
                Shell("sc stop " & service, AppWinStyle.Hide, True, -1)
                System.Threading.Thread.Sleep(1000)
            Catch ex As System.Exception
            End Try
        Next
    End Sub
#End Region
End Class
