' Windows Forms on several threads at once fails at random under Mono.
<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module FormDriver
    ' Pumps the messages of this thread's forms until done() holds or the time passes.
    Function WaitFor(done As Func(Of Boolean), Optional milliseconds As Integer = 10000) As Boolean
        Dim deadline = DateTime.Now.AddMilliseconds(milliseconds)
        Do Until done() OrElse DateTime.Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
        Return done()
    End Function

    ' Makes a new empty folder the working directory, where Save Skin writes, and returns it.
    Function UseNewWorkingFolder() As String
        Environment.CurrentDirectory = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), IO.Path.GetRandomFileName())).FullName
        Return Environment.CurrentDirectory
    End Function

    ' Clicks the button and tells whether a message box opened; a timer closes the box.
    Function ClickClosingMessageBox(button As Button) As Boolean
        Dim opened = False
        Using timer As New Timer With {.Interval = 100}
            AddHandler timer.Tick, Sub()
                                       For Each open As Form In Application.OpenForms
                                           If TypeOf open IsNot minecraftSkingrabber.Form1 Then opened = True : open.Close() : Return
                                       Next
                                   End Sub
            timer.Start()
            button.PerformClick()
        End Using
        Return opened
    End Function
End Module

Public Class FormTests
    <Fact>
    Public Sub StartedProgramKeepsRunningUntilEnded()
        Dim exe = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "minecraftSkingrabber.exe")
        Using program = Process.Start(New ProcessStartInfo("mono", """" & exe & """") With {.UseShellExecute = False, .RedirectStandardError = True})
            Dim ended = program.WaitForExit(5000)
            If Not ended Then program.Kill()
            Assert.False(ended, program.StandardError.ReadToEnd())
        End Using
    End Sub

    <Fact>
    Public Sub ExitClosesTheWindow()
        Dim form As New minecraftSkingrabber.Form1()
        form.Show()
        form.btn_exit.PerformClick()
        Assert.True(form.IsDisposed)
    End Sub

    <Fact>
    Public Sub SaveWithNoSkinShowsMessageAndWritesNothing()
        Dim folder = UseNewWorkingFolder()
        Using form As New minecraftSkingrabber.Form1()
            form.Show()
            Assert.True(ClickClosingMessageBox(form.btn_saveSkin))
        End Using
        Assert.Empty(IO.Directory.GetFiles(folder, "savedSkin*"))
    End Sub
End Class
