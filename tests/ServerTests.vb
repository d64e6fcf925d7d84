''' <summary>
''' Drives the main form against the stub server jar through the Helpers module. Most tests save
''' settings, open the default Form1 and wait for the server's Done! line. They then act through
''' Send or Press and close the form in a Finally block. Log and Image read the console text and
''' Form1's private images, so the assertions can follow the server's state.
''' </summary>
Public Class ServerTests
    Private Shared Function Log(form As Global.Minecraft_Server.Form1) As String
        Return form.RichTextBox1.Text
    End Function

    ''' <summary>The images that Timer2 puts on Button2 for a running and a stopped server.</summary>
    Private Shared Function Image(form As Global.Minecraft_Server.Form1, field As String) As Object
        ' Reads a non-public instance field by name through reflection; with a wrong name GetField
        ' returns Nothing, and the call throws.
        Return GetType(Global.Minecraft_Server.Form1).GetField(field, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(form)
    End Function

    <Fact>
    Sub ServerStartsWithTheSavedSettings()
        Dim form = OpenMainFormWithServer()
        Try
            Assert.Contains("arguments: nogui", Log(form))
            Assert.Contains("Maximum heap size: 64M", Log(form))
        Finally
            CloseMainForm(form)
        End Try
    End Sub

    <Fact>
    Sub LinesAreColouredByTheirKind()
        Dim form = OpenMainFormWithServer()
        Try
            ' Sending start while the server runs gives both a red send-failure line and a white
            ' already-running line, so one command covers two colours.
            Send(form, "foo")
            Send(form, "start")
            ' The server's reply to foo comes last, so once it is in, every line checked below
            ' exists.
            Assert.True(WaitFor(Function() Log(form).Contains("Unknown command: foo")))
            Assert.Equal(Color.White, LineColor(form.RichTextBox1, "versio 1.0.0"))
            Assert.Equal(Color.LimeGreen, LineColor(form.RichTextBox1, "Done!"))
            Assert.Equal(Color.Orange, LineColor(form.RichTextBox1, "Unknown command: foo"))
            Assert.Equal(Color.Red, LineColor(form.RichTextBox1, "Komennon ""start"" lähettäminen epäonnistui!"))
            Assert.Equal(Color.White, LineColor(form.RichTextBox1, "Palvelin on jo käynnissä."))
        Finally
            CloseMainForm(form)
        End Try
    End Sub

    <Fact>
    Sub TypedCommandsReachTheServerStopAndStartIt()
        Dim form = OpenMainFormWithServer()
        Try
            Send(form, "say hello")
            Assert.True(WaitFor(Function() Log(form).Contains("[Server] hello")))
            ' Focus must stay in TextBox1 after a command, so the user can go on typing.
            Assert.Same(form.TextBox1, form.ActiveControl)
            Send(form, "stop")
            Assert.True(WaitFor(Function() Log(form).Contains("Stopping the server")))
            ' A condition that is never true just pumps messages for one second, so the server can
            ' exit and any late output arrive before the log is checked.
            WaitFor(Function() False, 1)
            ' Stopping keeps the log; only a new start clears it.
            Assert.Contains("[Server] hello", Log(form))
            Send(form, "say again")
            Assert.Contains("Komennon ""say again"" lähettäminen epäonnistui!", Log(form))
            Assert.Contains("Palvelin ei ole käynnissä.", Log(form))
            Send(form, "start")
            ' Start clears the log at once, before the server prints anything, so no wait is
            ' needed here.
            Assert.DoesNotContain("[Server] hello", Log(form))
            Assert.True(WaitFor(Function() Log(form).Contains("Done!")))
            Send(form, "start")
            Assert.Contains("Palvelin on jo käynnissä.", Log(form))
        Finally
            CloseMainForm(form)
        End Try
    End Sub

    <Fact>
    Sub PlayStopButtonFollowsAndTogglesTheServer()
        Dim form = OpenMainFormWithServer()
        Try
            ' Timer2 shows the ServerStop image while the server runs and ServerRun while it is
            ' stopped, so the button offers the opposite action.
            Assert.True(WaitFor(Function() form.Button2.BackgroundImage Is Image(form, "ServerStop")))
            Press(form.Button2)
            Assert.True(WaitFor(Function() Log(form).Contains("Stopping the server")))
            Assert.True(WaitFor(Function() form.Button2.BackgroundImage Is Image(form, "ServerRun")))
            Press(form.Button2)
            Assert.True(WaitFor(Function() Log(form).Contains("Done!")))
            Assert.True(WaitFor(Function() form.Button2.BackgroundImage Is Image(form, "ServerStop")))
        Finally
            CloseMainForm(form)
        End Try
    End Sub

    <Fact>
    Sub ServerMissingAtLoadStartsFromThePlayButtonOnceTheJarIsThere()
        Dim jar As String = IO.Path.Combine(IO.Path.GetTempPath(), "minecraft-server-tests", "later", "server.jar")
        ' The directory must exist for File.Delete, which then does nothing when no jar was left
        ' by an earlier run.
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(jar))
        IO.File.Delete(jar)
        SaveSettings(jar)
        Dim form = OpenMainForm()
        Try
            Assert.Contains("ei löytynyt", Log(form))
            ' The jar appears only after the load has failed, so pressing Button2 makes the first
            ' start.
            IO.File.Copy(StubJar, jar)
            Press(form.Button2)
            Assert.True(WaitFor(Function() Log(form).Contains("Done!")), Log(form))
        Finally
            CloseMainForm(form)
        End Try
    End Sub

    <Fact>
    Sub ServerThatExitsWithoutStopIsStartedAgain()
        Dim form = OpenMainFormWithServer()
        Try
            Send(form, "say before the crash")
            Assert.True(WaitFor(Function() Log(form).Contains("before the crash")))
            ' The stub server ends its process on crash without a stop; the form starts it again,
            ' and the restart clears the earlier line.
            Send(form, "crash")
            Assert.True(WaitFor(Function() Not Log(form).Contains("before the crash") AndAlso Log(form).Contains("Done!")))
        Finally
            CloseMainForm(form)
        End Try
    End Sub

    <Fact>
    Sub CloseFromTheTrayMenuStopsTheServerFirst()
        Dim form = OpenMainFormWithServer()
        ' No Finally closes the form here, because this menu item closes it: the form stays open
        ' while it logs the stop, and it is disposed only once the server is down.
        form.ToolStripMenuItem2.PerformClick()
        Assert.False(form.IsDisposed)
        Assert.Contains("Pysäytetään palvelinta...", Log(form))
        Assert.True(WaitFor(Function() form.IsDisposed))
    End Sub
End Class
