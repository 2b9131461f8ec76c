Public Class Form1
    Private counter As Integer = 0
    Private loading As Boolean = False
    Private Sub TextBox1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TextBox1.TextChanged
        ' A keystroke starts a load from the URL built for the name, unless a load still runs or the URL is
        ' the one loaded last; PictureBox1_LoadCompleted calls this again when the running load ends.
        Dim url As String = My.Settings.SkinUrl & TextBox1.Text & ".png"
        If loading OrElse url = PictureBox1.ImageLocation Then Return
        loading = True
        PictureBox1.ImageLocation = url
    End Sub

    Private Sub PictureBox1_LoadCompleted(ByVal sender As System.Object, ByVal e As System.ComponentModel.AsyncCompletedEventArgs) Handles PictureBox1.LoadCompleted
        loading = False
        TextBox1_TextChanged(sender, e)
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub btn_saveSkin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_saveSkin.Click
        If PictureBox1.Image Is Nothing OrElse PictureBox1.Image Is PictureBox1.InitialImage OrElse PictureBox1.Image Is PictureBox1.ErrorImage Then
            MessageBox.Show("No skin has been loaded")
            Return
        End If
        ' The relative name resolves against the current working directory. The counter restarts
        ' at 0 each run and skips the numbers of files already there, so none is overwritten.
        Do While IO.File.Exists("savedSkin" & counter & ".png")
            counter += 1
        Loop
        PictureBox1.Image.Save("savedSkin" & counter & ".png", System.Drawing.Imaging.ImageFormat.Png)
        MessageBox.Show("Skin has been saved")
        ' Increments only after Save returns, so a save that throws leaves the number for the next
        ' attempt.
        counter += 1
    End Sub

    Private Sub btn_exit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_exit.Click
        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start("http://skinsmith.example/")
    End Sub

End Class
