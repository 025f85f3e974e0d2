''' <summary>
''' A modal question or notice dialog whose caption text selects its mode and must exactly match one
''' of the listed strings. Load shows YES/NO, a lone OK, or OK plus the link buttons. YES and NO
''' store the answer in the matching Form1 flag, and closing saves the "show again" checkbox into
''' that caption's Form1 dont_ask flag. Closing is refused until one of those buttons has been
''' clicked. The link buttons act on Form1.Internetlink.
''' </summary>
Public Class showagain
    ''' <summary>
    ''' Set only by the YES/NO handlers and reset on each Load; FormClosing cancels every close
    ''' attempt while it is False.
    ''' </summary>
    Private answered As Boolean = False

    Private Sub Button_yes_Click(sender As Object, e As EventArgs) Handles Button_yes.Click
        Select Case Me.Text
            Case "Try to extract 'pck'-file"
                Form1.try_extract_pck = True
            Case "Try to kill 'java'-process"
                Form1.try_kill_java = True
            Case Else '(shouldn't happen)
                MessageBox.Show("Show again - Case Else (1)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select

        ' Must precede Close, or FormClosing would cancel the close and the dialog would stay
        ' open.
        answered = True
        Me.Close()
    End Sub

    Private Sub Button_no_Click(sender As Object, e As EventArgs) Handles Button_no.Click
        Select Case Me.Text
            Case "Try to extract 'pck'-file"
                Form1.try_extract_pck = False
            Case "Try to kill 'java'-process"
                Form1.try_kill_java = False

            ' On these captions the button reads OK, so there is no answer to record; only the
            ' checkbox is saved on closing.
            Case "It's not a 'spk'-file", "File not supported", "Can't create directory" ' OK - no problem - ignore

            Case Else '(shouldn't happen)
                MessageBox.Show("Show again - Case Else (2)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select

        answered = True
        Me.Close()
    End Sub

    Private Sub showagain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Cleared on every load so a tick from an earlier showing does not carry over.
        CheckBox_info_show_again.Checked = False

        Select Case Me.Text
            Case "Try to extract 'pck'-file"
                Button_no.Visible = True
                Button_yes.Visible = True
                Button_no.Text = "NO"
                Button_yes.Text = "YES"
                Button_copy_link.Visible = False
                Button_open_link.Visible = False

            Case "Try to kill 'java'-process"
                Button_no.Visible = True
                Button_yes.Visible = True
                Button_no.Text = "NO"
                Button_yes.Text = "YES"
                Button_copy_link.Visible = False
                Button_open_link.Visible = False

            Case "It's not a 'spk'-file", "Can't create directory" ' OK - no problem - ignore
                Button_no.Visible = True
                Button_yes.Visible = False
                Button_no.Text = "OK"
                Button_copy_link.Visible = False
                Button_open_link.Visible = False

            ' Same as the OK-only case above, but also offers copying or opening
            ' Form1.Internetlink.
            Case "File not supported"
                Button_no.Visible = True
                Button_yes.Visible = False
                Button_copy_link.Visible = True
                Button_no.Text = "OK"
                Button_open_link.Visible = True

            Case Else '(shouldn't happen)
                MessageBox.Show("Show again - Case Else (3)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select

        ' Re-armed per showing, so the title-bar close or Alt+F4 cannot dismiss the dialog before
        ' a button is clicked.
        answered = False
    End Sub

    Private Sub showagain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        If answered = False Then
            ' Cancelling keeps the form open, so the caller waits until a button sets answered.
            e.Cancel = True
        Else

            ' The checkbox goes to the flag for this caption; for example, ticking it and clicking
            ' YES on "Try to kill 'java'-process" sets both try_kill_java and
            ' dont_ask_try_kill_java to True.
            Select Case Me.Text
                Case "Try to extract 'pck'-file"
                    Form1.dont_ask_try_extract_pck = CheckBox_info_show_again.Checked
                Case "Try to kill 'java'-process"
                    Form1.dont_ask_try_kill_java = CheckBox_info_show_again.Checked
                Case "It's not a 'spk'-file"
                    Form1.dont_ask_not_a_spk_file = CheckBox_info_show_again.Checked
                Case "File not supported"
                    Form1.dont_ask_not_supported_dat_file = CheckBox_info_show_again.Checked
                Case "Can't create directory"
                    Form1.dont_ask_cannot_create_geograph_ufograph = CheckBox_info_show_again.Checked

                Case Else '(shouldn't happen)
                    MessageBox.Show("Show again - Case Else (2)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Select
        End If
    End Sub

    Private Sub Button_copy_link_Click(sender As Object, e As EventArgs) Handles Button_copy_link.Click
        ' Clearing first means an earlier clipboard format does not stay alongside the new text.
        My.Computer.Clipboard.Clear()
        My.Computer.Clipboard.SetText(Form1.Internetlink)
        MessageBox.Show("Link has been copied.", "Link copied", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub Button_open_link_Click(sender As Object, e As EventArgs) Handles Button_open_link.Click
        Try
            ' Hands the link to the system to open; any exception is caught and reported rather
            ' than propagated.
            System.Diagnostics.Process.Start(Form1.Internetlink)
        Catch ex As Exception
            MessageBox.Show("Hmmm, couldn't start your browser", "Can't open link", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub
End Class
