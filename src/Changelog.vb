''' <summary>
''' Writes the program's version history into the text box when the form loads, oldest release
''' first. Each release is a heading line, a release date line and one dash-prefixed line per
''' change, with an empty line between releases; the text is built only by sequential AppendText
''' calls, so its layout depends entirely on their order.
''' </summary>
Public Class changelog

    Private Sub changelog_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        TextBox1.AppendText("Version 0.1.0.0")
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText("Releasedate: ??.??.2015")
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText("- First release")
        TextBox1.AppendText(vbNewLine)
        ' The second consecutive line break leaves an empty line, separating the first release's
        ' entries from the next heading.
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText("Version 0.2.0.0")
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText("Releasedate: 13.12.2015")
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText("- Select multiple files to extract")
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText("- Select folder to extract all selected files-types")
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText("Version 0.3.0.0")
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText("Releasedate: 20.09.2017")
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText("- Support '.dat'-files")
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText("- Bugfixes: (tac01.scr), ('.pck-files' in 'multiple-mode'), (alternative file naming)")
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText("- Now you can extract files from subfolders of the choosen folders")
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText("- Logging of done operations")
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText("- Preview the first file of an extracted folder")
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText("- Added some tooltips")
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText("Version 0.4.0.0")
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText("Releasedate: 27.09.2017")
        TextBox1.AppendText(vbNewLine)
        TextBox1.AppendText("- Extracted images can be displayed by selection")
        TextBox1.AppendText(vbNewLine)
        ' This last change line gets no trailing line break, so appending a later release needs
        ' two vbNewLine calls before its heading, as between the earlier releases.
        TextBox1.AppendText("- Convert images back to gamefiles")
    End Sub

    ''' <summary>
    ''' The box is read-only (so Delete, cut and paste change nothing) and each typed character is
    ''' discarded; the history can still be selected and scrolled.
    ''' </summary>
    Private Sub TextBox1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox1.KeyPress
        e.Handled = True
    End Sub
End Class
