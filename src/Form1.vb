' Runs a Java server jar as a hidden child process behind a WinForms console. Load reads the jar
' path and heap size from My.Settings and starts java with redirected standard streams, and each
' output or error line is marshalled to the UI thread and colored into RichTextBox1. Typed
' commands, the Button2 toggle, the close request and the Timer2 poll all go through the Write
' property. Write either forwards text to the server's standard input or handles "start" and
' "stop" itself. The stopping flag is shared state: Write sets it on "stop" so that Timer2, which
' restarts a server that exits on its own, leaves a deliberately stopped one down. Closing takes
' two steps: FormClosing cancels the close and sends "stop", and Timer1 closes the form again once
' the process has exited.
Imports System.IO

Public Class Form1

    ''' <summary>
    ''' Jar passed to java after -jar; read at load and when the settings dialog closes, so a change
    ''' takes effect only on the next start.
    ''' </summary>
    Dim FilePath As String
    ''' <summary>
    ''' Program started for the server; startServer puts it in StartInfo.FileName and names it in
    ''' the launch failure message.
    ''' </summary>
    Dim ProcessName As String = "java"
    ''' <summary>
    ''' RAMSize and RAMType split the RAM setting into its number and its last character, e.g.
    ''' "2048M" gives 2048 and "M", rejoined as -Xmx2048M -Xms2048M.
    ''' </summary>
    Dim RAMSize As Integer
    Dim RAMType As Char
    ''' <summary>
    ''' True while the window is hidden in the tray; keeps the size handler from hiding it again and
    ''' gates both restore handlers.
    ''' </summary>
    Dim OnTray As Boolean
    ''' <summary>
    ''' ServerRun and ServerStop hold the images Timer2 puts on Button2; the Button2 hover handlers
    ''' swap them between normal and hover versions.
    ''' </summary>
    Dim ServerRun As Bitmap = My.Resources.Play_arrow_24
    Dim ServerStop As Bitmap = My.Resources.Video_Player_Stop_Button_24
    ''' <summary>
    ''' Set by Write on "stop" and cleared on "start"; while True, Timer2 does not restart an exited
    ''' server.
    ''' </summary>
    Dim stopping As Boolean = False

    ''' <summary>
    ''' One settings form is reused for every dialog; a form shown with ShowDialog is hidden rather
    ''' than disposed on close, so it can be shown again.
    ''' </summary>
    Private WithEvents SettingsForm As New Form2
    ''' <summary>
    ''' WithEvents makes the Handles clauses follow whatever Process is assigned here, so the data
    ''' handlers move to the new object Write creates on restart.
    ''' </summary>
    WithEvents ServerProcess As Process


    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        NotifyIcon1.Text = Me.ProductName
        ' Created before anything asks HasExited; if the jar is missing it stays unstarted, and
        ' HasExited then throws InvalidOperationException.
        ServerProcess = New Process
        Button2.FlatAppearance.MouseDownBackColor = Color.Transparent
        Button2.FlatAppearance.MouseOverBackColor = Color.Transparent
        Button2.BackColor = Color.Transparent

        ' The dialog is modal and comes before the settings are read below, so a first run can
        ' fill in path and RAM before they are used.
        If My.Settings.FirstStart Then
            SettingsForm.ShowDialog()
        End If

        FilePath = My.Settings.ServerFilePath
        ' Assigning the substring to an Integer relies on implicit conversion; the setting must be
        ' digits followed by exactly one unit character, or this throws.
        RAMSize = My.Settings.RAM.Substring(0, My.Settings.RAM.Length - 1)
        RAMType = My.Settings.RAM.Substring(My.Settings.RAM.Length - 1)

        AppendOutputText("[" & DateTime.Now.ToString("HH:mm:ss") & "] [Console thread/INFO]: " & My.Application.Info.CompanyName & " " & My.Application.Info.Title & " versio " & My.Application.Info.Version.Major & "." & My.Application.Info.Version.Minor & "." & My.Application.Info.Version.Build)

        ' With no file, nothing is started; Timer2's HasExited then throws and is swallowed each
        ' tick, so the server starts only through Button2 or a typed "start".
        If File.Exists(FilePath) Then
            AppendOutputText("[" & DateTime.Now.ToString("HH:mm:ss") & "] [Console thread/INFO]: Käynnistetään palvelinta...")
            startServer()
        Else
            AppendErrorText("[" & DateTime.Now.ToString("HH:mm:ss") & "] [Console thread/INFO]: Palvelimen käynnistäminen epäonnistui!")
            AppendOutputText("[" & DateTime.Now.ToString("HH:mm:ss") & "] [Console thread/INFO]: Tiedostoa """ & FilePath & """ ei löytynyt.")
        End If

    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' For a process never started HasExited throws, the catch swallows it, and the close
            ' goes ahead.
            If Not ServerProcess.HasExited Then
                ' Timer1 polls and calls Close again once java exits; that second pass finds the
                ' process exited and lets the form close.
                Timer1.Enabled = True
                Write = "stop"
                e.Cancel = True
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub SettingsForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles SettingsForm.FormClosing
        ' Reload rereads the persisted values, dropping unsaved in-memory changes, before path and
        ' RAM are split the same way as at load.
        My.Settings.Reload()
        FilePath = My.Settings.ServerFilePath
        RAMSize = My.Settings.RAM.Substring(0, My.Settings.RAM.Length - 1)
        RAMType = My.Settings.RAM.Substring(My.Settings.RAM.Length - 1)
    End Sub

    Private Sub Form1_FormSizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        ' The OnTray check keeps later size events while minimized from hiding the window again
        ' and repeating the balloon.
        If WindowState = FormWindowState.Minimized And OnTray = False And My.Settings.MinToTray Then
            Me.Visible = False
            OnTray = True
            NotifyIcon1.Visible = True
            NotifyIcon1.BalloonTipTitle = Me.ProductName
            NotifyIcon1.BalloonTipText = "Palvelin on pienennetty tehtäväpalkkiin."
            NotifyIcon1.ShowBalloonTip(2000)
        End If
    End Sub

    Private Sub NotifyIcon1_DoubleClick(sender As Object, e As EventArgs) Handles NotifyIcon1.DoubleClick
        ' Acts only when the window was hidden by the minimize handler; otherwise the double-click
        ' does nothing, and the tray menu item below behaves the same way.
        If OnTray And WindowState = FormWindowState.Minimized Then
            Me.Visible = True
            OnTray = False
            NotifyIcon1.Visible = False
            WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub ToolStripMenuItem1_Clicked(sender As Object, e As EventArgs) Handles ToolStripMenuItem1.Click
        If OnTray And WindowState = FormWindowState.Minimized Then
            Me.Visible = True
            OnTray = False
            NotifyIcon1.Visible = False
            WindowState = FormWindowState.Normal
        End If
    End Sub

    Private Sub ToolStripMenuItem2_Clicked(sender As Object, e As EventArgs) Handles ToolStripMenuItem2.Click
        ' The icon is made visible so the balloon can appear even when the window was not in the
        ' tray; Close then runs the FormClosing stop sequence.
        NotifyIcon1.Visible = True
        NotifyIcon1.BalloonTipTitle = Me.ProductName
        NotifyIcon1.BalloonTipText = "Pysäytetään palvelinta..."
        NotifyIcon1.ShowBalloonTip(3600000)
        Me.Close()
    End Sub

    Private Sub ToolStripMenuItem3_Clicked(sender As Object, e As EventArgs) Handles ToolStripMenuItem3.Click
        About.ShowDialog()
    End Sub

    Private WriteOnly Property Write As String
        Set(value As String)
            Try
                ' Running server: "stop" is sent and marks stopping, "start" is refused, anything
                ' else is passed through verbatim. Exited or unstarted: only "start" is accepted.
                ' Comparisons ignore case.
                If Not ServerExited() Then
                    If value.ToLower = "stop" Then
                        stopping = True
                        AppendOutputText("[" & DateTime.Now.ToString("HH:mm:ss") & "] [Console thread/INFO]: Pysäytetään palvelinta...")
                        ' Flush pushes the line through the redirected stream at once, so the
                        ' server reads it without waiting for more input.
                        ServerProcess.StandardInput.WriteLine(value)
                        ServerProcess.StandardInput.Flush()
                    ElseIf value.ToLower = "start" Then
                        AppendErrorText("[" & DateTime.Now.ToString("HH:mm:ss") & "] [Console thread/INFO]: Komennon """ & value & """ lähettäminen epäonnistui!")
                        AppendOutputText("[" & DateTime.Now.ToString("HH:mm:ss") & "] [Console thread/INFO]: Palvelin on jo käynnissä.")
                    Else
                        ServerProcess.StandardInput.WriteLine(value)
                        ServerProcess.StandardInput.Flush()
                    End If
                Else
                    If value.ToLower = "start" Then
                        stopping = False
                        RichTextBox1.Clear()
                        AppendOutputText("[" & DateTime.Now.ToString("HH:mm:ss") & "] [Console thread/INFO]: Käynnistetään palvelinta...")
                        ' The old object is disposed and replaced rather than restarted; assigning
                        ' the WithEvents field moves the handlers to the new one.
                        ServerProcess.Dispose()
                        ServerProcess = New Process
                        startServer()
                    Else
                        AppendErrorText("[" & DateTime.Now.ToString("HH:mm:ss") & "] [Console thread/INFO]: Komennon """ & value & """ lähettäminen epäonnistui!")
                        AppendOutputText("[" & DateTime.Now.ToString("HH:mm:ss") & "] [Console thread/INFO]: Palvelin ei ole käynnissä.")
                    End If
                End If
            Catch ex As Exception
                ' Reached, for example, when the process ends between the exit check and the write
                ' to its input; the command and the exception message are logged.
                AppendErrorText("[" & DateTime.Now.ToString("HH:mm:ss") & "] [Console thread/INFO]: Komennon """ & value & """ lähettäminen epäonnistui!")
                AppendOutputText("[" & DateTime.Now.ToString("HH:mm:ss") & "] [Console thread/INFO]: " & ex.Message)
            End Try
        End Set
    End Property

    ''' <summary>
    ''' A process that was never started, because the jar was missing at load or java failed to
    ''' launch, has no state to ask and counts as exited, so that "start" can start it.
    ''' </summary>
    Private Function ServerExited() As Boolean
        Try
            Return ServerProcess.HasExited
        Catch ex As InvalidOperationException
            Return True
        End Try
    End Function

    Private Sub ServerProcess_ErrorDataReceived(sender As Object, e As DataReceivedEventArgs) Handles ServerProcess.ErrorDataReceived
        ' Nothing in e.Data marks the end of the stream when the process exits; skipping it keeps
        ' that signal out of the console.
        If Not e.Data Is Nothing Then
            AppendErrorText(e.Data)
        End If
    End Sub

    Private Sub ServerProcess_OutputDataReceived(sender As Object, e As DataReceivedEventArgs) Handles ServerProcess.OutputDataReceived
        If Not e.Data Is Nothing Then
            AppendOutputText(e.Data)
        End If
    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' Goes through Write, so a typed "start" or "stop" gets the same handling as Button2.
        Write = TextBox1.Text
        TextBox1.Text = ""
        TextBox1.Select()
    End Sub


    ''' <summary>
    ''' Both append methods use this delegate to call themselves again on the UI thread.
    ''' </summary>
    Private Delegate Sub AppendTextCallback(ByVal text As String)
    Private Sub AppendOutputText(Text As String)
        ' The DataReceived handlers run on a thread-pool thread, so the call is marshalled with
        ' Invoke, which waits for it; errors, such as a form already disposed, are swallowed.
        If RichTextBox1.InvokeRequired Then
            Try
                Dim d As New AppendTextCallback(AddressOf AppendOutputText)
                ' Invoke the delegate on the main thread
                RichTextBox1.Invoke(d, New Object() {Text})
            Catch ex As Exception
            End Try
        Else
            Try
                RichTextBox1.AppendText(Text & vbLf)
                ' Checks run in order and the first match wins: "[Console" lines with INFO go
                ' white, with ERROR red, then any "info" green, "warn" orange, "error" red, and
                ' the rest italic. A server line with both INFO and WARN turns green.
                If Text.ToLower.Contains("[console") And Text.ToLower.Contains("info") Then
                    ' After appending Text plus one line feed, the new line starts at total length
                    ' minus Text.Length minus 1; e.g. 10 chars plus "abc" gives 14, and 14 - 3 - 1
                    ' = 10.
                    RichTextBox1.SelectionStart = RichTextBox1.Text.Length - Text.Length - 1
                    RichTextBox1.SelectionLength = Text.Length
                    RichTextBox1.SelectionFont = New Font(RichTextBox1.SelectionFont, FontStyle.Regular)
                    RichTextBox1.SelectionColor = Color.White
                ElseIf Text.ToLower.Contains("[console") And Text.ToLower.Contains("error") Then
                    RichTextBox1.SelectionStart = RichTextBox1.Text.Length - Text.Length - 1
                    RichTextBox1.SelectionLength = Text.Length
                    RichTextBox1.SelectionFont = New Font(RichTextBox1.SelectionFont, FontStyle.Regular)
                    RichTextBox1.SelectionColor = Color.Red
                ElseIf Text.ToLower.Contains("info") Then
                    RichTextBox1.SelectionStart = RichTextBox1.Text.Length - Text.Length - 1
                    RichTextBox1.SelectionLength = Text.Length
                    RichTextBox1.SelectionFont = New Font(RichTextBox1.SelectionFont, FontStyle.Regular)
                    RichTextBox1.SelectionColor = Color.LimeGreen
                ElseIf Text.ToLower.Contains("warn") Then
                    RichTextBox1.SelectionStart = RichTextBox1.Text.Length - Text.Length - 1
                    RichTextBox1.SelectionLength = Text.Length
                    RichTextBox1.SelectionFont = New Font(RichTextBox1.SelectionFont, FontStyle.Regular)
                    RichTextBox1.SelectionColor = Color.Orange
                ElseIf Text.ToLower.Contains("error") Then
                    RichTextBox1.SelectionStart = RichTextBox1.Text.Length - Text.Length - 1
                    RichTextBox1.SelectionLength = Text.Length
                    RichTextBox1.SelectionFont = New Font(RichTextBox1.SelectionFont, FontStyle.Regular)
                    RichTextBox1.SelectionColor = Color.Red
                Else
                    RichTextBox1.SelectionStart = RichTextBox1.Text.Length - Text.Length - 1
                    RichTextBox1.SelectionLength = Text.Length
                    RichTextBox1.SelectionFont = New Font(RichTextBox1.SelectionFont, FontStyle.Italic)
                End If
                ' Moving the caret to the end scrolls to the newest line and clears the selection
                ' used for coloring.
                RichTextBox1.SelectionStart = RichTextBox1.TextLength
                RichTextBox1.ScrollToCaret()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Colors the whole line red whatever its text, so messages tagged INFO passed here still show
    ''' red; thread handling and offsets match AppendOutputText.
    ''' </summary>
    Private Sub AppendErrorText(Text As String)
        If RichTextBox1.InvokeRequired Then
            Try
                Dim d As New AppendTextCallback(AddressOf AppendErrorText)
                ' Invoke the delegate on the main thread
                RichTextBox1.Invoke(d, New Object() {Text})
            Catch
            End Try
        Else
            Try
                RichTextBox1.AppendText(Text & vbLf)
                RichTextBox1.SelectionStart = RichTextBox1.Text.Length - Text.Length - 1
                RichTextBox1.SelectionLength = Text.Length
                RichTextBox1.SelectionColor = Color.Red
                RichTextBox1.SelectionStart = RichTextBox1.TextLength
                RichTextBox1.ScrollToCaret()
            Catch
            End Try
        End If
    End Sub

    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        ' Enabled by FormClosing after "stop" is sent; this Close re-enters FormClosing, which now
        ' finds the process exited and allows the close.
        If ServerProcess.HasExited Then
            Me.Close()
        End If
    End Sub

    Private Sub PictureBox1_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox1.MouseEnter
        PictureBox1.Image = My.Resources.Settings_cogwheel_button_24_hover
    End Sub

    Private Sub PictureBox1_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox1.MouseLeave
        PictureBox1.Image = My.Resources.Settings_cogwheel_button_24
    End Sub

    Private Sub PictureBox1_MouseDown(sender As Object, e As EventArgs) Handles PictureBox1.MouseDown
        ' MouseDown shrinks the box by 5 and shifts it by 2, and MouseUp reverses this exactly,
        ' giving a pressed look with no net change. The action runs on MouseUp.
        PictureBox1.Width -= 5
        PictureBox1.Height -= 5
        PictureBox1.Location = New Point(PictureBox1.Location.X + 2, PictureBox1.Location.Y + 2)
    End Sub

    Private Sub PictureBox1_MouseUp(sender As Object, e As EventArgs) Handles PictureBox1.MouseUp
        PictureBox1.Width += 5
        PictureBox1.Height += 5
        PictureBox1.Location = New Point(PictureBox1.Location.X - 2, PictureBox1.Location.Y - 2)
        SettingsForm.ShowDialog()
    End Sub

    Private Sub PictureBox2_MouseEnter(sender As Object, e As EventArgs) Handles PictureBox2.MouseEnter
        PictureBox2.Image = My.Resources.Info_sign_24_hover
    End Sub

    Private Sub PictureBox2_MouseLeave(sender As Object, e As EventArgs) Handles PictureBox2.MouseLeave
        PictureBox2.Image = My.Resources.Info_sign_24
    End Sub

    Private Sub PictureBox2_MouseDown(sender As Object, e As EventArgs) Handles PictureBox2.MouseDown
        PictureBox2.Width -= 5
        PictureBox2.Height -= 5
        PictureBox2.Location = New Point(PictureBox2.Location.X + 2, PictureBox2.Location.Y + 2)
    End Sub

    Private Sub PictureBox2_MouseUp(sender As Object, e As EventArgs) Handles PictureBox2.MouseUp
        PictureBox2.Width += 5
        PictureBox2.Height += 5
        PictureBox2.Location = New Point(PictureBox2.Location.X - 2, PictureBox2.Location.Y - 2)
        About.ShowDialog()
    End Sub

    Private Sub Button2_MouseEnter(sender As Object, e As EventArgs) Handles Button2.MouseEnter
        ' Only the stored bitmaps change here; Timer2 applies them to Button2 on its next tick.
        ServerRun = My.Resources.Play_arrow_24_hover
        ServerStop = My.Resources.Video_Player_Stop_Button_24_hover
    End Sub

    Private Sub Button2_MouseLeave(sender As Object, e As EventArgs) Handles Button2.MouseLeave
        ServerRun = My.Resources.Play_arrow_24
        ServerStop = My.Resources.Video_Player_Stop_Button_24
    End Sub

    Private Sub Button2_MouseDown(sender As Object, e As EventArgs) Handles Button2.MouseDown
        Button2.Width -= 5
        Button2.Height -= 5
        Button2.Location = New Point(Button2.Location.X + 2, Button2.Location.Y + 2)
    End Sub

    Private Sub Button2_MouseUp(sender As Object, e As EventArgs) Handles Button2.MouseUp
        Button2.Width += 5
        Button2.Height += 5
        Button2.Location = New Point(Button2.Location.X - 2, Button2.Location.Y - 2)
        Try
            ' An exited or unstarted server is started and a running one is stopped, both through
            ' Write.
            If ServerExited() Then
                Write = "start"
            Else
                Write = "stop"
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub startServer()
        Try
            With ServerProcess.StartInfo
                .FileName = ProcessName
                ' E.g. RAMSize 2, RAMType "G" and path C:\s\server.jar give -Xmx2G -Xms2G -Xincgc
                ' -jar "C:\s\server.jar" nogui. The quotes keep a path with spaces whole.
                .Arguments = "-Xmx" & RAMSize & RAMType & " -Xms" & RAMSize & RAMType & " -Xincgc -jar """ & FilePath & """ nogui"
                ' Redirecting the standard streams requires UseShellExecute to be False.
                .UseShellExecute = False
                .CreateNoWindow = True
                .RedirectStandardInput = True
                .RedirectStandardOutput = True
                .RedirectStandardError = True
            End With
            ServerProcess.Start()
            ' The async reads can begin only after Start; they raise the DataReceived handlers
            ' line by line.
            ServerProcess.BeginErrorReadLine()
            ServerProcess.BeginOutputReadLine()
        Catch ex As Exception
            ' Reached when java cannot be launched; the object stays unstarted, which ServerExited
            ' treats as exited.
            AppendErrorText("[" & DateTime.Now.ToString("HH:mm:ss") & "] [Console thread/ERROR]: Prosessin """ & ProcessName & """ käynnistäminen epäonnistui!")
            AppendOutputText("[" & DateTime.Now.ToString("HH:mm:ss") & "] [Console thread/INFO]: " & ex.Message)
        End Try
    End Sub

    Private Sub Timer2_Tick(sender As Object, e As EventArgs) Handles Timer2.Tick
        Try
            ' Polls exit state to set Button2's image, and restarts through Write any exit not
            ' requested by "stop". For an unstarted process HasExited throws, and the catch leaves
            ' everything unchanged.
            If ServerProcess.HasExited Then
                Button2.BackgroundImage = ServerRun
                If Not stopping Then
                    Write = "start"
                End If
            Else
                Button2.BackgroundImage = ServerStop
            End If
        Catch ex As Exception
        End Try
    End Sub
End Class
