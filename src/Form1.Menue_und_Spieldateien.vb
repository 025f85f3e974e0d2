' Wires Form1's menus, checkboxes, radio buttons and buttons to the conversion workflow. The
' checkbox and combo-box handlers re-run a single-image conversion through Start("single", False),
' but only when an image is loaded and form_gesperrt shows no operation running. On the
' back-to-game side, the user picks either files or a folder, and File_or_Folder records whichever
' came last. Button_start_backtogame reads File_or_Folder to choose what to pass to Start. The
' radio buttons set BacktoGameConverterExtension and switch which options and dialog filters
' apply.
Option Strict On

Imports System.IO
Imports System.Text
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------
    Public Class Klasse_java_anwendung
        ''' <summary>
        ''' Holds a process name, defaulting to "java", together with a process ID that stays 0
        ''' until assigned.
        ''' </summary>
        Public ProcessName As String = "java"
        Public ProcessID As Integer = 0
    End Class

    '------------------------------------------------------------------------------------------------
    Public Class Klasse_EinzelProtokoll
        ''' <summary>
        ''' Pairs a file name with its own StringBuilder, so text can be collected per file; each
        ''' instance starts with an empty name and a fresh builder.
        ''' </summary>
        Public Dateiname As String = String.Empty
        Public Protokoll As New StringBuilder
    End Class

    '------------------------------------------------------------------------------------------------
    Public Class Klasse_BBtools
        ''' <summary>
        ''' Both fields start as empty strings rather than Nothing, so comparisons and concatenation
        ''' work before they are assigned.
        ''' </summary>
        Public path As String = String.Empty
        Public name As String = String.Empty
    End Class

    '-------------------------------------------------------------------------------------------------------------------------
    Private Sub ChangelogToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ChangelogToolStripMenuItem.Click
        changelog.ShowDialog()
    End Sub

    ''' <summary>
    ''' The combo-box toggle runs before the loaded-image check, so automatic selection disables
    ''' manual choice even when nothing is loaded yet.
    ''' </summary>
    Private Sub CheckBox_automatic_selection_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_automatic_selection.CheckedChanged
        If CheckBox_automatic_selection.Checked = True Then
            ComboBox_select_converter.Enabled = False
        Else
            ComboBox_select_converter.Enabled = True
        End If
        If Einzelbild_geladen = False Then
            Exit Sub
        End If
        If form_gesperrt = True Then
            MessageBox.Show("Please wait until the current operation has finished!", "Working! - Please wait...", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' Passing False here differs from the back-to-game calls, which pass True;
            ' form_gesperrt is cleared after Start returns so the form accepts input again.
            Start("single", False)
            form_gesperrt = False
        End If
    End Sub

    ''' <summary>
    ''' Applies the same guard and reconversion as the automatic-selection checkbox, triggered by
    ''' picking a converter by hand.
    ''' </summary>
    Private Sub ComboBox_select_converter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_select_converter.SelectedIndexChanged
        If Einzelbild_geladen = False Then
            Exit Sub
        End If
        If form_gesperrt = True Then
            MessageBox.Show("Please wait until the current operation has finished!", "Working! - Please wait...", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Start("single", False)
            form_gesperrt = False
        End If
    End Sub

    Private Sub GoToXCOMImageExtractorForumToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles GoToXCOMImageExtractorForumToolStripMenuItem.Click
        Try
            ' Process.Start with a link opens it through the shell's default handler; any failure
            ' is shown to the user instead of being thrown.
            System.Diagnostics.Process.Start(Internetlink)
        Catch ex As Exception
            MessageBox.Show("Hmmm, couldn't start your browser", "Can't open link", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub

    Private Sub ToolStripButton1_Click(sender As Object, e As EventArgs) Handles ToolStripButton1.Click
        Log.ShowDialog()

    End Sub
    Private Sub VisitModToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles VisitModToolStripMenuItem.Click
        Try
            System.Diagnostics.Process.Start(ModLink)
        Catch ex As Exception
            MessageBox.Show("Hmmm, couldn't start your browser", "Can't open link", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End Try
    End Sub


    Private Sub CheckBox_tooltips_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_tooltips.CheckedChanged
        ' While formload is True, changes to CheckBox_tooltips leave the tooltip settings untouched.
        If formload = True Then
            Exit Sub
        End If
        ' ToolTip1 covers control tooltips, while each MenuStrip has its own ShowItemToolTips
        ' flag, so all four are switched together to stay consistent.
        If CheckBox_tooltips.Checked Then
            '--------------------------------------------------------------------------------------------------------
            ToolTip1.Active = True
            MenuStrip1.ShowItemToolTips = True
            MenuStrip2.ShowItemToolTips = True
            MenuStrip3.ShowItemToolTips = True
            '--------------------------------------------------------------------------------------------------------
        Else
            '--------------------------------------------------------------------------------------------------------
            ToolTip1.Active = False
            MenuStrip1.ShowItemToolTips = False
            MenuStrip2.ShowItemToolTips = False
            MenuStrip3.ShowItemToolTips = False
            '--------------------------------------------------------------------------------------------------------
        End If
    End Sub

    ''' <summary>
    ''' PCK output adds folder selection plus the large-tab and ignore-palette options, and accepts
    ''' BMP or GIF; every other target hides these, shows the palette group and accepts only GIF.
    ''' </summary>
    Private Sub RadioButton_toPCK_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_toPCK.CheckedChanged
        If RadioButton_toPCK.Checked Then
            SelectFolderToolStripMenuItem.Visible = True
            GroupBox_select_palette.Visible = False
            CheckBox_largetab.Visible = True
            CheckBox_ignorepal.Visible = True

            OpenFileDialog2.Filter = "Image files (*.bmp; *.gif;)|*.bmp;*.gif|BMP files (*.bmp)|*.bmp|GIF files (*.gif)|*.gif"

            ' Only the PCK branch sets the extension here; the other targets set theirs in their
            ' own handlers, since CheckedChanged fires for both the newly checked and the
            ' unchecked button.
            BacktoGameConverterExtension = ".pck"
        Else
            SelectFolderToolStripMenuItem.Visible = False

            OpenFileDialog2.Filter = "GIF files (*.gif;)|*.gif"

            GroupBox_select_palette.Visible = True
            CheckBox_largetab.Visible = False
            CheckBox_ignorepal.Visible = False
        End If
    End Sub

    Private Sub SelectFolderToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SelectFolderToolStripMenuItem.Click
        ' A stored path the dialog rejects is ignored, so the dialog still opens.
        Try
            FolderBrowserDialog1.SelectedPath = pfad_letztes_verzeichnis_backtogamefolder
        Catch ex As Exception
        End Try

        ' On cancel, the previous folder and File_or_Folder stay as they were.
        If FolderBrowserDialog1.ShowDialog() <> Global.System.Windows.Forms.DialogResult.OK Then
            form_gesperrt = False
            Exit Sub
        End If

        pfad_letztes_verzeichnis_backtogamefolder = FolderBrowserDialog1.SelectedPath

        ' The most recent choice, file or folder, decides which branch Button_start_backtogame runs.
        File_or_Folder = "Folder"
        Pfade_anzeigen()

    End Sub

    Private Sub Button_start_backtogame_Click(sender As Object, e As EventArgs) Handles Button_start_backtogame.Click
        If form_gesperrt = True Then
            MessageBox.Show("Please wait until the current operation has finished!", "Working! - Please wait...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        ' The preview is reset to a placeholder and recentred before converting, so no stale
        ' picture stays visible.
        Bild.PictureBox1.BackgroundImage = My.Resources.no_image
        Bild.zentrieren()

        ' If File_or_Folder matches neither case, nothing is started, but form_gesperrt is still
        ' cleared below.
        Select Case File_or_Folder
            Case "File"
                If DateiListe_backtogamefile.Count = 0 Then
                    MessageBox.Show("You must select at least one sourcefile to convert it back to a gamefile.", "No file(s) selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                Start("backtogamefile", True)
            Case "Folder"
                If pfad_letztes_verzeichnis_backtogamefolder = "" Then
                    MessageBox.Show("You must select at sourcefolder to convert its content back to a gamefile.", "No sourcefolder selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    Exit Sub
                End If
                Start("backtogamefolder", True)
        End Select

        form_gesperrt = False
    End Sub


    Private Sub SelectFile_Click(sender As Object, e As EventArgs) Handles SelectFile.Click
        OpenFileDialog2.Multiselect = True

        Try
            OpenFileDialog2.FileName = pfad_letzte_datei_backtogamefiles
        Catch ex As Exception

        End Try

        If OpenFileDialog2.ShowDialog() <> Global.System.Windows.Forms.DialogResult.OK Then
            form_gesperrt = False
            Exit Sub
        End If

        ' The old list is discarded only after OK, so cancelling keeps the earlier selection.
        DateiListe_backtogamefile.Clear()

        For Each Datei As String In OpenFileDialog2.FileNames
            DateiListe_backtogamefile.Add(Datei)
        Next

        ' OK from the dialog implies at least one file, so index 0 exists; that file is
        ' preselected the next time the dialog opens.
        pfad_letzte_datei_backtogamefiles = DateiListe_backtogamefile(0)

        File_or_Folder = "File"
        Pfade_anzeigen()

    End Sub
    ''' <summary>
    ''' These handlers only set the extension; hiding the PCK-only options happens in
    ''' RadioButton_toPCK's handler when that button becomes unchecked.
    ''' </summary>
    Private Sub RadioButton_toBDY_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_toBDY.CheckedChanged
        If RadioButton_toBDY.Checked Then BacktoGameConverterExtension = ".bdy"
    End Sub

    Private Sub RadioButton_toSCR_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_toSCR.CheckedChanged
        If RadioButton_toSCR.Checked Then BacktoGameConverterExtension = ".scr"
    End Sub

    Private Sub RadioButton_toSPK_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton_toSPK.CheckedChanged
        If RadioButton_toSPK.Checked Then BacktoGameConverterExtension = ".spk"
    End Sub

End Class
