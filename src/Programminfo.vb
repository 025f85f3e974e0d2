''' <summary>
''' Shows the application version in a label centred on the form, then shifted 10 pixels left.
''' </summary>
Public Class Programminfo

    Private Sub Programminfo_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Label_version.Text = "v." & My.Application.Info.Version.ToString

        Label_version.Left = (Me.Width - Label_version.Width) / 2 - 10

    End Sub
End Class
