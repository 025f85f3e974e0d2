' Locates and validates the external batch-script toolkit, derives the game-data folders next to
' it, and runs the conversions. Start first re-runs Check_bbtoolkit. That method loops, prompting
' for a folder, until all twelve scripts are found, and only then calls Set_paths_SpecialFiles.
' Start then dispatches on an action string to a single-file, folder, multiple-file or
' back-to-game run. These runs share form-level state: the last chosen files, the list of files
' already rejected as not SPK, the chosen extensions, fileextension and Aktuelle_Datei, which are
' set before each call to Set_palette and the console launcher. Dateiliste_erstellen fills
' Dateiliste_folder for folder runs.
Imports System.IO
Partial Public Class Form1
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Returns normally only once all twelve scripts were found in one pass. Every other outcome
    ''' either ends the program through End when the user declines a prompt, or reopens the folder
    ''' browser and calls itself recursively, exiting right after that call.
    ''' </summary>
    Private Sub Check_bbtoolkit()
        ' Keeps prompting until the folder exists. A False answer from Bbtoolkit_info terminates
        ' the whole application, not just this method.
        While Not Directory.Exists(Pfad_bbtoolkit_ordner)
            If Not Bbtoolkit_info() Then
                End
            Else
                Bbtoolkit_folderbrowser()
            End If
        End While

        ' ordnerzähler counts passes over candidate folders; dateizähler counts how many of the
        ' twelve expected scripts were found in the current pass.
        Dim ordnerzähler As Integer = 0
        Dim dateizähler As Integer = 0
        Dim pfad_dateizaehlung As String = ""
        ' The loop only repeats when a pass finds nothing in the first folder and a "bb_tact"
        ' subfolder exists. Every other count either leaves through Exit Sub or End, or reaches 12
        ' and ends the loop.
        While Not dateizähler = 12

            ordnerzähler = ordnerzähler + 1
            ' Reset per pass so a retry in the subfolder counts from zero rather than adding to
            ' the previous folder's hits.
            dateizähler = 0

            ' Each of the twelve blocks below follows the same pattern: build the expected script
            ' path, and if it exists, store it in its own field, pass it to Add_bbtool and count
            ' it. Adding a thirteenth script means a new block and raising the 12 in the loop
            ' condition and in the Select below.
            pfad_dateizaehlung = Path.Combine(Pfad_bbtoolkit_ordner, "pck2gif.bat")
            If File.Exists(pfad_dateizaehlung) Then
                pfad_pck2gif = pfad_dateizaehlung
                Add_bbtool(pfad_dateizaehlung)
                dateizähler = dateizähler + 1
            End If

            pfad_dateizaehlung = Path.Combine(Pfad_bbtoolkit_ordner, "scr2gif.bat")
            If File.Exists(pfad_dateizaehlung) Then
                pfad_scr2gif = pfad_dateizaehlung
                Add_bbtool(pfad_dateizaehlung)
                dateizähler = dateizähler + 1
            End If

            pfad_dateizaehlung = Path.Combine(Pfad_bbtoolkit_ordner, "spk2gif.bat")
            If File.Exists(pfad_dateizaehlung) Then
                pfad_spk2gif = pfad_dateizaehlung
                Add_bbtool(pfad_dateizaehlung)
                dateizähler = dateizähler + 1
            End If

            pfad_dateizaehlung = Path.Combine(Pfad_bbtoolkit_ordner, "bdy2gif.bat")
            If File.Exists(pfad_dateizaehlung) Then
                pfad_bdy2gif = pfad_dateizaehlung
                Add_bbtool(pfad_dateizaehlung)
                dateizähler = dateizähler + 1
            End If

            pfad_dateizaehlung = Path.Combine(Pfad_bbtoolkit_ordner, "convmisc.bat")
            If File.Exists(pfad_dateizaehlung) Then
                pfad_convmisc = pfad_dateizaehlung
                Add_bbtool(pfad_dateizaehlung)
                dateizähler = dateizähler + 1
            End If

            pfad_dateizaehlung = Path.Combine(Pfad_bbtoolkit_ordner, "gif2pck.bat")
            If File.Exists(pfad_dateizaehlung) Then
                pfad_gif2pck = pfad_dateizaehlung
                Add_bbtool(pfad_dateizaehlung)
                dateizähler = dateizähler + 1
            End If

            pfad_dateizaehlung = Path.Combine(Pfad_bbtoolkit_ordner, "gif2bdy.bat")
            If File.Exists(pfad_dateizaehlung) Then
                pfad_gif2bdy = pfad_dateizaehlung
                Add_bbtool(pfad_dateizaehlung)
                dateizähler = dateizähler + 1
            End If

            pfad_dateizaehlung = Path.Combine(Pfad_bbtoolkit_ordner, "gif2scr.bat")
            If File.Exists(pfad_dateizaehlung) Then
                pfad_gif2scr = pfad_dateizaehlung
                Add_bbtool(pfad_dateizaehlung)
                dateizähler = dateizähler + 1
            End If

            pfad_dateizaehlung = Path.Combine(Pfad_bbtoolkit_ordner, "gif2spk.bat")
            If File.Exists(pfad_dateizaehlung) Then
                pfad_gif2spk = pfad_dateizaehlung
                Add_bbtool(pfad_dateizaehlung)
                dateizähler = dateizähler + 1
            End If

            pfad_dateizaehlung = Path.Combine(Pfad_bbtoolkit_ordner, "loftemps2gif.bat")
            If File.Exists(pfad_dateizaehlung) Then
                pfad_loftemps2gif = pfad_dateizaehlung
                Add_bbtool(pfad_dateizaehlung)
                dateizähler = dateizähler + 1
            End If

            pfad_dateizaehlung = Path.Combine(Pfad_bbtoolkit_ordner, "loftemps2bmp.bat")
            If File.Exists(pfad_dateizaehlung) Then
                pfad_loftemps2bmp = pfad_dateizaehlung
                Add_bbtool(pfad_dateizaehlung)
                dateizähler = dateizähler + 1
            End If

            pfad_dateizaehlung = Path.Combine(Pfad_bbtoolkit_ordner, "GIF2LOFTemps.bat")
            If File.Exists(pfad_dateizaehlung) Then
                pfad_gif2loftemps = pfad_dateizaehlung
                Add_bbtool(pfad_dateizaehlung)
                dateizähler = dateizähler + 1
            End If

            ' Example: a folder holding 11 of the 12 scripts lands in the 1 to 11 branch, so the
            ' user is told the toolkit is incomplete and asked for another folder. All 12 runs the
            ' setup in the Case 12 branch.
            Select Case dateizähler
                Case 0
                    ' On the first pass, an empty folder is retried once as its "bb_tact"
                    ' subfolder. The path field itself is changed, so the second pass scans the
                    ' subfolder. If the subfolder is also empty, ordnerzähler is 2 and the Else
                    ' branch reports a wrong folder.
                    If ordnerzähler = 1 Then
                        Pfad_bbtoolkit_ordner = Path.Combine(Pfad_bbtoolkit_ordner, "bb_tact")
                        If Not Directory.Exists(Pfad_bbtoolkit_ordner) Then
                            If Not Bbtoolkit_falscherordner_info() Then
                                End
                            Else
                                Bbtoolkit_folderbrowser()
                                ' The recursive call restarts all checks for the newly chosen
                                ' folder. Exit Sub stops this outer call from continuing with the
                                ' old counters.
                                Check_bbtoolkit()
                                Exit Sub
                            End If
                        End If
                    Else
                        If Not Bbtoolkit_falscherordner_info() Then
                            End
                        Else
                            Bbtoolkit_folderbrowser()
                            Check_bbtoolkit()
                            Exit Sub
                        End If
                    End If
                Case 1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11
                    If Not Bbtoolkit_unvollständig() Then
                        End
                    Else
                        Bbtoolkit_folderbrowser()
                        Check_bbtoolkit()
                        Exit Sub
                    End If
                ' Only a complete set reaches this branch. Set_paths_SpecialFiles must run before
                ' the converter list and path display, since it derives the folders they rely on.
                Case 12
                    Set_paths_SpecialFiles()
                    Combobox_converter_füllen()
                    Pfade_anzeigen()
                ' dateizähler can only range from 0 to 12, so every count lands in one of the
                ' cases above.
                Case Else
                    MessageBox.Show("Unbelievable - How could this happen", "WTF", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    End
            End Select

        End While


    End Sub


    ''' <summary>
    ''' Derives the game-data folders from the toolkit folder and makes sure they exist. GEODATA,
    ''' GEOGRAPH, UFOGRAPH and TERRAIN sit beside the toolkit folder, under its parent, while
    ''' LOFtemps sits inside it. Example: a toolkit at X\bb_tact gives X\GEODATA and
    ''' X\bb_tact\LOFtemps.
    ''' </summary>
    Private Sub Set_paths_SpecialFiles()
        Dim idiotensicherung_directory As String 'der missbringt nur, dass der directoryname in den directoryename hineingeschrieben wir, ist also nicht weiter schlimm :-D

        idiotensicherung_directory = Directory.GetParent(Pfad_bbtoolkit_ordner).ToString
        Pfad_SpecialFiles_geodata = Path.Combine(idiotensicherung_directory, "GEODATA")
        Pfad_SpecialFiles_geograph = Path.Combine(idiotensicherung_directory, "GEOGRAPH")
        Pfad_SpecialFiles_ufograph = Path.Combine(idiotensicherung_directory, "UFOGRAPH")
        Pfad_SpecialFiles_ausgabe_loftemps = Path.Combine(Pfad_bbtoolkit_ordner, "LOFtemps")
        Pfad_SpecialFiles_terrain = Path.Combine(idiotensicherung_directory, "TERRAIN")

        ' The palette file is expected inside GEODATA. The full filter, with .dat, is set first on
        ' every call, so a later run where all folders exist restores .dat support that an earlier
        ' failure removed.
        pfad_palette = Path.Combine(Pfad_SpecialFiles_geodata, "PALETTES.dat")
        OpenFileDialog1.Filter = "XCOM files (*.dat; *.spk; *.scr; *.pck; *.bdy)|*.spk;*.scr;*.pck;*.bdy;*.dat|SPK files (*.spk)|*.spk|PCK files (*.pck)|*.pck|SCR files (*.scr)|*.scr|BDY files (*.bdy)|*.bdy|DAT files (*.dat)|*.dat"
        ' GEODATA is required: if it can't be created, the program ends after the message.
        If Not Directory.Exists(Pfad_SpecialFiles_geodata) Then
            Try
                Directory.CreateDirectory(Pfad_SpecialFiles_geodata)
            Catch ex As Exception
                MessageBox.Show("Can't create the directory '" & Pfad_SpecialFiles_geodata & "'." & vbNewLine & vbNewLine & _
                   "This means, that this programm cannot work... " & vbNewLine & vbNewLine & _
                   "You can try to move the directory from Tile Smith's toolkit to an other Destination and try again..." & vbNewLine & vbNewLine & _
                   "Programm will end now!", "Fatal error - can't create directory", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End
            End Try
        End If
        ' GEOGRAPH, UFOGRAPH and TERRAIN are optional. A failure only removes .dat from the
        ' open-file filter. dont_ask_cannot_create_geograph_ufograph suppresses the showagain
        ' dialog for all three, but the filter is narrowed either way.
        If Not Directory.Exists(Pfad_SpecialFiles_geograph) Then
            Try
                Directory.CreateDirectory(Pfad_SpecialFiles_geograph)
            Catch ex As Exception
                If Not dont_ask_cannot_create_geograph_ufograph Then
                    showagain.Label2.Text = "Can't create the directory ' " & Pfad_SpecialFiles_geograph & "'." & vbNewLine & vbNewLine & _
                        "This means, that '.dat'-files will not be supported!"
                    showagain.Text = "Can't create directory"
                    showagain.ShowDialog()
                End If

                ' Same filter minus the .dat entries, so .dat files can no longer be picked in the
                ' dialog.
                OpenFileDialog1.Filter = "XCOM files (*.spk; *.scr; *.pck; *.bdy)|*.spk;*.scr;*.pck;*.bdy|SPK files (*.spk)|*.spk|PCK files (*.pck)|*.pck|SCR files (*.scr)|*.scr|BDY files (*.bdy)|*.bdy"
            End Try
        End If
        If Not Directory.Exists(Pfad_SpecialFiles_ufograph) Then
            Try
                Directory.CreateDirectory(Pfad_SpecialFiles_ufograph)
            Catch ex As Exception
                If Not dont_ask_cannot_create_geograph_ufograph Then
                    showagain.Label2.Text = "Can't create the directory ' " & Pfad_SpecialFiles_ufograph & "'." & vbNewLine & vbNewLine & _
                        "This means, that '.dat'-files will not be supported!"
                    showagain.Text = "Can't create directory"
                    showagain.ShowDialog()
                End If

                OpenFileDialog1.Filter = "XCOM files (*.spk; *.scr; *.pck; *.bdy)|*.spk;*.scr;*.pck;*.bdy|SPK files (*.spk)|*.spk|PCK files (*.pck)|*.pck|SCR files (*.scr)|*.scr|BDY files (*.bdy)|*.bdy"
            End Try
        End If
        If Not Directory.Exists(Pfad_SpecialFiles_terrain) Then
            Try
                Directory.CreateDirectory(Pfad_SpecialFiles_terrain)
            Catch ex As Exception
                If Not dont_ask_cannot_create_geograph_ufograph Then
                    showagain.Label2.Text = "Can't create the directory ' " & Pfad_SpecialFiles_terrain & "'." & vbNewLine & vbNewLine & _
                        "This means, that '.dat'-files will not be supported!"
                    showagain.Text = "Can't create directory"
                    showagain.ShowDialog()
                End If

                OpenFileDialog1.Filter = "XCOM files (*.spk; *.scr; *.pck; *.bdy)|*.spk;*.scr;*.pck;*.bdy|SPK files (*.spk)|*.spk|PCK files (*.pck)|*.pck|SCR files (*.scr)|*.scr|BDY files (*.bdy)|*.bdy"
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Repeats a multiple-file run without opening the file dialog, reusing the files kept in
    ''' pfad_letzte_datei_multiple.
    ''' </summary>
    Private Sub Button_start_Click(sender As Object, e As EventArgs)
        Start("multiple", False)
    End Sub

    ''' <summary>
    ''' Runs one conversion job. ACTION is compared in lower case, so "Single" and "single" behave
    ''' alike. dialog decides whether the single and multiple runs ask for files or reuse the last
    ''' ones. An ACTION matching no case still re-checks the toolkit and Java and then does nothing
    ''' else.
    ''' </summary>
    Private Sub Start(ByVal ACTION As String, ByVal dialog As Boolean)
        ' While the form is still loading, no job is started.
        If formload = True Then
            Exit Sub
        End If
        My.Application.DoEvents()
        ' form_gesperrt is set before the checks. The folder and multiple branches clear it on
        ' their early exits.
        form_gesperrt = True
        ' The toolkit is re-validated on each start, so scripts removed since the last run are
        ' noticed before any conversion.
        Check_bbtoolkit()
        Check_java()
        Bild.Label2.Visible = False
        Dim ergebnis As String

        Select Case ACTION.ToLower

            Case "single"

                alternative_naming_single = CheckBox_naming_single.Checked

                ' Without a dialog, OpenFileDialog1.FileName is preset to the last single file, so
                ' that file is converted again.
                OpenFileDialog1.Multiselect = False
                OpenFileDialog1.FileName = pfad_letzte_datei
                If dialog = True Then
                    If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then
                        Exit Sub
                    End If
                End If

                ' A rejected file type hides the progress bar before leaving, since the normal
                ' hiding at the end is skipped by Exit Sub.
                If Not Check_filetype(OpenFileDialog1.FileName) Then
                    ProgressBar1.Visible = False
                    Exit Sub
                End If
                Aktuelle_Datei = OpenFileDialog1.FileName

                ProgressBar1.Style = ProgressBarStyle.Marquee
                ProgressBar1.Maximum = 100
                ProgressBar1.Value = 100
                ProgressBar1.Visible = True
                My.Application.DoEvents()

                pfad_letzte_datei = OpenFileDialog1.FileName

                Dim fi As New FileInfo(pfad_letzte_datei)
                ' fileextension is a shared field and is set before Set_palette and the converter
                ' call, which run after it.
                fileextension = fi.Extension.ToLower

                Einzelbild_geladen = True

                Set_palette("single", Nothing)

                ' The console output is returned as text and inspected for marker strings. An
                ' output with "Exception" shows nothing; any other output leads to the image being
                ' displayed.
                ergebnis = KonsolenanwendungStarten(pfad_letzte_datei)  'Aufgabe des Programms
                If ergebnis.Contains("Invalid SPK read") Then
                    Log_hinzufügen(pfad_letzte_datei, "'" & pfad_letzte_datei & "' is not a disguised spk-file.", True)
                    Bild.Label2.Text = "The following file ist not a 'spk'-file:" & vbNewLine & vbNewLine & pfad_letzte_datei

                    ' Files recorded here are skipped by later folder and multiple runs. The
                    ' single-file path does not consult the list, so a single file is always
                    ' converted again.
                    liste_not_a_spk_file.Add(pfad_letzte_datei)    'Liste aller Bilder, die nicht simpel konvertiert werden können.

                    Bild.Label2.Visible = True
                    Bild.PictureBox1.BackgroundImage = My.Resources.x_icon1
                    Bild.zentrieren()

                ElseIf ergebnis.Contains("Exception") Then
                Else

                    Einzelbild_anzeigen(pfad_letzte_datei, Alternative_fname_erstellen(1, "single"), "single")
                End If

            Case "folder"

                ' Folder runs need an existing source folder and at least one ticked extension;
                ' otherwise they unlock the form and stop.
                If Not Directory.Exists(pfad_source) Then
                    MessageBox.Show("You need to select a source folder.", "No source folder selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    form_gesperrt = False
                    Exit Sub
                End If

                If Not CheckBox_bdy.Checked And Not CheckBox_pck.Checked And Not CheckBox_scr.Checked And Not CheckBox_spk.Checked And Not CheckBox_dat.Checked Then
                    MessageBox.Show("You need to choose at least one file extension.", "No file extension selected", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    form_gesperrt = False
                    Exit Sub
                End If

                alternative_naming_folder = CheckBox_naming_folder.Checked

                ' Rebuilt on every run from the checkboxes, in lower case with a leading dot,
                ' matching the comparison in Dateiliste_erstellen.
                gewählte_extension_folder.Clear()
                Search_Subfolder = CheckBox_include_subfolders.Checked


                If CheckBox_bdy.Checked Then
                    gewählte_extension_folder.Add(".bdy")
                End If
                If CheckBox_pck.Checked Then
                    gewählte_extension_folder.Add(".pck")
                End If
                If CheckBox_scr.Checked Then
                    gewählte_extension_folder.Add(".scr")
                End If
                If CheckBox_spk.Checked Then
                    gewählte_extension_folder.Add(".spk")
                End If
                If CheckBox_dat.Checked Then
                    gewählte_extension_folder.Add(".dat")
                End If

                Dim quelldatei As String
                ' Cleared here because Dateiliste_erstellen only appends and calls itself for
                ' subfolders.
                Dateiliste_folder.Clear()

                Dateiliste_erstellen(pfad_source)

                If Dateiliste_folder.Count = 0 Then
                    MessageBox.Show("No files with the choosen file extensions found in the source folder.", "No files found to extract", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    form_gesperrt = False
                    Exit Sub
                End If

                ' Number of passes per file, chosen by the naming combobox: index 0 gives 9, 1
                ' gives 5, 2 gives 4, and anything else, including no selection, gives 1.
                Dim ANZAHL_bildchen As Integer = 0
                Select Case ComboBox_naming_folder.SelectedIndex
                    Case 0
                        ANZAHL_bildchen = 9
                    Case 1
                        ANZAHL_bildchen = 5
                    Case 2
                        ANZAHL_bildchen = 4
                    Case Else
                        ANZAHL_bildchen = 1
                End Select

                ProgressBar1.Style = ProgressBarStyle.Blocks
                ' Example: 3 files with index 1 give a maximum of 15. Each file adds its 5 steps
                ' before its passes run, so the bar ends at exactly 15.
                ProgressBar1.Maximum = Dateiliste_folder.Count * ANZAHL_bildchen
                ProgressBar1.Value = 0
                ProgressBar1.Visible = True

                For Each quelldatei In Dateiliste_folder
                    Aktuelle_Datei = quelldatei
                    My.Application.DoEvents()

                    ProgressBar1.Value += ANZAHL_bildchen
                    My.Application.DoEvents()

                    ' The same file is converted once per pass. i goes to Set_palette and
                    ' Alternative_fname_erstellen, so each pass can use a different palette and
                    ' output name.
                    For i = 1 To ANZAHL_bildchen
                        My.Application.DoEvents()
                        If Check_filetype(quelldatei) Then
                            ' Once a file is found not to be SPK, its remaining passes are
                            ' skipped, as are any later runs that include it.
                            If Not liste_not_a_spk_file.Contains(quelldatei) Then
                                Dim fi As New FileInfo(quelldatei)
                                fileextension = fi.Extension.ToLower

                                Set_palette("folder", i)

                                If KonsolenanwendungStarten(quelldatei).Contains("Invalid SPK read") Then

                                    Bild.Label2.Text = "The following file ist not a 'spk'-file:" & vbNewLine & vbNewLine & quelldatei
                                    liste_not_a_spk_file.Add(quelldatei)    'Liste aller Bilder, die nicht simpel konvertiert werden können.

                                    Bild.Label2.Visible = True
                                    Bild.zentrieren()
                                Else


                                    Einzelbild_anzeigen(quelldatei, Alternative_fname_erstellen(i, "folder"), "folder")
                                End If
                            End If
                        End If
                    Next

                Next


            Case "multiple"

                ' Multiple runs use the same pass count and progress scheme as folder runs, but
                ' they work from the file list chosen in the dialog.
                alternative_naming_multiple = CheckBox_naming_multiple.Checked

                Dim ANZAHL_bildchen As Integer = 0
                OpenFileDialog1.Multiselect = True
                ' Reading item 0 of an empty list throws. The empty Catch simply leaves the
                ' dialog's file name as it was.
                Try
                    OpenFileDialog1.FileName = pfad_letzte_datei_multiple(0)
                Catch ex As Exception

                End Try
                ' With dialog False, the previous selection is reused unchanged. Only an OK result
                ' replaces the stored list.
                If dialog = True Then
                    If OpenFileDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then
                        form_gesperrt = False
                        Exit Sub
                    End If

                    pfad_letzte_datei_multiple.Clear()


                    For Each File As String In OpenFileDialog1.FileNames
                        pfad_letzte_datei_multiple.Add(File)
                    Next
                End If

                Select Case ComboBox_naming_multiple.SelectedIndex
                    Case 0
                        ANZAHL_bildchen = 9
                    Case 1
                        ANZAHL_bildchen = 5
                    Case 2
                        ANZAHL_bildchen = 4
                    Case Else
                        ANZAHL_bildchen = 1
                End Select

                ProgressBar1.Style = ProgressBarStyle.Blocks
                ProgressBar1.Maximum = pfad_letzte_datei_multiple.Count * ANZAHL_bildchen
                ProgressBar1.Value = 0
                ProgressBar1.Visible = True


                Dim quelldatei As String
                Dim fi As FileInfo
                For Each quelldatei In pfad_letzte_datei_multiple

                    Aktuelle_Datei = quelldatei

                    My.Application.DoEvents()

                    ' Unlike the folder run, progress advances only for files passing
                    ' Check_filetype, so rejected files leave the bar short of its maximum.
                    If Check_filetype(quelldatei) Then
                        ProgressBar1.Value += ANZAHL_bildchen
                        My.Application.DoEvents()

                        For i = 1 To ANZAHL_bildchen
                            My.Application.DoEvents()


                            If Not liste_not_a_spk_file.Contains(quelldatei) Then
                                fi = New FileInfo(quelldatei)
                                fileextension = fi.Extension.ToLower

                                ' multibild_geladen is set before each conversion pass that runs.
                                multibild_geladen = True

                                Set_palette("multiple", i)

                                If KonsolenanwendungStarten(quelldatei).Contains("Invalid SPK read") Then 'Aufgabe des Programms

                                    liste_not_a_spk_file.Add(quelldatei)    'Liste aller Bilder, die nicht simpel konvertiert werden können.

                                    Bild.Label2.Text = "The following file ist not a 'spk'-file:" & vbNewLine & vbNewLine & quelldatei
                                    Bild.Label2.Visible = True
                                    Bild.zentrieren()
                                Else


                                    Einzelbild_anzeigen(quelldatei, Alternative_fname_erstellen(i, "multiple"), "multiple")
                                End If
                            End If

                        Next

                    End If
                Next

            ' Converts each listed file back and advances the bar by one step per file. The
            ' palette is set once for the whole batch.
            Case "backtogamefile"
                ProgressBar1.Style = ProgressBarStyle.Blocks

                ProgressBar1.Maximum = DateiListe_backtogamefile.Count
                ProgressBar1.Value = 0
                ProgressBar1.Visible = True

                Einzelbild_geladen = True

                Set_palette("backtogame", Nothing)

                For Each quelldatei As String In DateiListe_backtogamefile

                    Aktuelle_Datei = quelldatei
                    ProgressBar1.Value += 1

                    My.Application.DoEvents()
                    ' The copy step is skipped when the console output mentions "Exception".
                    If Not KonsolenanwendungStarten_backtogame(quelldatei).Contains("Exception") Then
                        KopierenNachConvertBacktoGame(quelldatei)
                    End If

                Next

            ' Converts the whole folder in one console call. The bar uses marquee style because
            ' there is no per-file count to show.
            Case "backtogamefolder"
                ProgressBar1.Style = ProgressBarStyle.Marquee

                ProgressBar1.Maximum = 100
                ProgressBar1.Value = 100

                ProgressBar1.Visible = True

                Einzelbild_geladen = True

                Set_palette("backtogame", Nothing)

                Aktuelle_Datei = pfad_letztes_verzeichnis_backtogamefolder
                If Not KonsolenanwendungStarten_backtogame(Aktuelle_Datei).Contains("Exception") Then
                    KopierenNachConvertBacktoGame(Aktuelle_Datei)
                End If

        End Select

        ' Reached only when a branch runs to its end. Early Exit Sub paths leave the bar as they
        ' found it.
        ProgressBar1.Visible = False


    End Sub


    ''' <summary>
    ''' Appends to Dateiliste_folder every file in startverzeichnis whose lower-cased extension is
    ''' in gewählte_extension_folder. When Search_Subfolder is set, it then recurses depth-first, so
    ''' a folder's own files come before those of its subfolders.
    ''' </summary>
    Private Sub Dateiliste_erstellen(ByVal startverzeichnis As String)

        Dim startverzeichnis_objekt As New DirectoryInfo(startverzeichnis)

        Dim unterverzeichnisse() As DirectoryInfo
        Dim dateien() As FileInfo

        Dim ordner As DirectoryInfo

        Dim file As FileInfo

        dateien = startverzeichnis_objekt.GetFiles
        For Each file In dateien
            My.Application.DoEvents()

            ' Lower-casing the name makes "IMG.PCK" match ".pck". Files with no extension yield an
            ' empty extension, which matches nothing here.
            If gewählte_extension_folder.Contains(Path.GetExtension(file.ToString.ToLower)) Then

                Dateiliste_folder.Add(Path.Combine(startverzeichnis, file.ToString))

            End If

        Next

        ' Only the top-level folder is scanned when subfolders are not included.
        If Not Search_Subfolder Then
            Exit Sub
        End If

        unterverzeichnisse = startverzeichnis_objekt.GetDirectories

        ' Each subfolder path is built from the current folder, so the full path grows with each
        ' level of recursion.
        For Each ordner In unterverzeichnisse
            Dateiliste_erstellen(Path.Combine(startverzeichnis, ordner.ToString))
        Next


    End Sub
End Class
