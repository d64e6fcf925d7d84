Public Class StartTests
    <Fact>
    Sub MainFormShowsTheVersionLine()
        SaveSettings("/nonexistent/server.jar")
        Dim form = OpenMainForm()
        Try
            Assert.Contains("Minecraft Server versio 1.0.0", form.RichTextBox1.Text)
        Finally
            CloseMainForm(form)
        End Try
    End Sub
End Class
