''' <summary>
''' Covers Form2, which edits the jar path, the RAM and the tray option, in its first-start and its
''' edit roles, along with minimizing to the tray. A modal dialog is driven from a WhenShown timer
''' queued before the call that opens it, since that call returns only when the dialog closes. The
''' settings are the shared MySettings.Default, which each test resets or saves before it opens the
''' form, so no test depends on another.
''' </summary>
Public Class SettingsTests
    Private Shared ReadOnly Settings As Global.Minecraft_Server.My.MySettings = Global.Minecraft_Server.My.MySettings.Default

    ''' <summary>A choice in the file dialog ends in its FileOk event.</summary>
    Private Shared Sub ChooseFile(dialog As Form2, path As String)
        dialog.OpenFileDialog1.FileName = path
        ' Raising FileOk directly stands for a user's choice without showing the real file dialog.
        CallProtected(GetType(FileDialog), dialog.OpenFileDialog1, "OnFileOk", New CancelEventArgs())
    End Sub

    <Fact>
    Sub FirstStartAsksForTheSettingsAndStartsTheServerWithThem()
        ' After a reset FirstStart holds again, so loading Form1 opens Form2 before any server
        ' start.
        Settings.Reset()
        Dim proposed As String = Nothing, okBefore As Boolean, okAfter As Boolean
        WhenShown(Of Form2)(
            Sub(dialog)
                ' The proposed RAM is read before any edit; the check below expects a number
                ' followed by M or G.
                proposed = dialog.TextBox2.Text & dialog.ComboBox1.Text
                okBefore = dialog.Button2.Enabled
                ChooseFile(dialog, StubJar)
                okAfter = dialog.Button2.Enabled
                dialog.TextBox2.Text = "64"
                ' Index 0 is the M unit, as the saved 64M below shows.
                dialog.ComboBox1.SelectedIndex = 0
                dialog.CheckBox1.Checked = False
                dialog.Button2.PerformClick()
            End Sub)
        ' The timer queued above fires while Form1's load waits on the modal Form2, so these
        ' asserts run only after OK has saved the settings.
        Dim form = OpenMainForm()
        Try
            Assert.Matches("^[0-9]+[MG]$", proposed)
            Assert.False(okBefore)
            Assert.True(okAfter)
            Assert.False(Settings.FirstStart)
            Assert.Equal(StubJar, Settings.ServerFilePath)
            Assert.Equal("64M", Settings.RAM)
            Assert.False(Settings.MinToTray)
            Assert.True(WaitFor(Function() form.RichTextBox1.Text.Contains("Maximum heap size: 64M")))
        Finally
            CloseMainForm(form)
        End Try
    End Sub

    <Fact>
    Sub ClosingTheFirstStartDialogWithoutOkClosesTheProgram()
        Settings.Reset()
        WhenShown(Of Form2)(Sub(dialog) dialog.Close())
        Dim form = OpenMainForm()
        ' Closing the first-start dialog without OK also ends the main form.
        Assert.True(WaitFor(Function() form.IsDisposed, 5))
    End Sub

    <Fact>
    Sub CogIconShowsTheSavedSettingsAndTheNextStartUsesTheChanges()
        ' An odd length, 45 characters or more.
        Dim folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "minecraft-server-tests", "a-folder-with-a-long-name")
        IO.Directory.CreateDirectory(folder)
        ' The file name is picked so that the full path has an odd length, as the comment above
        ' asks.
        Dim jar As String = IO.Path.Combine(folder, If(IO.Path.Combine(folder, "server.jar").Length Mod 2 = 1, "server.jar", "server1.jar"))
        IO.File.Copy(StubJar, jar, True)
        Dim shown As String = Nothing, ram As String = Nothing, openWithoutSize As Boolean
        Dim form = OpenMainFormWithServer(jar)
        Try
            WhenShown(Of Form2)(
                Sub(dialog)
                    shown = dialog.TextBox1.Text
                    ram = dialog.TextBox2.Text & dialog.ComboBox1.Text
                    ' With an empty size OK must not close the dialog, which openWithoutSize then
                    ' records.
                    dialog.TextBox2.Text = ""
                    dialog.Button2.PerformClick()
                    openWithoutSize = dialog.Visible
                    dialog.TextBox2.Text = "128"
                    dialog.Button2.PerformClick()
                End Sub)
            ' The cog icon acts on its mouse events, so Press opens the dialog, and the call
            ' returns only after the timer has clicked OK.
            Press(form.PictureBox1)
            ' Long paths are shortened to their first 18 and last 22 characters joined by three
            ' dots; a 51-character path shows characters 0 to 17, then the dots, then characters
            ' 29 to 50.
            Assert.Equal(jar.Substring(0, 18) & "..." & jar.Substring(jar.Length - 22), shown)
            Assert.Equal("64M", ram)
            Assert.True(openWithoutSize)
            Send(form, "stop")
            Assert.True(WaitFor(Function() form.RichTextBox1.Text.Contains("Stopping the server")))
            Send(form, "start")
            ' The RAM change takes effect only on the next start, which then runs the server with
            ' 128M.
            Assert.True(WaitFor(Function() form.RichTextBox1.Text.Contains("Maximum heap size: 128M")), form.RichTextBox1.Text)
            ' Reload reads the stored values back, which proves that OK saved the change rather
            ' than only holding it in memory.
            Settings.Reload()
            Assert.Equal("128M", Settings.RAM)
        Finally
            CloseMainForm(form)
        End Try
    End Sub

    <Fact>
    Sub MinimizingHidesToTheTrayAndTheMenuRestoresAndOpensAbout()
        ' A missing jar keeps a server from starting, so only the window's behaviour is tested.
        SaveSettings("/nonexistent/server.jar", minToTray:=True)
        Dim form = OpenMainForm()
        Try
            form.WindowState = FormWindowState.Minimized
            Assert.True(WaitFor(Function() Not form.Visible))
            Assert.True(form.NotifyIcon1.Visible)
            ' The restore item shows the form again and hides the tray icon.
            form.ToolStripMenuItem1.PerformClick()
            Assert.True(form.Visible)
            Assert.True(WaitFor(Function() form.WindowState = FormWindowState.Normal, 5))
            Assert.False(form.NotifyIcon1.Visible)
            Dim aboutShown As Boolean = False
            WhenShown(Of About)(
                Sub(about)
                    aboutShown = True
                    about.Button1.PerformClick()
                End Sub)
            ' The About item opens About modally, so aboutShown is already set when the click
            ' returns.
            form.ToolStripMenuItem3.PerformClick()
            Assert.True(aboutShown)
        Finally
            CloseMainForm(form)
        End Try
    End Sub

    <Fact>
    Sub MinimizingWithoutMinToTrayIsPlain()
        SaveSettings("/nonexistent/server.jar", minToTray:=False)
        Dim form = OpenMainForm()
        Try
            form.WindowState = FormWindowState.Minimized
            Assert.True(WaitFor(Function() form.WindowState = FormWindowState.Minimized, 5))
            ' Pumping for one second gives a tray hide the time it would need, so a form that
            ' stays visible shows no hide happened.
            WaitFor(Function() False, 1)
            Assert.True(form.Visible)
            Assert.False(form.NotifyIcon1.Visible)
        Finally
            CloseMainForm(form)
        End Try
    End Sub
End Class
