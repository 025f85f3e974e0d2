' Loads and saves the user's paths, shows them in three one-row grids, and checks at startup that
' the converter script runs under Java. Settings are kept in a hidden UTF-8 text file of "key:
' value" lines. Form1_Load reads the settings before the info dialog and before the toolkit and
' Java checks, so those steps see the stored flag and toolkit folder; FormClosing writes the
' settings back. Log_hinzufügen keeps a growing array of per-file logs, and its slot 0 collects
' every entry as the total log. Add_bbtool grows the converter list that Combobox_converter_füllen
' copies into its combo box.
Imports System.IO
Imports System.Reflection
Imports System.Text

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Adds a converter entry for the given file unless one is already there. The duplicate test
    ''' compares name with each stored path, and the stored path is the toolkit folder joined with
    ''' the file name. So it matches only when name is passed in that same full form, and the test
    ''' is case-sensitive.
    ''' </summary>
    Private Sub Add_bbtool(ByVal name As String)
        ' Slot 0 being empty means no entry has been added yet, so the search is skipped and
        ' nothing is compared.
        If bbtools(0) Is Nothing = False Then ' wenn schon füllen (nach dem ersten mal)
            For i = 0 To bbtools.Length - 1
                If bbtools(i).path = name Then ' wenn eh schon vorhanden: exit
                    Exit Sub
                End If
            Next
        End If

        ' The array grows only when its last slot is taken, and the new entry always goes into the
        ' last slot. Example: with length 1 and slot 0 empty, the entry lands in slot 0. On the
        ' next call slot 0 is filled, so ReDim to upper bound 1 makes length 2 and the entry lands
        ' in slot 1.
        If bbtools(bbtools.Length - 1) Is Nothing = False Then
            ReDim Preserve bbtools(bbtools.Length)
        End If
        bbtools(bbtools.Length - 1) = New Klasse_BBtools
        ' Only the file-name part of the argument is used. Its folder is replaced by
        ' Pfad_bbtoolkit_ordner, so the converter is always looked up in the toolkit folder.
        bbtools(bbtools.Length - 1).name = Path.GetFileNameWithoutExtension(name)
        bbtools(bbtools.Length - 1).path = Path.Combine(Pfad_bbtoolkit_ordner, Path.GetFileName(name))
    End Sub

    Private Sub Combobox_converter_füllen()
        ' Equal counts are taken to mean the combo box is already in step, so entries that changed
        ' with the same count are not refreshed.
        If bbtools.Length = ComboBox_select_converter.Items.Count Then
        Else
            ComboBox_select_converter.Items.Clear()
            For i As Integer = 0 To bbtools.Length - 1
                ComboBox_select_converter.Items.Add(bbtools(i).name)
            Next
            ' After a refill the first converter is preselected.
            ComboBox_select_converter.SelectedIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' The steps run in a fixed order. Settings are read first, the info dialog depends on a stored
    ''' flag, and both checks use the stored toolkit folder. Check_java may end the application
    ''' before the image window is shown.
    ''' </summary>
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        settooltips()

        ' Slot 0 is reserved for the total log. Log_hinzufügen searches file names from index 1,
        ' so this entry is never matched as a file.
        Einzelprotokoll(0) = New Klasse_EinzelProtokoll
        Einzelprotokoll(0).Dateiname = "Total log"

        ' Start-up defaults for the naming and palette combo boxes. Each index must exist in that
        ' box's item list, or setting SelectedIndex throws.
        ComboBox_naming_multiple.SelectedIndex = 3
        ComboBox_naming_single.SelectedIndex = 0
        ComboBox_naming_folder.SelectedIndex = 3

        ComboBox_select_palette.SelectedIndex = 0

        formload = False


        Me.Text = "XCOM IMAGE EXTRACTOR v." & My.Application.Info.Version.ToString

        ' Must run before the INFO check below, because INFO_nicht_mehr_anzeigen only gets its
        ' stored value here.
        Settings_lesen()

        If INFO_nicht_mehr_anzeigen = False Then
            INFO.ShowDialog()
        End If

        Check_bbtoolkit()
        ' Runs after Check_bbtoolkit because it starts spk2gif.bat from Pfad_bbtoolkit_ordner.
        Check_java()

        '-----------------------
        Bild.Show()
        ' Reached only once Check_java has returned, since declining its retry prompt ends the
        ' application.
        Bild_ankern()
    End Sub

    ''' <summary>
    ''' Every naming check box, label and combo box gets the same text as its counterparts, so a
    ''' wording change has to be made in each line.
    ''' </summary>
    Private Sub settooltips()
        ToolTip1.SetToolTip(CheckBox_naming_folder, "Without alternative filenaming the file 'MAN_3.SPK' will be saved as 'MAN_3.gif'" & vbCrLf & vbCrLf & "With alternative filenaming it will be saved as 'MAN_3 (selected palette).gif'")
        ToolTip1.SetToolTip(Label_naming_folder, "Without alternative filenaming the file 'MAN_3.SPK' will be saved as 'MAN_3.gif'" & vbCrLf & vbCrLf & "With alternative filenaming it will be saved as 'MAN_3 (selected palette).gif'")
        ToolTip1.SetToolTip(CheckBox_naming_multiple, "Without alternative filenaming the file 'MAN_3.SPK' will be saved as 'MAN_3.gif'" & vbCrLf & vbCrLf & "With alternative filenaming it will be saved as 'MAN_3 (selected palette).gif'")
        ToolTip1.SetToolTip(Label_naming_multiple, "Without alternative filenaming the file 'MAN_3.SPK' will be saved as 'MAN_3.gif'" & vbCrLf & vbCrLf & "With alternative filenaming it will be saved as 'MAN_3 (selected palette).gif'")
        ToolTip1.SetToolTip(CheckBox_naming_single, "Without alternative filenaming the file 'MAN_3.SPK' will be saved as 'MAN_3.gif'" & vbCrLf & vbCrLf & "With alternative filenaming it will be saved as 'MAN_3 (selected palette).gif'")
        ToolTip1.SetToolTip(Label_naming_single, "Without alternative filenaming the file 'MAN_3.SPK' will be saved as 'MAN_3.gif'" & vbCrLf & vbCrLf & "With alternative filenaming it will be saved as 'MAN_3 (selected palette).gif'")
        ToolTip1.SetToolTip(CheckBox_largetab, "This parameter is required for certain TFTD sets, such as most of those in the Units folder.")
        ToolTip1.SetToolTip(CheckBox_ignorepal, "This parameter causes the tool to ignore the palette data within your image files and respect the pixel indexes instead.")
        ToolTip1.SetToolTip(Button_outputfolder_select, "Here you can choose the folder where the extracted images will be stored." & vbCrLf & "Notice, that existing files will be overwritten without prompt!")
        ToolTip1.SetToolTip(ComboBox_naming_single, "Here you must choose the palette which is used to extract the images.")
        ToolTip1.SetToolTip(ComboBox_naming_multiple, "Here you must choose the palette which is used to extract the images.")
        ToolTip1.SetToolTip(ComboBox_naming_folder, "Here you must choose the palette which is used to extract the images.")
        ToolTip1.SetToolTip(ComboBox_select_palette, "Here you must choose the palette which should be used.")
        ToolTip1.SetToolTip(TabControl1, "Here you can switch through 4 Tabs." & vbCrLf & "Tab1 is for choosing only one file to extract. You can fastly switch through the different palettes..." & vbCrLf & "Tab2 is for choosing one or more files to extract." & vbCrLf & "Tab3 is for extracting all choosen file-types of the selected folder." & vbCrLf & "Tab4 is for converting GIFs back to gamefiles.")
        ToolTip1.SetToolTip(RadioButton_toPCK, "Convert '.gif'-images or a complete folder (all included '.gif' & '.bmp'-files) back to '.pck' gamefiles")
        ToolTip1.SetToolTip(RadioButton_toBDY, "Convert '.gif'-images  back to '.bdy' gamefiles")
        ToolTip1.SetToolTip(RadioButton_toSCR, "Convert '.gif'-images back to '.scr' gamefiles")
        ToolTip1.SetToolTip(RadioButton_toSPK, "Convert '.gif'-images back to '.spk' gamefiles")


    End Sub

    ''' <summary>
    ''' Every entry is added to the total log in slot 0 and to the log of its own file. File names
    ''' are matched without regard to case through ToLower, and an unknown file name gets a new
    ''' slot. An empty file name logs nothing anywhere. With EndLine the text becomes a line
    ''' followed by a separator line; without it the text is appended as is, so several calls can
    ''' build one line.
    ''' </summary>
    Private Sub Log_hinzufügen(ByVal Dateiname As String, ByVal log As String, Optional ByVal EndLine As Boolean = True)
        If Dateiname = "" Then
            Exit Sub
        End If

        ' The total log is written without checking log. An empty or Nothing log still adds an
        ' empty line and a separator there when EndLine is set.
        If EndLine Then
            Einzelprotokoll(0).Protokoll.AppendLine(log)
            Einzelprotokoll(0).Protokoll.AppendLine("---------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
        Else
            Einzelprotokoll(0).Protokoll.Append(log)
        End If


        ' -1 means no per-file log exists yet for this file name.
        Dim Index_Einzelprotokoll As Integer = -1

        ' Starts at 1 so the total log in slot 0 is never taken for a file's log.
        For i = 1 To Einzelprotokoll.Length - 1
            If Einzelprotokoll(i).Dateiname.ToLower = Dateiname.ToLower Then
                Index_Einzelprotokoll = i
                Exit For
            End If
        Next

        ' The new slot is created even when log is empty, so the file appears in the list with an
        ' empty log.
        If Index_Einzelprotokoll = -1 Then
            ReDim Preserve Einzelprotokoll(Einzelprotokoll.Length)
            Einzelprotokoll(Einzelprotokoll.Length - 1) = New Klasse_EinzelProtokoll

            Einzelprotokoll(Einzelprotokoll.Length - 1).Dateiname = Dateiname
            ' VB treats Nothing as an empty string in this comparison, so both Nothing and "" are
            ' skipped here.
            If Not log = Nothing Then
                If EndLine Then
                    Einzelprotokoll(Einzelprotokoll.Length - 1).Protokoll.AppendLine(log)
                    Einzelprotokoll(Einzelprotokoll.Length - 1).Protokoll.AppendLine("---------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
                Else
                    Einzelprotokoll(Einzelprotokoll.Length - 1).Protokoll.Append(log)
                End If
            End If
        Else
            If Not log = Nothing Then
                If EndLine Then
                    Einzelprotokoll(Index_Einzelprotokoll).Protokoll.AppendLine(log)
                    Einzelprotokoll(Index_Einzelprotokoll).Protokoll.AppendLine("----------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------------")
                Else
                    Einzelprotokoll(Index_Einzelprotokoll).Protokoll.Append(log)
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Runs spk2gif.bat without arguments and treats Java as present only if the script's output
    ''' contains its banner text. The check repeats until the banner appears. On Yes the download
    ''' link is copied to the clipboard and the script runs again; on No, End stops the whole
    ''' application.
    ''' </summary>
    Private Sub Check_java()
        Dim java_installed As Boolean = False

        Do Until java_installed

            Dim sOut As IO.StreamReader
            Dim sIn As IO.StreamWriter
            Dim sErr As IO.StreamReader
            Dim strOutput As String
            Dim myProcess = New Process()
            With myProcess.StartInfo
                ' The script is expected in the toolkit folder, and it also runs with that folder
                ' as its working directory.
                .FileName = IO.Path.Combine(Pfad_bbtoolkit_ordner, "spk2gif.bat")
                .CreateNoWindow = True
                .WorkingDirectory = Pfad_bbtoolkit_ordner
                .RedirectStandardInput = True
                .RedirectStandardOutput = True
                .RedirectStandardError = True
                .UseShellExecute = False
                .Arguments = String.Empty
            End With

            ' Redirecting the three streams needs UseShellExecute False, as set above; otherwise
            ' the stream properties below can't be used.
            myProcess.Start()
            sIn = myProcess.StandardInput
            sIn.AutoFlush = True
            sOut = myProcess.StandardOutput
            sErr = myProcess.StandardError

            ' EXIT is sent before the output is read, in case the script waits for console input,
            ' so it can finish before being killed. Its error stream is drained meanwhile, so a
            ' full error pipe can't stall it either.
            If Not myProcess.HasExited Then
                sIn.WriteLine("EXIT")
            End If
            sErr.ReadToEndAsync()

            ' Blocks until the script closes its standard output, which normally happens when it
            ' exits.
            strOutput = sOut.ReadToEnd()

            ' The tool's output was decoded with the default ANSI code page, so it is turned back
            ' into those bytes and re-read as UTF-8. This keeps non-ASCII characters in its text
            ' intact.
            strOutput = Encoding.UTF8.GetString(Encoding.Default.GetBytes(strOutput))

            sIn.Close()
            sOut.Close()
            sErr.Close()

            ' A script still running after its output has ended is killed, so no console process
            ' is left behind for the next pass of the loop.
            If Not myProcess.HasExited Then
                myProcess.Kill()
            End If
            myProcess.Close()

            ' Detection rests only on this text. Any other output, including an error message from
            ' Java itself, leads to the install prompt.
            If strOutput.Contains("SPK to GIF Converter") Then
                java_installed = True
            Else
                If MessageBox.Show("It seems that JAVA Is Not installed!" & vbCrLf & "Install JAVA from here: '" & JAVALink & "'" & vbCrLf & "Hyperlink has been copied to your clipboard!" & vbCrLf & "Try again?", "JAVA installed?", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
                    My.Computer.Clipboard.SetText(JAVALink)
                Else
                    End
                End If
            End If

        Loop
    End Sub


    ''' <summary>
    ''' Each value is written as a line with a fixed key, and Settings_lesen matches lines by these
    ''' same keys. A key renamed on only one side is silently lost.
    ''' </summary>
    Private Sub Settings_schreiben()
        ' StreamWriter with append False recreates the file, and on Windows that fails for a
        ' hidden file. The attribute is therefore set to Normal before writing and back to Hidden
        ' afterwards.
        DateiAttributSetzen(pfad_settings, FileAttributes.Normal)

        Using s As New StreamWriter(pfad_settings, False, Encoding.UTF8)
            s.WriteLine("PFAD BB-Toolkit: " & Pfad_bbtoolkit_ordner)
            s.WriteLine("PFAD Bilder-Ordner: " & pfad_bilder_ordner)
            ' Booleans are written as "True" or "False", which CBool in Settings_lesen turns back
            ' into values.
            s.WriteLine("Info nicht mehr anzeigen: " & INFO_nicht_mehr_anzeigen)
            s.WriteLine("Pfad letzte Datei: " & pfad_letzte_datei)
            ' The same key is repeated once per path, and the reader adds each such line to the
            ' list.
            For Each Pfad In pfad_letzte_datei_multiple
                s.WriteLine("Pfad letzte Datei_multiple: " & Pfad)
            Next
            s.WriteLine("Pfad letzte Datei_backtogamefile: " & pfad_letzte_datei_backtogamefiles)
            s.WriteLine("PFAD source: " & pfad_source)
            s.WriteLine("Pfad letzte Datei_backtogamefolder: " & pfad_letztes_verzeichnis_backtogamefolder)
            s.WriteLine("Tooltips: " & CheckBox_tooltips.Checked)

            s.Flush()
            s.Close()
        End Using

        DateiAttributSetzen(pfad_settings, FileAttributes.Hidden)

    End Sub

    ''' <summary>
    ''' If the file is missing, every value keeps its default and the grids are not refreshed.
    ''' Unknown lines are ignored, and a repeated key overwrites the earlier value, except for the
    ''' multiple-file key, which appends. The image folder, source folder and file paths are dropped
    ''' when they no longer exist. The toolkit folder and the back-to-game folder are taken as
    ''' stored.
    ''' </summary>
    Private Sub Settings_lesen()
        If Not File.Exists(pfad_settings) = True Then
            Exit Sub
        End If

        Dim lesen As String = String.Empty

        Using f As New StreamReader(pfad_settings, Encoding.UTF8)
            Do Until f.EndOfStream
                lesen = f.ReadLine

                ' The value starts two characters after the first colon, skipping ": ". For
                ' example, in "Tooltips: True" the colon is at index 8, so the value is read from
                ' index 10, giving "True".
                If lesen.StartsWith("PFAD BB-Toolkit: ") Then
                    ' IndexOf finds the first colon, which ends the key because no key contains
                    ' one. A value like "C:\Tools" therefore stays whole even with its own colon.
                    Pfad_bbtoolkit_ordner = lesen.Substring(lesen.IndexOf(":") + 2)
                ElseIf lesen.StartsWith("PFAD Bilder-Ordner: ") Then
                    pfad_bilder_ordner = lesen.Substring(lesen.IndexOf(":") + 2)
                    If Not Directory.Exists(pfad_bilder_ordner) Then
                        pfad_bilder_ordner = String.Empty
                    End If
                ElseIf lesen.StartsWith("Pfad letzte Datei: ") Then
                    pfad_letzte_datei = lesen.Substring(lesen.IndexOf(":") + 2)
                    If Not File.Exists(pfad_letzte_datei) Then
                        pfad_letzte_datei = String.Empty
                    End If
                ElseIf lesen.StartsWith("Pfad letzte Datei_multiple: ") Then
                    If File.Exists(lesen.Substring(lesen.IndexOf(":") + 2)) Then
                        ' Entries are added to what the list already holds, so the list is not
                        ' reset by this read.
                        pfad_letzte_datei_multiple.Add(lesen.Substring(lesen.IndexOf(":") + 2))
                    End If
                ElseIf lesen.StartsWith("Pfad letzte Datei_backtogamefile: ") Then
                    If File.Exists(lesen.Substring(lesen.IndexOf(":") + 2)) Then
                        pfad_letzte_datei_backtogamefiles = lesen.Substring(lesen.IndexOf(":") + 2)
                    End If
                ElseIf lesen.StartsWith("PFAD source: ") Then
                    pfad_source = lesen.Substring(lesen.IndexOf(":") + 2)
                    If Not Directory.Exists(pfad_source) Then
                        pfad_source = String.Empty
                    End If
                ElseIf lesen.StartsWith("Info nicht mehr anzeigen: ") Then
                    ' CBool throws on any text that is not a Boolean, so a hand-edited value here
                    ' stops loading.
                    INFO_nicht_mehr_anzeigen = CBool(lesen.Substring(lesen.IndexOf(":") + 2))
                ElseIf lesen.StartsWith("Tooltips: ") Then
                    CheckBox_tooltips.Checked = CBool(lesen.Substring(lesen.IndexOf(":") + 2))
                ElseIf lesen.StartsWith("Pfad letzte Datei_backtogamefolder: ") Then
                    pfad_letztes_verzeichnis_backtogamefolder = lesen.Substring(lesen.IndexOf(":") + 2)
                End If
            Loop
            f.Close()
        End Using

        ' Shows the paths just loaded in the grids.
        Pfade_anzeigen()
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' Settings are written on every close, whatever the reason for closing.
        Settings_schreiben()
    End Sub

    ''' <summary>
    ''' Each grid is reset to a single row, and its cell (0,0) shows the current path.
    ''' </summary>
    Private Sub Pfade_anzeigen()
        DataGridView_outputfolder.Rows.Clear()
        DataGridView_outputfolder.RowCount = 1
        DataGridView_outputfolder(0, 0).Value = pfad_bilder_ordner

        DataGridView_sourcefolder.Rows.Clear()
        DataGridView_sourcefolder.RowCount = 1
        DataGridView_sourcefolder(0, 0).Value = pfad_source

        DataGridView_backtogame.Rows.Clear()
        DataGridView_backtogame.RowCount = 1
        ' Any value other than "File" or "Folder" leaves the back-to-game cell empty.
        Select Case File_or_Folder
            Case "File"
                Try
                    ' The Try covers an empty or missing file list; the cell then just stays
                    ' empty.
                    DataGridView_backtogame(0, 0).Value = DateiListe_backtogamefile(0)
                Catch ex As Exception

                End Try
            Case "Folder"
                DataGridView_backtogame(0, 0).Value = pfad_letztes_verzeichnis_backtogamefolder
        End Select
    End Sub

    Private Sub Button_outputfolder_select_Click(sender As Object, e As EventArgs) Handles Button_outputfolder_select.Click
        ' While an operation is running (form_gesperrt), the folder can't be changed.
        If form_gesperrt Then
            MessageBox.Show("Please wait until the current operation has finished!", "Working! - Please wait...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        FolderBrowserDialog1.SelectedPath = pfad_bilder_ordner
        ' Cancelling keeps the previous output folder.
        If Not FolderBrowserDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Exit Sub
        End If

        pfad_bilder_ordner = FolderBrowserDialog1.SelectedPath
        Pfade_anzeigen()
    End Sub

    ''' <summary>
    ''' Returns True when the user chooses Yes ("Check again?") and False for No. The retry itself
    ''' is left to the caller, as in the two prompts below.
    ''' </summary>
    Private Function Bbtoolkit_info() As Boolean
        If MessageBox.Show("Bomb Bloke's X-Com toolkit is needed." & vbCrLf & "Download it here: '" & BBToolkitLink & "'" & vbCrLf & "Extract Bomb Bloke's X-Com toolkit in the application directory or choose the location of the toolkit directory!" & vbCrLf & "Check again?" & vbCrLf, "Bomb Bloke's X-Com toolkit needed", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function Bbtoolkit_unvollständig() As Boolean
        If MessageBox.Show("The selected directory is incomplete. Some necessary files are missing!" & vbCrLf & "Download Bomb Bloke's X-Com toolkit here: '" & BBToolkitLink & "'" & vbCrLf & "Extract it in the application directory or choose the location of the toolkit directory!" & vbCrLf & "Check again?" & vbCrLf, "Bomb Bloke's X-Com toolkit is incomplete", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Function Bbtoolkit_falscherordner_info() As Boolean
        If MessageBox.Show("Couldn't find Bomb Bloke's X-Com toolkit in the selected directory!" & vbCrLf & "Download it here: '" & BBToolkitLink & "'" & vbCrLf & "Extract Bomb Bloke's X-Com toolkit in the application directory or choose the location of the toolkit directory!" & vbCrLf & "Check again?" & vbCrLf, "Bomb Bloke's X-Com toolkit not found.", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Yes Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub Check_output_path_bilder_ordner()
        If Not Directory.Exists(pfad_bilder_ordner) Then
            MessageBox.Show("It's necessary to select an output folder, because Bomb Bloke's X-Com toolkit will save the extracted images into the directory of the source file.", "Select output folder", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' The dialog is shown again until an existing folder is chosen. Cancel leaves
            ' SelectedPath unchanged, so if that path does not exist the dialog simply reopens.
            Do Until Directory.Exists(pfad_bilder_ordner)
                FolderBrowserDialog1.SelectedPath = pfad_bilder_ordner
                FolderBrowserDialog1.ShowDialog()
                pfad_bilder_ordner = FolderBrowserDialog1.SelectedPath
            Loop

            ' Refreshes the grids only when a new folder had to be chosen.
            Pfade_anzeigen()
        End If
    End Sub

    Private Sub Bbtoolkit_folderbrowser()
        ' The dialog result is not checked. On Cancel, SelectedPath still holds the value set
        ' here, so the toolkit folder stays as it was.
        FolderBrowserDialog1.SelectedPath = Pfad_bbtoolkit_ordner
        FolderBrowserDialog1.ShowDialog()
        Pfad_bbtoolkit_ordner = FolderBrowserDialog1.SelectedPath
        Pfade_anzeigen()
    End Sub

End Class
