''' <summary>
''' Copies quizmain's picture and Label3 caption into this window when it loads; clicking the
''' picture closes it.
''' </summary>
Public Class EnlargePic
    Private Sub PictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PictureBox1.Click
        Me.Close()
    End Sub

    Private Sub EnlargePic_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.PictureBox1.Image = quizmain.PictureBox1.Image
        Me.Text = quizmain.Label3.Text
    End Sub
End Class
