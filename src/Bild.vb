''' <summary>
''' Shows the picture file whose path is selected in the combo box, with that path in a label kept
''' centered across the form; a file that fails to open or decode leaves the previous picture and
''' label in place.
''' </summary>
Public Class Bild

    Private Sub Bild_SizeChanged(sender As Object, e As EventArgs) Handles Me.SizeChanged
        zentrieren()
    End Sub
    Public Sub zentrieren()
        Label2.Size = New Size(Me.Width - 60, Label2.Height)
        ' For a form width of 400 the label becomes 340 wide and sits at (60 / 2) - 6 = 24.
        Label2.Left = ((Me.Width - Label2.Width) / 2) - 6
    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        Try
            ' The picture is copied, so the file is closed and the bitmap no longer needs it.
            Using fs As New IO.FileStream(ComboBox1.SelectedItem.ToString, IO.FileMode.Open), geladen As New Bitmap(fs)
                PictureBox1.BackgroundImage = New Bitmap(geladen)
            End Using
            Label2.Text = ComboBox1.SelectedItem.ToString
            Label2.Visible = True
            zentrieren()
        Catch ex As Exception

        End Try
    End Sub
End Class
