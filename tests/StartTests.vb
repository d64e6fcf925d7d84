''' <summary>
''' With a missing jar the main form still logs its version line, then the start failure naming the
''' path, and it does not log the starting line.
''' </summary>
Public Class StartTests
    <Fact>
    Sub MainFormShowsTheVersionLineAndRefusesAMissingJar()
        SaveSettings("/nonexistent/server.jar")
        Dim form = OpenMainForm()
        Try
            Assert.Contains("Minecraft Server versio 1.0.0", form.RichTextBox1.Text)
            Assert.Contains("Palvelimen käynnistäminen epäonnistui!", form.RichTextBox1.Text)
            Assert.Contains("Tiedostoa ""/nonexistent/server.jar"" ei löytynyt.", form.RichTextBox1.Text)
            Assert.DoesNotContain("Käynnistetään palvelinta...", form.RichTextBox1.Text)
        Finally
            CloseMainForm(form)
        End Try
    End Sub
End Class
