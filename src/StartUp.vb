''' <summary>
''' Start window whose one button closes it and whose other shows Form1, hiding this window instead
''' of closing it.
''' </summary>
Public Class StartUp

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Form1.Show()
        Me.Hide()
    End Sub
End Class
