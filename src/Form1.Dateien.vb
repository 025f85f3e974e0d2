' Prepares, checks and moves files around the image conversion. Check_filetype sorts an input file
' by extension and name. It sets erzwungener_converter and SpecialFile, and for recognised .dat
' files also SpecialFileFolder. Func_SpecialFile later combines SpecialFileFolder with the file
' name to copy or delete that file. Palette_aktualisieren makes sure the file at pfad_palette
' holds the chosen built-in palette and records the choice in selected_palette.
' Alternative_fname_erstellen builds a "(PALETTE …)" name part from the naming combo boxes for a
' given pass, and KopierenNachConvertBacktoGame moves the converted output into pfad_bilder_ordner
' by copying and then deleting it.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "Converter"

    'Returnwert: True --> ok false --> Fehler
    Private Function Func_SpecialFile(action As String, file As String) As Boolean

        ' Starts empty so the catch blocks can still build their messages when the failure happens
        ' before a target path is computed, for example when Path.Combine rejects invalid
        ' characters.
        Dim zielordner_file As String = String.Empty

        ' The action is lower-cased before comparing, so only the two spellings tested here in any
        ' letter case are accepted. Any other value shows an error box and returns False.
        If action.ToLower = "kopieren" Then

            Try
                ' lang2.dat and lang3.dat are both written under the target name lang1.dat, so any
                ' of the three language files ends up in the same slot. For example,
                ' D:\game\LANG3.DAT becomes SpecialFileFolder\lang1.dat. Every other file keeps
                ' its own name.
                If IO.Path.GetFileName(file).ToLower = "lang2.dat" Or IO.Path.GetFileName(file).ToLower = "lang3.dat" Then
                    zielordner_file = IO.Path.Combine(SpecialFileFolder, "lang1.dat")
                Else
                    zielordner_file = IO.Path.Combine(SpecialFileFolder, IO.Path.GetFileName(file))
                End If

                ' Overwrite is True, so an existing file with the same name in SpecialFileFolder
                ' is replaced.
                FileIO.FileSystem.CopyFile(file, zielordner_file, True)
                Log_hinzufügen(file, "Try to copy file '" & file & "' to '" & zielordner_file & "' --> SUCCESSFUL", True)
                Return True

            Catch ex As Exception
                ' On any copy exception the user is told, the failure is logged and False is
                ' returned. This matches the header comment, where False means an error.
                MessageBox.Show("Can't copy file '" & file & "' to Jane Doe's XCOM Toolkit directory '" & zielordner_file & "'!", "Can't copy file", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Log_hinzufügen(file, "Try to copy file '" & file & "' to '" & zielordner_file & "' --> FAILED", True)
                Return False
            End Try

        ElseIf action.ToLower = "löschen" Then
            Try
                ' Uses the same name mapping as the copy branch, so deleting lang2.dat or
                ' lang3.dat removes the lang1.dat that copying had produced.
                If IO.Path.GetFileName(file).ToLower = "lang2.dat" Or IO.Path.GetFileName(file).ToLower = "lang3.dat" Then
                    zielordner_file = IO.Path.Combine(SpecialFileFolder, "lang1.dat")
                Else
                    zielordner_file = IO.Path.Combine(SpecialFileFolder, IO.Path.GetFileName(file))
                End If

                ' FileSystem.DeleteFile throws when the target does not exist, so a missing file
                ' also ends in the catch and returns False.
                FileIO.FileSystem.DeleteFile(zielordner_file)
                Log_hinzufügen(file, "Try to delete '" & zielordner_file & "' --> SUCCESSFUL", True)
                Return True
            Catch ex As Exception
                MessageBox.Show("Can't delete file '" & zielordner_file & "'", "Can't delete file", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Log_hinzufügen(file, "Try to delete '" & zielordner_file & "' --> FAILED", True)
                Return False
            End Try

        Else
            MessageBox.Show("Case Else in func_SpecialFile (1)", "WTF", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If

    End Function

    'Returnwert: True --> ok false --> erstmal abbrechen
    Private Function Check_filetype(filename As String) As Boolean

        ' Both outputs are reset on every call so a forced converter or special-file key from the
        ' previous file never carries over; an empty erzwungener_converter means no forced
        ' converter. SpecialFileFolder is not reset and keeps its last value unless a special .dat
        ' name sets it.
        erzwungener_converter = ""
        SpecialFile = String.Empty

        ' The extension is lower-cased, so ".PCK" and ".pck" are treated alike. A file with no
        ' extension gets an empty string here and, like every extension not listed, reaches Case
        ' Else and is accepted.
        Select Case IO.Path.GetExtension(filename).ToLower

            Case ".pck"
                If IO.Path.GetExtension(filename).ToLower = ".pck" Then
                    Dim tab_datei = IO.Path.Combine(IO.Path.GetDirectoryName(filename), IO.Path.GetFileNameWithoutExtension(filename) & ".tab")
                    If IO.File.Exists(tab_datei) Then
                        Return True
                    Else
                        ' With no .tab file, the dialog is shown only while
                        ' dont_ask_try_extract_pck is False. Both branches decide on
                        ' try_extract_pck alone, read after the dialog closes or kept from an
                        ' earlier answer when the dialog is skipped.
                        If Not dont_ask_try_extract_pck Then
                            showagain.Label2.Text = IO.Path.GetFileName(filename) & vbNewLine & vbNewLine & "A '.pck' - file without a corresponding '.tab' - file can't be converted!" & vbNewLine & "Maybe its a disguised 'spk' - file." & vbNewLine & vbNewLine & "Do you want to try it?"
                            showagain.Text = "Try to extract 'pck'-file"
                            showagain.ShowDialog()
                            If try_extract_pck Then
                                ' Forcing "spk" routes this .pck through the spk converter instead
                                ' of the pck/tab path.
                                erzwungener_converter = "spk"
                                Log_hinzufügen(filename, "Pck-file without corresponding Tab-file - try to extract '" & IO.Path.GetFileName(filename) & "' with spk-converter.", True)
                                Return True
                            Else
                                Log_hinzufügen(filename, "Pck-file without corresponding Tab-file - Didn't try to extract '" & IO.Path.GetFileName(filename) & "'.", True)
                                Return False
                            End If
                        Else
                            If try_extract_pck Then
                                erzwungener_converter = "spk"
                                Log_hinzufügen(filename, "Pck-file without corresponding Tab-file - try to extract '" & IO.Path.GetFileName(filename) & "' with spk-converter.", True)
                                Return True
                            Else
                                Log_hinzufügen(filename, "Pck-file without corresponding Tab-file - Didn't try to extract '" & IO.Path.GetFileName(filename) & "'.", True)
                                Return False
                            End If
                        End If
                    End If
                Else
                    Return True
                End If

                'Nur "Tac01.scr" ist spk
            Case ".scr"
                ' The name test is case-insensitive. Any other .scr file returns True with no
                ' forced converter.
                If IO.Path.GetFileName(filename).ToLower = "tac01.scr" Then
                    erzwungener_converter = "spk"
                    Log_hinzufügen(filename, "'" & IO.Path.GetFileName(filename) & "' is a disguised spk-file, extract with spk-converter.", True)
                End If
                Return True
            Case ".dat"
                ' Every .dat file is first marked "misc", and only loftemps overrides this. An
                ' unsupported .dat is therefore still left marked "misc" even though the function
                ' returns False for it.
                erzwungener_converter = "misc"
                ' The base name is lower-cased, so "SCANG.DAT" gives "scang".
                Dim filedat = IO.Path.GetFileNameWithoutExtension(filename).ToLower

                ' Each recognised name sets SpecialFile to a group key and SpecialFileFolder to
                ' one of three target paths, which Func_SpecialFile later uses. Several names
                ' share a key: lang1, lang2 and lang3 map to "lang", and biglets and smallset map
                ' to "fonts".
                If filedat = "spicons" Then
                    SpecialFile = "spicons"
                    SpecialFileFolder = Pfad_SpecialFiles_ufograph
                    Return True
                ElseIf filedat = "detblob" Then
                    SpecialFile = "detblob"
                    SpecialFileFolder = Pfad_SpecialFiles_ufograph
                    Return True
                ElseIf filedat = "medibits" Then
                    SpecialFile = "medibits"
                    SpecialFileFolder = Pfad_SpecialFiles_ufograph
                    Return True
                ElseIf filedat = "scang" Then
                    SpecialFile = "scang"
                    SpecialFileFolder = Pfad_SpecialFiles_geodata
                    Return True
                ElseIf filedat = "interwin" Then
                    SpecialFile = "interwin"
                    SpecialFileFolder = Pfad_SpecialFiles_geodata
                    Return True
                ElseIf filedat = "texture" Then
                    SpecialFile = "texture"
                    SpecialFileFolder = Pfad_SpecialFiles_geograph
                    Return True
                ElseIf filedat = "lang1" Or filedat = "lang2" Or filedat = "lang3" Then
                    SpecialFile = "lang"
                    SpecialFileFolder = Pfad_SpecialFiles_geodata
                    Return True
                ElseIf filedat = "biglets" Or filedat = "smallset" Then
                    SpecialFile = "fonts"
                    SpecialFileFolder = Pfad_SpecialFiles_geodata
                    Return True
                ElseIf filedat = "loftemps" Then
                    ' loftemps gets its own converter and does not set SpecialFileFolder, so that
                    ' variable keeps whatever value it had before.
                    erzwungener_converter = "loftemps"
                    SpecialFile = "loftemps"
                    Return True
                Else

                    ' An unrecognised .dat file shows a notice unless the user suppressed it
                    ' earlier. It is always logged and always refused with False.
                    If Not dont_ask_not_supported_dat_file Then
                        showagain.Label2.Text = "I think the file '" & IO.Path.GetFileName(filename) & " don't contains any images, so it's not supported." & vbNewLine & vbNewLine & "If i am wrong, please give feedback on the OpenXCOM forum: " & Internetlink
                        showagain.Text = "File not supported"
                        showagain.ShowDialog()
                    End If

                    Log_hinzufügen(filename, "Guess that '" & IO.Path.GetFileName(filename) & "' don't contains any images. So no try to convert!", True)
                    Return False
                End If

            Case Else
                Return True
        End Select

    End Function

#End Region

#Region "Palett Auswahl"

    'Returnwert: True --> ok false --> erstmal abbrechen
    Private Function Palette_aktualisieren(version As String) As Boolean


        ' An empty path fails before any file access. selected_palette is cleared so no palette
        ' counts as chosen.
        If pfad_palette = "" Then
            Log_hinzufügen(Aktuelle_Datei, "Try to set palette --> FAILED --> Path not set", True)

            selected_palette = String.Empty

            MessageBox.Show("Couldn't write the file 'palettes.dat'." & ControlChars.NewLine & "Path does not exist!", "WTF", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Return False
        End If

        ' An existing palette file is compared byte for byte with the built-in resource. A
        ' match is accepted without rewriting, and a mismatch falls through to the write below.
        If IO.File.Exists(pfad_palette) Then

            ' The version is lower-cased, so "XCOM1" and "xcom1" both match. The whole file is
            ' read and compared with the resource bytes.
            Select Case version.ToLower
                Case "xcom1"
                    If My.Computer.FileSystem.ReadAllBytes(pfad_palette).SequenceEqual(My.Resources.XCOM1_PALETTES) Then
                        selected_palette = "XCOM1"
                        Return True
                    End If
                Case "xcom2"
                    If My.Computer.FileSystem.ReadAllBytes(pfad_palette).SequenceEqual(My.Resources.XCOM2_PALETTES) Then
                        selected_palette = "XCOM2"
                        Return True
                    End If
                ' An unknown version with an existing palette file fails here without writing
                ' anything. When no file exists, the second Select's Case Else produces the same
                ' result.
                Case Else
                    MessageBox.Show("Case Else in palette_aktualisieren", "WTF", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    selected_palette = String.Empty
                    Log_hinzufügen(Aktuelle_Datei, "Try to set palette --> FAILED --> Case Else: Version='" & version.ToLower & "'", True)
                    Return False
            End Select
        End If


        ' Reached when the palette file is missing or differs. WriteAllBytes with append
        ' False replaces the whole file.
        Select Case version.ToLower
            Case "xcom1"
                Try
                    ' On success selected_palette is set to the same upper-case value as in the
                    ' matching branch above. Callers therefore see the same state whether or not
                    ' the file was rewritten.
                    My.Computer.FileSystem.WriteAllBytes(pfad_palette, My.Resources.XCOM1_PALETTES, False)
                    Log_hinzufügen(Aktuelle_Datei, "Try to set palette to 'XCOM1-PALETTE' --> SUCCESSFUL", True)

                    selected_palette = "XCOM1"

                    Return True
                Catch ex As Exception
                    Log_hinzufügen(Aktuelle_Datei, "Try to set palette to 'XCOM1-PALETTE' --> FAILED", True)
                    showagain.Label2.Text = "Unaible to copy the file 'palette.dat' to the directory '" & pfad_palette & "'."
                    showagain.Text = "Unaible to copy palette.dat"
                    showagain.ShowDialog()

                    selected_palette = String.Empty
                    Return False
                End Try


            Case "xcom2"
                Try
                    My.Computer.FileSystem.WriteAllBytes(pfad_palette, My.Resources.XCOM2_PALETTES, False)
                    Log_hinzufügen(Aktuelle_Datei, "Try to set palette to 'XCOM2-PALETTE' --> SUCCESSFUL", True)

                    selected_palette = "XCOM2"

                    Return True
                Catch ex As Exception
                    Log_hinzufügen(Aktuelle_Datei, "Try to set palette to 'XCOM2-PALETTE' --> FAILED", True)
                    showagain.Label2.Text = "Unaible to copy the file 'palette.dat' to the directory '" & pfad_palette & "'."
                    showagain.Text = "Unaible to copy palette.dat"
                    showagain.ShowDialog()

                    selected_palette = String.Empty
                    Return False
                End Try

            Case Else
                MessageBox.Show("Case Else in palette_aktualisieren", "WTF", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Log_hinzufügen(Aktuelle_Datei, "Try to set palette --> FAILED --> Case Else: Version='" & version.ToLower & "'", True)

                selected_palette = String.Empty
                Return False
        End Select

    End Function

#End Region

#Region "Dateinamen erweitern"

    ''' <summary>
    ''' Returns the upper-cased item text wrapped as "(PALETTE …)", or an empty string after an
    ''' error box when no case applies. durchgang only matters in "multiple" and "folder" mode with
    ''' index 0, 1 or 2.
    ''' </summary>
    Private Function Alternative_fname_erstellen(durchgang As Integer, action As String) As String

        Dim palette_name As String = String.Empty

        Select Case action.ToLower


            Case "single"
                ' Single mode ignores durchgang and always uses the current selection of
                ' ComboBox_naming_single.
                palette_name = "(PALETTE " & ComboBox_naming_single.SelectedItem.ToString.ToUpper & ")"


            Case "multiple"

                ' The entry at index 0, 1 or 2 picks a multi-pass run, where durchgang (1-based)
                ' chooses the name. Index 0 maps passes 1..9 to items 3..11, index 1 maps passes
                ' 1..5 to items 3..7, and index 2 maps passes 1..4 to items 8..11, the palettes
                ' Set_palette converts with. For example, index 2 on pass 3 gives item 10. Indices
                ' 3..11 use the selected entry on every pass.
                Select Case ComboBox_naming_multiple.SelectedIndex
                    Case 0
                        ' Subtracting 1 turns the 1-based pass into 0..8, which means passes 1..9
                        ' are accepted. For example, pass 1 reads item 3 and pass 9 reads item 11.
                        Select Case durchgang - 1
                            Case 0, 1, 2, 3, 4, 5, 6, 7, 8

                                palette_name = "(PALETTE " & ComboBox_naming_multiple.Items.Item(2 + durchgang).ToString.ToUpper & ")"

                            Case Else
                                MessageBox.Show("Alternativer Dateiname - Case Else (1)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Select
                    Case 1
                        Select Case durchgang - 1
                            Case 0, 1, 2, 3, 4
                                palette_name = "(PALETTE " & ComboBox_naming_multiple.Items.Item(2 + durchgang).ToString.ToUpper & ")"
                            Case Else
                                MessageBox.Show("Alternativer Dateiname - Case Else (2)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Select
                    Case 2

                        Select Case durchgang - 1
                            Case 0, 1, 2, 3

                                ' The offset here is 7 rather than 2, so pass 1 reads item 8 and
                                ' pass 4 reads item 11.
                                palette_name = "(PALETTE " & ComboBox_naming_multiple.Items.Item(7 + durchgang).ToString.ToUpper & ")"
                            Case Else
                                MessageBox.Show("Alternativer Dateiname - Case Else (3)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Select


                    ' Any SelectedIndex from 3 through 13 returns the selected item's own text,
                    ' whatever the pass. Index -1, meaning nothing is selected, falls to Case
                    ' Else.
                    Case 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13

                        palette_name = "(PALETTE " & ComboBox_naming_multiple.SelectedItem.ToString.ToUpper & ")"

                    Case Else
                        MessageBox.Show("Alternativer Dateiname - Case Else (4)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select

            Case "folder"

                ' Folder mode repeats the multiple-mode mapping case for case with
                ' ComboBox_naming_folder. A change to one mapping needs the same change in the
                ' other to keep generated names consistent.
                Select Case ComboBox_naming_folder.SelectedIndex

                    Case 0
                        Select Case durchgang - 1
                            Case 0, 1, 2, 3, 4, 5, 6, 7, 8

                                palette_name = "(PALETTE " & ComboBox_naming_folder.Items.Item(2 + durchgang).ToString.ToUpper & ")"

                            Case Else
                                MessageBox.Show("Alternativer Dateiname - Case Else (5)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Select
                    Case 1
                        Select Case durchgang - 1
                            Case 0, 1, 2, 3, 4
                                palette_name = "(PALETTE " & ComboBox_naming_folder.Items.Item(2 + durchgang).ToString.ToUpper & ")"
                            Case Else
                                MessageBox.Show("Alternativer Dateiname - Case Else (6)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Select
                    Case 2

                        Select Case durchgang - 1
                            Case 0, 1, 2, 3

                                palette_name = "(PALETTE " & ComboBox_naming_folder.Items.Item(7 + durchgang).ToString.ToUpper & ")"
                            Case Else
                                MessageBox.Show("Alternativer Dateiname - Case Else (7)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        End Select

                    Case 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13
                        palette_name = "(PALETTE " & ComboBox_naming_folder.SelectedItem.ToString.ToUpper & ")"
                    Case Else

                        MessageBox.Show("Alternativer Dateiname - Case Else (8)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select

            Case Else
                MessageBox.Show("Alternativer Dateiname - Case Else (10)", "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Select


        ' Stays empty when any Case Else was hit, so the caller gets no palette suffix in that
        ' case.
        Return palette_name

    End Function

#End Region

#Region "BacktoGame-Converter"


    ''' <summary>
    ''' Moves converter output from beside the source file into pfad_bilder_ordner by copying and
    ''' then deleting the original. File mode handles one file, and Folder mode handles the
    ''' .pck/.tab pair that shares the source's base name.
    ''' </summary>
    Private Sub KopierenNachConvertBacktoGame(Dateiname As String)

        Check_output_path_bilder_ordner()

        Dim img_ziel As String

        Dim datei_quelle_pck As String = ""
        Dim datei_quelle_tab As String = ""

        Dim dateiline_ok As Boolean
        Dim tabline_ok As Boolean
        Dim pckline_ok As Boolean

        Select Case File_or_Folder

            Case "File"

                ' The source extension is dropped and BacktoGameConverterExtension is appended.
                ' For example, C:\out\abc.gif becomes C:\out\abc followed by that extension.
                img_ziel = IO.Path.Combine(IO.Path.GetDirectoryName(Dateiname), IO.Path.GetFileNameWithoutExtension(Dateiname))
                img_ziel &= BacktoGameConverterExtension

                If My.Computer.FileSystem.FileExists(img_ziel) Then
                    ' If the output folder is the file's own directory, copying onto itself and
                    ' then deleting would remove the only copy, so the method exits. The paths are
                    ' compared as plain strings, so paths that differ only in letter case count as
                    ' different.
                    If IO.Path.Combine(pfad_bilder_ordner, IO.Path.GetFileName(img_ziel)) = IO.Path.Combine(IO.Path.GetDirectoryName(img_ziel), IO.Path.GetFileName(img_ziel)) Then
                        Exit Sub
                    End If
                    ' The delete runs only after a successful copy, so a failed copy leaves the
                    ' original in place.
                    dateiline_ok = False

                    Try
                        Log_hinzufügen(Dateiname, "Try to copy file '" & img_ziel & "' to '" & pfad_bilder_ordner & "' --> ", False)
                        My.Computer.FileSystem.CopyFile(img_ziel, IO.Path.Combine(pfad_bilder_ordner, IO.Path.GetFileName(img_ziel)), True)
                        dateiline_ok = True
                        Log_hinzufügen(Dateiname, "SUCCESSFUL", True)
                    Catch ex As Exception
                        Log_hinzufügen(Dateiname, "FAILED", True)
                    End Try

                    If dateiline_ok Then
                        Try
                            Log_hinzufügen(Dateiname, "Try to delete file '" & img_ziel & "' --> ", False)
                            My.Computer.FileSystem.DeleteFile(img_ziel)
                            Log_hinzufügen(Dateiname, "SUCCESSFUL", True)
                        Catch ex As Exception
                            Log_hinzufügen(Dateiname, "FAILED", True)
                        End Try
                    End If
                Else

                    ' A missing output file is only logged; nothing is thrown and nothing is
                    ' moved.
                    Log_hinzufügen(Dateiname, "HMMMM, can't find the file??? - WTF", True)

                End If

            Case "Folder"

                ' Both names come from the source's directory and base name, e.g. C:\out\abc.gif
                ' gives C:\out\abc.pck and C:\out\abc.tab.
                datei_quelle_pck = IO.Path.Combine(IO.Path.GetDirectoryName(Dateiname), IO.Path.GetFileNameWithoutExtension(Dateiname)) & ".pck"
                datei_quelle_tab = IO.Path.Combine(IO.Path.GetDirectoryName(Dateiname), IO.Path.GetFileNameWithoutExtension(Dateiname)) & ".tab"

                ' Nothing is moved unless both files of the pair exist.
                If My.Computer.FileSystem.FileExists(datei_quelle_pck) And My.Computer.FileSystem.FileExists(datei_quelle_tab) Then

                    ' The method exits only when both files already sit in the output folder.
                    ' Because both share a directory, the two tests are true or false together.
                    If IO.Path.Combine(pfad_bilder_ordner, IO.Path.GetFileName(datei_quelle_pck)) = IO.Path.Combine(IO.Path.GetDirectoryName(datei_quelle_pck), IO.Path.GetFileName(datei_quelle_pck)) And IO.Path.Combine(pfad_bilder_ordner, IO.Path.GetFileName(datei_quelle_tab)) = IO.Path.Combine(IO.Path.GetDirectoryName(datei_quelle_tab), IO.Path.GetFileName(datei_quelle_tab)) Then
                        Exit Sub
                    End If

                    ' The two copies are tried independently. Each file is deleted only if its own
                    ' copy succeeded, so a partial failure can leave one file moved and the other
                    ' still at the source.
                    pckline_ok = False
                    tabline_ok = False

                    Try
                        Log_hinzufügen(Dateiname, "Try to copy file '" & datei_quelle_pck & "' to '" & pfad_bilder_ordner & "' --> ", False)
                        My.Computer.FileSystem.CopyFile(datei_quelle_pck, IO.Path.Combine(pfad_bilder_ordner, IO.Path.GetFileName(datei_quelle_pck)), True)
                        pckline_ok = True
                        Log_hinzufügen(Dateiname, "SUCCESSFUL", True)
                    Catch ex As Exception
                        Log_hinzufügen(Dateiname, "FAILED", True)
                    End Try

                    Try
                        Log_hinzufügen(Dateiname, "Try to copy file '" & datei_quelle_tab & "' to '" & pfad_bilder_ordner & "' --> ", False)
                        My.Computer.FileSystem.CopyFile(datei_quelle_tab, IO.Path.Combine(pfad_bilder_ordner, IO.Path.GetFileName(datei_quelle_tab)), True)
                        tabline_ok = True
                        Log_hinzufügen(Dateiname, "SUCCESSFUL", True)
                    Catch ex As Exception
                        Log_hinzufügen(Dateiname, "FAILED", True)
                    End Try

                    ' The deletes run only after both copies have been attempted, so a failed .tab
                    ' copy cannot stop the .pck copy, and neither can a failed .pck copy stop the
                    ' .tab copy.
                    If pckline_ok Then
                        Try
                            Log_hinzufügen(Dateiname, "Try to delete file '" & datei_quelle_pck & "' --> ", False)
                            My.Computer.FileSystem.DeleteFile(datei_quelle_pck)
                            Log_hinzufügen(Dateiname, "SUCCESSFUL", True)
                        Catch ex As Exception
                            Log_hinzufügen(Dateiname, "FAILED", True)
                        End Try
                    End If

                    If tabline_ok Then

                        Try
                            Log_hinzufügen(Dateiname, "Try to delete file '" & datei_quelle_tab & "' --> ", False)
                            My.Computer.FileSystem.DeleteFile(datei_quelle_tab)
                            Log_hinzufügen(Dateiname, "SUCCESSFUL", True)
                        Catch ex As Exception
                            Log_hinzufügen(Dateiname, "FAILED", True)
                        End Try
                    End If
                Else

                    Log_hinzufügen(Dateiname, "HMMMM, can't find the file??? - WTF", True)

                End If

        End Select

    End Sub

#End Region

End Class
