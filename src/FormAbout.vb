Public Class FormAbout

    ''' <summary>
    ''' Names the program by the title Form1 shows, and gives its version.
    ''' </summary>
    Private Sub FormAbout_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        LabelTitle.Text = Form1.Text
        LabelVersion.Text = "Version " & My.Application.Info.Version.ToString()
    End Sub

    Private Sub ButtonOk_Click(sender As System.Object, e As System.EventArgs) Handles ButtonOk.Click
        Me.Close()
    End Sub

End Class
