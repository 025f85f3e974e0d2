''' <summary>
''' A small dialog that, when closing, copies its never-show-again checkbox state into
''' Form1.INFO_nicht_mehr_anzeigen, and opens each link label's own text through the shell using
''' Process.Start.
''' </summary>
Public Class INFO
    Private Sub INFO_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Form1.INFO_nicht_mehr_anzeigen = CheckBox_info_never_show_again.Checked
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        System.Diagnostics.Process.Start(LinkLabel1.Text)
    End Sub

    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        System.Diagnostics.Process.Start(LinkLabel2.Text)
    End Sub
End Class
