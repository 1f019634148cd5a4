''' <summary>
''' Dialog whose OK and Cancel buttons close it with a matching DialogResult; however it ends,
''' disposal sets tagger1.humanresponse to True.
''' </summary>
Public Class FoundTags

    Private Sub OK_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OK_Button.Click
        ' DialogResult is set before Close so a ShowDialog caller can read OK.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub Cancel_Button_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cancel_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub FoundTags_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        tagger1.humanresponse = True
    End Sub

    Private Sub FoundTags_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' Process.Start passes the web address to the shell, which opens the default browser.
        System.Diagnostics.Process.Start("http://last.fm")
    End Sub
End Class
