''' <summary>
''' Shows the default About form, checks the title and version labels that About_Load fills, then
''' clicks OK and waits for disposal.
''' </summary>
Public Class AboutTests
    <Fact>
    Sub AboutShowsTheVersionAndOkClosesIt()
        Dim about As Global.Minecraft_Server.About = Global.Minecraft_Server.My.MyProject.Forms.About
        about.Show()
        Assert.Equal("Minecraft Server", about.Label1.Text)
        Assert.Equal("Versio 1.0.0", about.Label2.Text)
        about.Button1.PerformClick()
        Assert.True(WaitFor(Function() about.IsDisposed))
    End Sub
End Class
