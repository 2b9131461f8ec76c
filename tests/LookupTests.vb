''' <summary>
''' Tests the form's skin lookup against a local HTTP server that serves a generated 64×32 PNG for
''' one name and 404 for any other name. The constructor sets the whole fixture up: it draws the
''' skin, starts the listener on a free loopback port, points the SkinUrl setting at it and shows
''' the form. Each test then changes TextBox1 and checks PictureBox1 or the saved files pixel by
''' pixel against the skin. Dispose closes the form and the listener, and closing the listener ends
''' the serving thread.
''' </summary>
Public Class LookupTests
    Implements IDisposable

    Private Const Name As String = "slowpoke"
    Private ReadOnly skin As New Bitmap(64, 32)
    Private ReadOnly server As New Net.HttpListener()
    Private ReadOnly form As New minecraftSkingrabber.Form1()

    ' Serves the skin as http://127.0.0.1:PORT/skin/slowpoke.png and 404 for other names, each answer
    ' after a pause that lets typed keys overlap loads; the program's SkinUrl points at it.
    Public Sub New()
        For x = 0 To 63
            For y = 0 To 31
                ' The colour channels stay within 0–255 and differ from pixel to pixel, so a
                ' shifted or scaled image fails the comparison; for example, (63, 31) becomes
                ' (255, 252, 248, 128).
                skin.SetPixel(x, y, Color.FromArgb(255, x * 4, y * 8, 128))
            Next
        Next
        Dim stream As New IO.MemoryStream()
        skin.Save(stream, Imaging.ImageFormat.Png)
        Dim png = stream.ToArray()
        ' Binding to port 0 lets the system choose a free port, and the probe is stopped so the
        ' HttpListener can take that port.
        Dim probe As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        probe.Start()
        Dim address = "http://127.0.0.1:" & CType(probe.LocalEndpoint, Net.IPEndPoint).Port & "/"
        probe.Stop()
        server.Prefixes.Add(address)
        server.Start()
        Dim serve As New Threading.Thread(
            Sub()
                Try
                    Do
                        Dim request = server.GetContext()
                        ' Each answer waits one second, so a later request can start while an
                        ' earlier one is still pending.
                        Threading.Thread.Sleep(1000)
                        If request.Request.Url.AbsolutePath = "/skin/" & Name & ".png" Then
                            request.Response.OutputStream.Write(png, 0, png.Length)
                        Else
                            request.Response.StatusCode = 404
                        End If
                        request.Response.Close()
                    Loop
                Catch ex As Exception ' the listener was closed
                End Try
            End Sub) With {.IsBackground = True}
        serve.Start()
        minecraftSkingrabber.My.MySettings.Default("SkinUrl") = address & "skin/"
        form.Show()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        form.Dispose()
        ' Closing the listener makes GetContext throw, and the catch then ends the background
        ' loop.
        server.Close()
    End Sub

    Private Shared Function SkinShown(box As PictureBox) As Boolean
        Return WaitFor(Function() box.Image IsNot Nothing AndAlso box.Image.Width = 64)
    End Function

    Private Sub AssertSkinPixels(picture As Image)
        ' The image is copied into a Bitmap so that GetPixel works whatever Image type the box
        ' holds.
        Dim shown As New Bitmap(picture)
        Assert.Equal(skin.Size, shown.Size)
        For x = 0 To 63
            For y = 0 To 31
                Assert.Equal(skin.GetPixel(x, y).ToArgb(), shown.GetPixel(x, y).ToArgb())
            Next
        Next
    End Sub

    <Fact>
    Public Sub NameTypedKeyByKeyEndsWithItsSkin()
        For Each key In Name
            form.TextBox1.AppendText(key)
            ' A condition that never holds makes WaitFor simply pump messages for 50 ms between
            ' keystrokes.
            WaitFor(Function() False, 50)
        Next
        Assert.True(SkinShown(form.PictureBox1))
        AssertSkinPixels(form.PictureBox1.Image)
    End Sub

    <Fact>
    Public Sub SaveTwiceWritesNumberedFilesWithTheSkin()
        UseNewWorkingFolder()
        form.TextBox1.Text = Name
        Assert.True(SkinShown(form.PictureBox1))
        For Each saved In {"savedSkin0.png", "savedSkin1.png"}
            Assert.False(IO.File.Exists(saved))
            Assert.True(ClickClosingMessageBox(form.btn_saveSkin))
            Using file = Image.FromFile(saved)
                AssertSkinPixels(file)
            End Using
        Next
        ' A later run in the same folder keeps the files there and writes the next number.
        Using later As New minecraftSkingrabber.Form1()
            later.Show()
            later.TextBox1.Text = Name
            Assert.True(SkinShown(later.PictureBox1))
            Assert.True(ClickClosingMessageBox(later.btn_saveSkin))
        End Using
        Using file = Image.FromFile("savedSkin2.png")
            AssertSkinPixels(file)
        End Using
    End Sub

    <Fact>
    Public Sub SaveWhileLoadingOrWithNoSkinWritesNothing()
        Dim folder = UseNewWorkingFolder()
        form.TextBox1.Text = "nobody"
        ' The first click comes while the lookup for "nobody" is still in its delay, and the
        ' second comes after the 404 has set ErrorImage.
        Assert.True(ClickClosingMessageBox(form.btn_saveSkin))
        Assert.True(WaitFor(Function() form.PictureBox1.Image Is form.PictureBox1.ErrorImage))
        Assert.True(ClickClosingMessageBox(form.btn_saveSkin))
        Assert.Empty(IO.Directory.GetFiles(folder, "savedSkin*"))
    End Sub
End Class
