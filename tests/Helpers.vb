<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Windows Forms under Mono wants one UI thread, so no test runs in parallel, and every wait pumps
''' the messages that the forms' timers and Invoke calls need.
''' </summary>
Module Helpers
    Public ReadOnly StubJar As String = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "..", "..", "..", "..", "stubs", "build", "server.jar"))

    ''' <summary>The settings of a user who has passed the first start.</summary>
    Sub SaveSettings(serverFilePath As String, Optional minToTray As Boolean = False)
        With Global.Minecraft_Server.My.MySettings.Default
            .FirstStart = False
            .ServerFilePath = serverFilePath
            .RAM = "64M"
            .MinToTray = minToTray
            .Save()
        End With
    End Sub

    Function WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 20) As Boolean
        Dim deadline As DateTime = DateTime.Now.AddSeconds(seconds)
        While Not condition()
            If DateTime.Now > deadline Then Return False
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
        Return True
    End Function

    ''' <summary>The main form as the program creates it: the default instance from My.Forms.</summary>
    Function OpenMainForm() As Global.Minecraft_Server.Form1
        Dim form As Global.Minecraft_Server.Form1 = Global.Minecraft_Server.My.MyProject.Forms.Form1
        form.Show()
        Return form
    End Function

    Function OpenMainFormWithServer(Optional jar As String = Nothing) As Global.Minecraft_Server.Form1
        SaveSettings(If(jar, StubJar))
        Dim form = OpenMainForm()
        Assert.True(WaitFor(Function() form.RichTextBox1.Text.Contains("Done!")), form.RichTextBox1.Text)
        Return form
    End Function

    ''' <summary>Types a command below the console and presses Enter, which clicks Button1.</summary>
    Sub Send(form As Global.Minecraft_Server.Form1, command As String)
        form.TextBox1.Text = command
        CallProtected(GetType(Control), form.TextBox1, "ProcessDialogKey", Keys.Enter)
    End Sub

    ''' <summary>The colour of the first character of the line that holds the text.</summary>
    Function LineColor(box As RichTextBox, text As String) As Drawing.Color
        Dim at As Integer = box.Text.IndexOf(text)
        Assert.True(at >= 0, text)
        box.Select(box.Text.LastIndexOf(vbLf, at) + 1, 1)
        Return box.SelectionColor
    End Function

    ''' <summary>Calls a protected method, the way the framework calls it on an input event.</summary>
    Sub CallProtected(declaringType As Type, target As Object, method As String, argument As Object)
        declaringType.GetMethod(method, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, {argument})
    End Sub

    ''' <summary>Button2 and the icons act on their mouse events, as a click gives them.</summary>
    Sub Press(control As Control)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, 5, 5, 0)
        For Each name In {"OnMouseDown", "OnMouseUp"}
            CallProtected(GetType(Control), control, name, args)
        Next
    End Sub

    ''' <summary>
    ''' Acts on a dialog of the given type from a timer once it shows, as a user acts on a modal
    ''' dialog while the call that opened it waits.
    ''' </summary>
    Sub WhenShown(Of T As Form)(action As Action(Of T))
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As T = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(f) f.Visible)
                If dialog IsNot Nothing Then
                    timer.Dispose()
                    action(dialog)
                End If
            End Sub
        timer.Start()
    End Sub

    Sub CloseMainForm(form As Global.Minecraft_Server.Form1)
        form.Close()
        WaitFor(Function() form.IsDisposed)
    End Sub
End Module
