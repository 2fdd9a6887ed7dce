''' <summary>
''' Handles its own Load event and the PictureBox1 Click event, and neither handler runs any code.
''' </summary>
Public Class Dialogsplach

    Private Sub Dialogsplach_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load


    End Sub

    Private Sub PictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PictureBox1.Click

    End Sub
End Class
