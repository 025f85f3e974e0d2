' Picks a palette set and palette index from the form's lists, then runs the toolkit's batch
' converter scripts as hidden console processes in both directions: extracting game files to GIF
' and packing GIFs back into game files. Set_palette must run before either launcher, because both
' append the shared palette_index to the script arguments (except PCK packing and the misc and
' loftemps extractions, which replace it). Each launcher returns the script's stdout and stderr
' text, with an empty string meaning success, and logs the result. For the "spk" converter,
' Java_prozesse_finden records the running java processes before the script starts. Afterwards it
' compares them again and offers to kill one new process.
Option Explicit On
Option Strict On
Imports System.IO


Partial Public Class Form1
    Inherits Form

    ''' <summary>
    ''' Returns False only when Palette_aktualisieren fails or ACTION is unknown. An unexpected list
    ''' index or pass number shows a message box but still returns True, leaving palette_index at
    ''' its previous value. durchgang is the 1-based pass number for folder and multiple runs, where
    ''' one list entry walks through several palettes. Example: folder entry 0 with durchgang 7
    ''' loads the second palette set and sets palette_index 1.
    ''' </summary>
    Private Function Set_palette(ByVal ACTION As String, ByVal durchgang As Integer) As Boolean
        ' ACTION is compared in lower case, so "Single" and "single" behave alike.
        Select Case ACTION.ToLower

            Case "single", "backtogame"
                ' Tab 1's list, or for the back-to-game runs tab 4's list with the same entries.
                Dim palettenliste As ComboBox = If(ACTION.ToLower = "backtogame", ComboBox_select_palette, ComboBox_naming_single)
                ' Entries 0-4 give indices 0-4 of the first palette set. Entries 5-8 give 0, 1, 2
                ' and 4 of the second set, so index 3 is never used with the second set. Example:
                ' entry 8 gives palette_index 4. With nothing selected (-1), no case matches and
                ' palette_index keeps its old value.
                Select Case palettenliste.SelectedIndex
                    Case 0
                        palette_index = 0
                    Case 1
                        palette_index = 1
                    Case 2
                        palette_index = 2
                    Case 3
                        palette_index = 3
                    Case 4
                        palette_index = 4
                    Case 5
                        palette_index = 0
                    Case 6
                        palette_index = 1
                    Case 7
                        palette_index = 2
                    Case 8
                        palette_index = 4
                End Select

                ' Any index outside 0-4, including -1 for no selection, loads the second palette
                ' set.
                Select Case palettenliste.SelectedIndex
                    Case 0, 1, 2, 3, 4
                        If Palette_aktualisieren("xcom1") = False Then
                            Return False
                        End If
                    Case Else
                        If Palette_aktualisieren("xcom2") = False Then
                            Return False
                        End If
                End Select

            ' Entry 0 spans nine passes over both sets, entry 1 the five palettes of the first
            ' set, and entry 2 the four of the second set. Entries 3-11 fix one palette and ignore
            ' durchgang.
            Case "folder"

                Select Case ComboBox_naming_folder.SelectedIndex
                    Case 0

                        ' The first set is loaded on every pass and replaced by the second set for
                        ' passes 6-9, so each pass ends with the correct set loaded whatever the
                        ' previous pass left.
                        If Palette_aktualisieren("xcom1") = False Then
                            Return False
                        End If
                        Select Case durchgang
                            Case 1
                                palette_index = 0
                            Case 2
                                palette_index = 1
                            Case 3
                                palette_index = 2
                            Case 4
                                palette_index = 3
                            Case 5
                                palette_index = 4
                            Case 6
                                If Palette_aktualisieren("xcom2") = False Then
                                    Return False
                                End If
                                palette_index = 0
                            Case 7
                                If Palette_aktualisieren("xcom2") = False Then
                                    Return False
                                End If
                                palette_index = 1
                            Case 8
                                If Palette_aktualisieren("xcom2") = False Then
                                    Return False
                                End If
                                palette_index = 2
                            Case 9
                                If Palette_aktualisieren("xcom2") = False Then
                                    Return False
                                End If
                                palette_index = 4
                            ' A pass beyond 9 only shows the message; the function still returns
                            ' True with palette_index unchanged.
                            Case Else
                                MessageBox.Show("Set_palette - Case Else (1)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Select
                    Case 1
                        If Palette_aktualisieren("xcom1") = False Then
                            Return False
                        End If
                        Select Case durchgang
                            Case 1
                                palette_index = 0
                            Case 2
                                palette_index = 1
                            Case 3
                                palette_index = 2
                            Case 4
                                palette_index = 3
                            Case 5
                                palette_index = 4
                            Case Else
                                MessageBox.Show("Set_palette - Case Else (2)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Select
                    Case 2
                        If Palette_aktualisieren("xcom2") = False Then
                            Return False
                        End If
                        Select Case durchgang
                            Case 1
                                palette_index = 0
                            Case 2
                                palette_index = 1
                            Case 3
                                palette_index = 2
                            Case 4
                                ' The fourth pass of the second set uses index 4, skipping 3, as
                                ' in the single-file table.
                                palette_index = 4
                            Case Else
                                MessageBox.Show("Set_palette - Case Else (3)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Select
                    ' From here on, durchgang is not read; every pass of a folder run uses the
                    ' same palette.
                    Case 3
                        If Palette_aktualisieren("xcom1") = False Then
                            Return False
                        End If
                        palette_index = 0

                    Case 4
                        If Palette_aktualisieren("xcom1") = False Then
                            Return False
                        End If
                        palette_index = 1
                    Case 5
                        If Palette_aktualisieren("xcom1") = False Then
                            Return False
                        End If
                        palette_index = 2
                    Case 6
                        If Palette_aktualisieren("xcom1") = False Then
                            Return False
                        End If
                        palette_index = 3
                    Case 7
                        If Palette_aktualisieren("xcom1") = False Then
                            Return False
                        End If
                        palette_index = 4
                    Case 8
                        If Palette_aktualisieren("xcom2") = False Then
                            Return False
                        End If
                        palette_index = 0
                    Case 9
                        If Palette_aktualisieren("xcom2") = False Then
                            Return False
                        End If
                        palette_index = 1
                    Case 10
                        If Palette_aktualisieren("xcom2") = False Then
                            Return False
                        End If
                        palette_index = 2
                    Case 11
                        If Palette_aktualisieren("xcom2") = False Then
                            Return False
                        End If
                        palette_index = 4
                    Case Else
                        MessageBox.Show("Set_palette - Case Else (4)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select

            ' Same table as the folder case, driven by the multiple-files list, with message
            ' numbers 5-8. A change to one table needs the same change in the other.
            Case "multiple"

                Select Case ComboBox_naming_multiple.SelectedIndex
                    Case 0
                        If Palette_aktualisieren("xcom1") = False Then
                            Return False
                        End If
                        Select Case durchgang
                            Case 1
                                palette_index = 0
                            Case 2
                                palette_index = 1
                            Case 3
                                palette_index = 2
                            Case 4
                                palette_index = 3
                            Case 5
                                palette_index = 4
                            Case 6
                                If Palette_aktualisieren("xcom2") = False Then
                                    Return False
                                End If
                                palette_index = 0
                            Case 7
                                If Palette_aktualisieren("xcom2") = False Then
                                    Return False
                                End If
                                palette_index = 1
                            Case 8
                                If Palette_aktualisieren("xcom2") = False Then
                                    Return False
                                End If
                                palette_index = 2
                            Case 9
                                If Palette_aktualisieren("xcom2") = False Then
                                    Return False
                                End If
                                palette_index = 4
                            Case Else
                                MessageBox.Show("Set_palette - Case Else (5)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Select
                    Case 1
                        If Palette_aktualisieren("xcom1") = False Then
                            Return False
                        End If
                        Select Case durchgang
                            Case 1
                                palette_index = 0
                            Case 2
                                palette_index = 1
                            Case 3
                                palette_index = 2
                            Case 4
                                palette_index = 3
                            Case 5
                                palette_index = 4
                            Case Else
                                MessageBox.Show("Set_palette - Case Else (6)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Select
                    Case 2
                        If Palette_aktualisieren("xcom2") = False Then
                            Return False
                        End If
                        Select Case durchgang
                            Case 1
                                palette_index = 0
                            Case 2
                                palette_index = 1
                            Case 3
                                palette_index = 2
                            Case 4
                                palette_index = 4
                            Case Else
                                MessageBox.Show("Set_palette - Case Else (7)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Select
                    Case 3
                        If Palette_aktualisieren("xcom1") = False Then
                            Return False
                        End If
                        palette_index = 0

                    Case 4
                        If Palette_aktualisieren("xcom1") = False Then
                            Return False
                        End If
                        palette_index = 1
                    Case 5
                        If Palette_aktualisieren("xcom1") = False Then
                            Return False
                        End If
                        palette_index = 2
                    Case 6
                        If Palette_aktualisieren("xcom1") = False Then
                            Return False
                        End If
                        palette_index = 3
                    Case 7
                        If Palette_aktualisieren("xcom1") = False Then
                            Return False
                        End If
                        palette_index = 4
                    Case 8
                        If Palette_aktualisieren("xcom2") = False Then
                            Return False
                        End If
                        palette_index = 0
                    Case 9
                        If Palette_aktualisieren("xcom2") = False Then
                            Return False
                        End If
                        palette_index = 1
                    Case 10
                        If Palette_aktualisieren("xcom2") = False Then
                            Return False
                        End If
                        palette_index = 2
                    Case 11
                        If Palette_aktualisieren("xcom2") = False Then
                            Return False
                        End If
                        palette_index = 4
                    Case Else
                        MessageBox.Show("Set_palette - Case Else (8)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select

            ' Besides a failed palette load, this is the only path that returns False.
            Case Else
                MessageBox.Show("Set_palette - Case Else (9)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return False
        End Select
        Return True
    End Function


    ''' <summary>
    ''' Chooses a gif2*.bat script from File_or_Folder and the target radio buttons, runs it on
    ''' dateiname, and returns its stdout followed by stderr. An empty result means success. The two
    ''' "Fehler:" strings are returned before any process starts, and nothing is logged for them.
    ''' Example arguments: "C:\x.gif" 2 for BDY, SCR or SPK targets, and "C:\x.gif" /largetab
    ''' /ignorepal for PCK, which gets no palette index.
    ''' </summary>
    Private Function KonsolenanwendungStarten_backtogame(ByVal dateiname As String) As String
        'Variabeln deklarieren
        Dim arguments As String = ControlChars.Quote & dateiname & ControlChars.Quote
        Dim Anwendung As String
        Dim app_startet As Boolean = True

        ' The comparison is case-sensitive, so only exactly "File" or "Folder" reaches a script.
        Select Case File_or_Folder
            Case "File"
                If RadioButton_toBDY.Checked = True Then
                    Anwendung = IO.Path.Combine(Pfad_bbtoolkit_ordner, "gif2bdy.bat")
                    arguments += " " & palette_index
                ElseIf RadioButton_toSCR.Checked = True Then
                    Anwendung = IO.Path.Combine(Pfad_bbtoolkit_ordner, "gif2scr.bat")
                    arguments += " " & palette_index
                ElseIf RadioButton_toSPK.Checked = True Then
                    Anwendung = IO.Path.Combine(Pfad_bbtoolkit_ordner, "gif2spk.bat")
                    arguments += " " & palette_index
                ElseIf RadioButton_toPCK.Checked = True Then
                    Anwendung = IO.Path.Combine(Pfad_bbtoolkit_ordner, "gif2pck.bat")
                    If CheckBox_largetab.Checked = True Then
                        arguments += " " & "/largetab"
                    End If
                    If CheckBox_ignorepal.Checked = True Then
                        arguments += " " & "/ignorepal"
                    End If
                Else
                    Return "Fehler: Else if"
                End If
            ' Folder mode always packs to PCK with the two checkbox flags, whatever target radio
            ' button is set.
            Case "Folder"
                Anwendung = IO.Path.Combine(Pfad_bbtoolkit_ordner, "gif2pck.bat")
                If CheckBox_largetab.Checked = True Then
                    arguments += " " & "/largetab"
                End If
                If CheckBox_ignorepal.Checked = True Then
                    arguments += " " & "/ignorepal"
                End If
            Case Else
                Return "Fehler: Case Else"
        End Select


        'Batch-prozess aufrufen
        '-----------------

        'Process deklarieren
        Dim java As New Process()

        'ProcessStartInfo festlegen
        With java.StartInfo
            .FileName = Anwendung
            .CreateNoWindow = True 'True = startet die konsolen-anwendung verdeckt; False, startet als reguläres Fenster
            .WorkingDirectory = Pfad_bbtoolkit_ordner
            ' All three streams are redirected, which requires UseShellExecute to be False.
            ' Redirected stdin is what lets "EXIT" be sent to the script below.
            .RedirectStandardInput = True
            .RedirectStandardOutput = True
            .RedirectStandardError = True
            .UseShellExecute = False
            .Arguments = arguments
        End With

        'Prozess starten
        Log_hinzufügen(dateiname, "Try to compress '" & IO.Path.GetFileName(dateiname) & "' back to gamefile. Application: '" & IO.Path.GetFileName(java.StartInfo.FileName) & "'. Arguments: '" & arguments & "'.", False)
        ' Start is not wrapped in Try, so a missing script raises to the caller, after the attempt
        ' has been logged.
        java.Start()

        Dim sInput As StreamWriter = java.StandardInput
        ' AutoFlush sends the later "EXIT" line at once instead of leaving it in the buffer.
        sInput.AutoFlush = True

        Dim sOutput As StreamReader = java.StandardOutput
        Dim sError As StreamReader = java.StandardError

        Dim Fehlermeldung As String = ""
        Dim Ausgabemeldung As String = String.Empty

        If app_startet = True Then
            ' Stderr is read alongside, so a full error pipe can't stall the script. Stdout is read
            ' to its end, so this waits until the batch script closes its output.
            Dim Fehlerlesen As Threading.Tasks.Task(Of String) = sError.ReadToEndAsync
            Ausgabemeldung = sOutput.ReadToEnd
            ' Turns the text back into bytes with the system ANSI code page and decodes those
            ' bytes as UTF-8.
            Ausgabemeldung = System.Text.Encoding.UTF8.GetString(System.Text.Encoding.Default.GetBytes(Ausgabemeldung))
            ' Result blocks until stderr reaches its end. Since stdout has already closed by now,
            ' this normally returns quickly.
            Fehlermeldung = Fehlerlesen.Result
        Else
            ' Stderr is only drained, so a full error pipe can't stall the script.
            sError.ReadToEndAsync()
            My.Application.DoEvents()
            Dim testTmpOutput As Boolean = False
            Do Until testTmpOutput = True
                Dim tmpOutput_line As String = String.Empty
                Try
                    tmpOutput_line = sOutput.ReadLine
                    Ausgabemeldung += tmpOutput_line & vbNewLine
                    If tmpOutput_line.Contains("Invalid SPK read...") Then
                        If dont_ask_not_a_spk_file = False Then
                            showagain.Label2.Text = IO.Path.GetFileName(dateiname) & " is not a 'spk' - file!"
                            showagain.Text = "It's not a 'spk'-file"
                            showagain.ShowDialog()

                            Log_hinzufügen(dateiname, "It's not a 'spk' - file!", True)
                        End If
                        testTmpOutput = True
                    End If
                Catch ex As Exception
                    testTmpOutput = True
                End Try
            Loop
        End If

        ' The process is not waited for. If it is still running once output has been read, it gets
        ' "EXIT" on stdin, and after the streams are closed it is killed if it still has not
        ' exited.
        If java.HasExited = False Then
            sInput.WriteLine("EXIT")
        End If
        sInput.Close()
        sOutput.Close()
        sError.Close()

        If java.HasExited = False Then
            java.Kill()
        End If

        ' Close releases the Process object's resources; the process itself was already ended or
        ' killed above.
        java.Close()

        'Rückgabewert
        '-----------------
        If Ausgabemeldung = "" And Fehlermeldung = "" Then
            Log_hinzufügen(dateiname, " --> OK", True)
        Else
            Ausgabemeldung += vbNewLine & Fehlermeldung
            Log_hinzufügen(dateiname, " --> " & Ausgabemeldung, True)
        End If
        Return Ausgabemeldung
    End Function

    ''' <summary>
    ''' Extracts dateiname with a *2gif script chosen by erzwungener_converter and returns the
    ''' script's output text, empty on success. Relies on fileextension, palette_index and the
    ''' special-file fields being set beforehand. The misc and loftemps cases copy a special file
    ''' before the run and delete it afterwards. The "spk" case also records java processes before
    ''' the run and checks for new ones after it.
    ''' </summary>
    Private Function KonsolenanwendungStarten(ByVal dateiname As String) As String
        'Variabeln deklarieren
        ' Default argument list is the quoted path followed by the palette index, e.g. "a.pck" 2.
        ' The misc and loftemps cases replace it.
        Dim arguments As String = ControlChars.Quote & dateiname & ControlChars.Quote & " " & palette_index
        Dim Anwendung As String
        Dim app_startet As Boolean = True

        'Batch-prozess aufrufen
        '-----------------

        'Anwendungsname einsetzen
        Select Case erzwungener_converter
            Case ""
                ' The script name comes from the extension without its dot: fileextension ".pck"
                ' gives "pck2gif.bat".
                Anwendung = IO.Path.Combine(Pfad_bbtoolkit_ordner, fileextension.Substring(1) & "2gif.bat")
            Case "spk"
                'hier sollen die Weltkarten o.ä. erzeugt werden...
                If IO.Path.GetFileName(dateiname).ToLower = "tac01.scr" Then
                    'momentan werden Weltkarten Fehlerhaft generiert
                Else
                    ' Records the java processes already running, before the script starts, so the
                    ' check after the run can tell new ones apart. The file tac01.scr skips both
                    ' the recording and the check.
                    Java_prozesse_finden(True)
                End If
                Anwendung = IO.Path.Combine(Pfad_bbtoolkit_ordner, erzwungener_converter & "2gif.bat")
                ' Selects line-by-line reading below, so a "Invalid SPK read..." line can end the
                ' read before stdout closes.
                app_startet = False
            Case "misc"
                Anwendung = IO.Path.Combine(Pfad_bbtoolkit_ordner, "convmisc.bat")
                ' Replaces the default arguments entirely: no quoted path and no palette index,
                ' only "/togif" and SpecialFile. The file is copied before the script runs; if the
                ' copy fails, no process starts.
                arguments = " /togif " & SpecialFile
                If Func_SpecialFile("kopieren", dateiname) = False Then
                    Return "Kopiervorgang abgebrochen!"
                End If
            Case "loftemps"

                ' The comparison is case-sensitive. For any other value, the message is shown and
                ' the run goes on with SpecialFileFolder as it was.
                If selected_palette = "XCOM1" Then
                    SpecialFileFolder = Pfad_SpecialFiles_geodata
                ElseIf selected_palette = "XCOM2" Then
                    SpecialFileFolder = Pfad_SpecialFiles_terrain
                Else
                    MessageBox.Show("check_filetype - Case Else (1)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If

                Anwendung = IO.Path.Combine(Pfad_bbtoolkit_ordner, "loftemps2gif.bat")
                ' loftemps2gif.bat receives no arguments at all.
                arguments = ""
                If Func_SpecialFile("kopieren", dateiname) = False Then
                    Return "Kopiervorgang abgebrochen!"
                End If
        End Select

        'Process deklarieren
        Dim java As New Process()

        'ProcessStartInfo festlegen
        With java.StartInfo
            .FileName = Anwendung
            .CreateNoWindow = True 'True = startet die konsolen-anwendung verdeckt; False, startet als reguläres Fenster
            .WorkingDirectory = Pfad_bbtoolkit_ordner
            .RedirectStandardInput = True
            .RedirectStandardOutput = True
            .RedirectStandardError = True
            .UseShellExecute = False
            .Arguments = arguments
        End With

        'Prozess starten
        Log_hinzufügen(dateiname, "Try to extract '" & IO.Path.GetFileName(dateiname) & "'. Application: '" & IO.Path.GetFileName(java.StartInfo.FileName) & "'. Arguments: '" & arguments & "'.", False)
        java.Start()

        Dim sInput As StreamWriter = java.StandardInput
        sInput.AutoFlush = True

        Dim sOutput As StreamReader = java.StandardOutput
        Dim sError As StreamReader = java.StandardError

        Dim Fehlermeldung As String = ""
        Dim Ausgabemeldung As String = String.Empty

        ' Every case except "spk" leaves app_startet True and reads both streams to their end.
        If app_startet = True Then
            ' Stderr is read alongside, as in the packing direction.
            Dim Fehlerlesen As Threading.Tasks.Task(Of String) = sError.ReadToEndAsync
            Ausgabemeldung = sOutput.ReadToEnd
            Ausgabemeldung = System.Text.Encoding.UTF8.GetString(System.Text.Encoding.Default.GetBytes(Ausgabemeldung))
            Fehlermeldung = Fehlerlesen.Result
        Else
            ' Only the "spk" converter takes this path. Stderr is only drained here, so
            ' Fehlermeldung stays empty.
            sError.ReadToEndAsync()
            My.Application.DoEvents()
            Dim testTmpOutput As Boolean = False
            ' ReadLine returns Nothing at end of stream, and the Contains call on it then throws.
            ' The Catch turns that into the loop's exit, after one extra empty line has been
            ' appended to Ausgabemeldung.
            Do Until testTmpOutput = True
                Dim tmpOutput_line As String = String.Empty
                Try
                    tmpOutput_line = sOutput.ReadLine
                    Ausgabemeldung += tmpOutput_line & vbNewLine
                    ' Reading stops at this line even though the script may still be running; the
                    ' EXIT and Kill steps below then end it. The dialog is skipped when
                    ' dont_ask_not_a_spk_file is set, but the loop stops either way.
                    If tmpOutput_line.Contains("Invalid SPK read...") Then
                        If dont_ask_not_a_spk_file = False Then
                            showagain.Label2.Text = IO.Path.GetFileName(dateiname) & " is not a 'spk' - file!"
                            showagain.Text = "It's not a 'spk'-file"
                            showagain.ShowDialog()

                            Log_hinzufügen(dateiname, "It's not a 'spk' - file!", True)
                        End If
                        testTmpOutput = True
                    End If
                Catch ex As Exception
                    testTmpOutput = True
                End Try
            Loop
        End If

        ' Same shutdown order as in the packing direction: EXIT on stdin, close the streams, then
        ' kill the process if it still has not exited.
        If java.HasExited = False Then
            sInput.WriteLine("EXIT")
        End If
        sInput.Close()
        sOutput.Close()
        sError.Close()

        If java.HasExited = False Then
            java.Kill()
        End If

        java.Close()

        'Javaprozesse testen, die Übrig geblieben sind und ggfls. killen
        '-----------------
        If erzwungener_converter = "spk" Then
            If IO.Path.GetFileName(dateiname).ToLower = "tac01.scr" Then
                'momentan werden Weltkarten Fehlerhaft generiert
            Else
                Java_prozesse_finden(False)
            End If
        End If
        'Spezielle datei ggfls. wieder löschen
        '-----------------
        Select Case erzwungener_converter.ToLower
            ' Removes the special file copied before the run. A failed delete is reported at the
            ' front of the returned text, so the result is never empty in that case.
            Case "loftemps", "misc"
                If Func_SpecialFile("löschen", dateiname) = False Then
                    Ausgabemeldung = "Löschen fehlgeschlagen" & vbCrLf & vbCrLf & Ausgabemeldung
                End If
        End Select

        'Rückgabewert
        '-----------------
        If Ausgabemeldung = "" And Fehlermeldung = "" Then
            Log_hinzufügen(dateiname, " --> OK", True)
        Else
            ' Same combination as in the packing direction, so stderr text alone still makes the
            ' result non-empty.
            Ausgabemeldung += vbCrLf & Fehlermeldung
            Log_hinzufügen(dateiname, " --> " & Ausgabemeldung, True)
        End If
        Return Ausgabemeldung
    End Function


    ''' <summary>
    ''' File.SetAttributes replaces all of the file's attributes with Attribut rather than adding to
    ''' them. Any exception, such as a missing file or denied access, becomes False.
    ''' </summary>
    Private Function DateiAttributSetzen(ByVal Dateiname As String, ByVal Attribut As FileAttributes) As Boolean
        'Try...
        Try
            File.SetAttributes(Dateiname, Attribut)
            Return True
            'Bei Fehler
        Catch exError As Exception
            Return False
        End Try
    End Function

    ''' <summary>
    ''' With alt True, appends every running java process to java_anwendung as a snapshot. With alt
    ''' False, looks for the first java process whose ID is not in that snapshot and handles only
    ''' that one. It shows a dialog unless dont_ask_try_kill_java is set, kills the process when
    ''' try_kill_java is True, and returns at once. java_anwendung must have at least one slot; a
    ''' Nothing in slot 0 marks it as empty.
    ''' </summary>
    Private Sub Java_prozesse_finden(ByVal alt As Boolean)
        '-----------------processe finden und pid heraussuchen & ggfls. Killen
        Log_hinzufügen(Aktuelle_Datei, "Searching for running processes 'Java.exe'", True)
        Dim java_processes_found As Integer = 0
        ' Only java processes are listed: under Mono, reading the name of any other process throws
        ' when that process ends while the list is walked.
        For Each p In Process.GetProcessesByName("java")
            If p.ProcessName.ToLower = "java" Then
                java_processes_found += 1

                If alt = True Then
                    ' The first process found fills the empty slot 0 without growing the array;
                    ' each later one adds a slot. The snapshot appends to whatever the array
                    ' already holds.
                    If java_anwendung(0) Is Nothing = False Then
                        ' ReDim Preserve with upper bound Count grows the array by exactly one.
                        ' Example: length 2 becomes length 3, and the new process goes into index
                        ' 2.
                        ReDim Preserve java_anwendung(0 To java_anwendung.Count)
                    End If
                    java_anwendung(java_anwendung.Length - 1) = New Klasse_java_anwendung()
                    java_anwendung(java_anwendung.Length - 1).ProcessName = p.ProcessName
                    java_anwendung(java_anwendung.Length - 1).ProcessID = p.Id
                Else
                    Dim process_alt As Boolean = False
                    ' With an empty snapshot (slot 0 Nothing), every java process found counts as
                    ' new.
                    If java_anwendung(0) Is Nothing = False Then
                        For i = 0 To java_anwendung.Length - 1
                            ' process_alt stays False only for a process absent from the earlier
                            ' snapshot.
                            If java_anwendung(i).ProcessID = p.Id Then
                                '-----------------Der Prozess ist "alt", d.h. er wurde vorher bereits gestartet
                                process_alt = True
                                Exit For
                            End If
                        Next
                    End If

                    '-----------------
                    If process_alt = False Then
                        If dont_ask_try_kill_java = False Then
                            showagain.Label2.Text = "It seems that Bomb Bloke's XCOM Toolkit depends in a loop," & vbCrLf _
                                & "because you tried to extract a 'pck'-file as a 'spk'-file." & vbCrLf _
                                & "It's recommended to try to kill the process to prevent utilization." & vbCrLf _
                                & "Do you want to kill the following process?" & vbCrLf &
                                vbCrLf &
                                "Processname: " & p.ProcessName & vbCrLf &
                                "ProcessID: " & p.Id & vbCrLf
                            showagain.Text = "Try to kill 'java'-process"
                            showagain.ShowDialog()

                            ' try_kill_java is read after the dialog closes and decides whether
                            ' the kill is attempted. A failed kill is logged and shown, but it
                            ' does not stop the method from returning.
                            If try_kill_java = True Then
                                Try
                                    Log_hinzufügen(Aktuelle_Datei, "Try to kill 'Java.exe'-process #: " & p.Id, True)
                                    p.Kill()
                                    Log_hinzufügen(Aktuelle_Datei, "Successful", True)
                                Catch ex As Exception
                                    Log_hinzufügen(Aktuelle_Datei, "Failed", True)
                                    MessageBox.Show("Couldn't kill the process", "WTF", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            Else
                                Log_hinzufügen(Aktuelle_Datei, "Don't try to kill 'Java.exe'-process #: " & p.Id, True)
                            End If
                            Exit Sub
                        Else
                            If try_kill_java = True Then
                                Try
                                    Log_hinzufügen(Aktuelle_Datei, " Try to kill 'Java.exe'-process #: " & p.Id, True)
                                    p.Kill()
                                    Log_hinzufügen(Aktuelle_Datei, "Successful", True)
                                Catch ex As Exception
                                    Log_hinzufügen(Aktuelle_Datei, "Failed", True)
                                    MessageBox.Show("Couldn't kill the process", "WTF", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                End Try
                            Else
                                Log_hinzufügen(Aktuelle_Datei, "Don't try to kill 'Java.exe'-process #: " & p.Id, True)
                            End If
                            Exit Sub
                        End If
                    End If
                End If
            End If
        Next
        ' This count is logged for every snapshot. In check mode it is logged only when no new
        ' process was found, because handling a new one returns early.
        If java_processes_found = 1 Then
            Log_hinzufügen(Aktuelle_Datei, java_processes_found & " 'Java.exe'-process found.", True)
        Else
            Log_hinzufügen(Aktuelle_Datei, java_processes_found & " 'Java.exe'-processes found.", True)
        End If
    End Sub
End Class
