''' <summary>
''' Lists each entry of Form1.Einzelprotokoll by file name, so a combo index equals an array index
''' and picks whose text fills the box.
''' </summary>
Public Class Log

    Private Sub Log_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ComboBox1.Items.Clear()
        For i = 0 To Form1.Einzelprotokoll.Length - 1
            ComboBox1.Items.Add(Form1.Einzelprotokoll(i).Dateiname)
        Next
        ' Raises SelectedIndexChanged, so the first log shows at once.
        ComboBox1.SelectedIndex = 0

    End Sub

    Private Sub ComboBox1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox1.SelectedIndexChanged
        TextBox1.Clear()
        TextBox1.Text = Form1.Einzelprotokoll(ComboBox1.SelectedIndex).Protokoll.ToString
    End Sub
End Class
