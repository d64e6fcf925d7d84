Public Class Form2

    Private Sub Form2_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If My.Settings.FirstStart Then
            My.Settings.Reset()

            ' Half the free memory in megabytes, e.g. 8192 MB free gives 4096.
            Dim MemData As Integer = My.Computer.Info.AvailablePhysicalMemory / 1024 / 1024 / 2
            If MemData > 1024 Then
                ' Rounds to whole gigabytes, so 3000 becomes 3.
                MemData /= 1024
                My.Settings.RAM = MemData & "G"
            Else
                My.Settings.RAM = MemData & "M"
            End If

            My.Settings.ServerFilePath = Nothing
            My.Settings.Save()
        End If

        ' RAM is stored as a number followed by one unit letter, M or G.
        ComboBox1.Text = My.Settings.RAM.Substring(My.Settings.RAM.Length - 1)
        TextBox2.Text = My.Settings.RAM.Substring(0, My.Settings.RAM.Length - 1)
        CheckBox1.Checked = My.Settings.MinToTray

        If My.Settings.ServerFilePath Is Nothing Then
            TextBox1.Text = "(valitse tiedosto painamalla ""Selaa..."")"
            Button2.Enabled = False
        Else
            Dim path As String = My.Settings.ServerFilePath
            If path.Length >= TextBox1.MaxLength Then
                ' With MaxLength 45 this keeps 18 leading and 22 trailing characters around "...",
                ' 43 in all.
                path = path.Substring(0, TextBox1.MaxLength / 2 - 5) & "..." & path.Substring(path.Length - TextBox1.MaxLength \ 2)
            End If

            TextBox1.Text = path
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        OpenFileDialog1.InitialDirectory = Application.StartupPath
        OpenFileDialog1.ShowDialog()
    End Sub

    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk
        Dim path As String = OpenFileDialog1.FileName
        If path.Length >= TextBox1.MaxLength Then
            path = path.Substring(0, TextBox1.MaxLength / 2 - 5) & "..." & path.Substring(path.Length - TextBox1.MaxLength \ 2)
        End If

        Button2.Enabled = True
        TextBox1.Text = path

        OpenFileDialog1.Dispose()
    End Sub

    Private Sub Form2_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If My.Settings.FirstStart Then
            ' Closing before OK has ever saved closes Form1 as well, once this dialog has gone: Mono
            ' ignores a close sent to another form while a modal dialog is up.
            Form1.BeginInvoke(New MethodInvoker(AddressOf Form1.Close))
        End If
    End Sub

    Private Sub Button2_Click(sender As Object, e As EventArgs) Handles Button2.Click
        If Not OpenFileDialog1.FileName = "" Then
            My.Settings.ServerFilePath = OpenFileDialog1.FileName
        End If

        ' Form1 reads RAM as a whole number and one unit letter, so OK waits for both. A unit typed
        ' into the box selects no item, so its text is saved.
        If Not Integer.TryParse(TextBox2.Text, Nothing) Then
            TextBox2.Select()
            Exit Sub
        ElseIf Not ComboBox1.Items.Contains(ComboBox1.Text) Then
            ComboBox1.Select()
            Exit Sub
        End If
        My.Settings.RAM = TextBox2.Text & ComboBox1.Text
        My.Settings.MinToTray = CheckBox1.Checked
        ' Must be cleared before Close, or FormClosing would also close Form1.
        My.Settings.FirstStart = False
        My.Settings.Save()
        Me.Close()
    End Sub
End Class
