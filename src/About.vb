''' <summary>
''' Fills three labels from the assembly's title, company name and version, the version as
''' Major.Minor.Build with the revision left out; Button1 only closes the form.
''' </summary>
Public Class About

    Private Sub About_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Label1.Text = My.Application.Info.Title
        Label2.Text = "Versio " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build
        Label3.Text = "Kehittäjä: " & My.Application.Info.CompanyName
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        Me.Close()
    End Sub
End Class
