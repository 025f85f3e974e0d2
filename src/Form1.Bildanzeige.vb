' Places the result of one conversion in the image output folder and previews it in the separate
' Bild window. The result is either a folder of GIFs or a single .gif. This part of the form also
' wires up the menu entries, naming options and folder buttons that start conversions.
' Einzelbild_anzeigen decides from the forced converter and the file name which result to expect,
' clears or renames any collision at the target, moves the result there and loads a copy into
' Bild's picture boxes. Most entry points check the shared form_gesperrt flag, call Start and
' clear the flag once Start returns. Bild_ankern keeps the preview window docked to this form's
' right edge after each preview and each move of the form.
Imports System.IO

Partial Public Class Form1
    Inherits System.Windows.Forms.Form

#Region "IMAGE FUNCTIONS"
    ''' <summary>
    ''' Dateiname is the converted source file. alternative_name is appended after a space when the
    ''' naming option for action ("single", "multiple" or "folder") is on. ZielFileFolder ends up
    ''' "ordner" for a folder result; any other value, including empty, selects the single-file
    ''' branch further down. The method ends by showing and anchoring Bild, also on its early error
    ''' exits.
    ''' </summary>
    Private Sub Einzelbild_anzeigen(ByVal Dateiname As String, ByVal alternative_name As String, ByVal action As String)
        ' The large picture box is the default; the small one is chosen only for a loaded GIF
        ' under 50 px in both directions.
        Bild.PictureBox1.Visible = True
        Bild.PictureBox2.Visible = False

        Check_output_path_bilder_ordner()

        '===SPECIAL FILES
        Dim TempFileFolder As String = String.Empty
        Dim ZielFileFolder As String = String.Empty

        ' All three language files map to the same lang1 entry under SpecialFileFolder.
        If Path.GetFileName(Dateiname).ToLower = "lang2.dat" Or Path.GetFileName(Dateiname).ToLower = "lang3.dat" Or Path.GetFileName(Dateiname).ToLower = "lang1.dat" Then  'bei der lang1-Datei entsteht die Datei 'lang1' im Order, der der Dateiname zugewiesen wird.
            TempFileFolder = Path.Combine(SpecialFileFolder, "lang1")
        Else
            ' Otherwise the temp path is the source path without its extension, e.g.
            ' C:\x\MAN_3.pck gives C:\x\MAN_3; the file branch later appends ".gif" to it.
            TempFileFolder = Path.Combine(Path.GetDirectoryName(Dateiname), Path.GetFileNameWithoutExtension(Dateiname)) 'wenn es ein gif nach GIMP entsteht: entweder ein Ordner mit mehreren Einzelbildern oder eine gif-Datei mit allen Einzelbildern
        End If
        '============

        Dim ZielFileName As String = String.Empty ' 'kann am Ende ein gif oder ein Ordner voller gifs sein

        ' Select Case compares with VB string equality, where Nothing and "" are equal, so an
        ' empty converter also lands in Case Nothing. There only .pck gives a folder result; every
        ' other extension leaves ZielFileFolder empty and takes the single-file branch.
        Select Case erzwungener_converter
            Case Nothing
                If Path.GetExtension(Dateiname).ToLower = ".pck" Then
                    ZielFileFolder = "ordner"
                End If
            ' Both forced converters pick the temp location by file name: known archive names go
            ' to fixed places, and anything else falls back to a single-file result.
            Case "misc", "loftemps" 'bei unbekannten Extensions wird die Datei entpackt und die Ordnung ist well known
                Select Case Path.GetFileName(Dateiname.ToLower)
                    ' Each of these eight archives gets its own temp folder, named after the file,
                    ' under SpecialFileFolder.
                    Case "interwin.dat", "smallset.dat", "biglets.dat", "scang.dat", "texture.dat", "detblob.dat", "medibits.dat", "spicons.dat"
                        'entsteht immer ein Ordner voller GIFs -> immer das richtige per Dateinamen ansteuern und die GIFs direkt zum Ordner kopieren
                        ZielFileFolder = "ordner"
                        TempFileFolder = Path.Combine(SpecialFileFolder, Path.GetFileNameWithoutExtension(Dateiname))
                    Case "loftemps.dat"
                        'entsteht immer eine Datei voller GIFs -> immer das richtige per Dateinamen ansteuern und die Datei direkt zum Ordner kopieren
                        ZielFileFolder = "ordner"
                        ' loftemps.dat uses its own fixed output path instead of a name derived
                        ' from the source.
                        TempFileFolder = Pfad_SpecialFiles_ausgabe_loftemps
                    Case "lang1.dat", "lang2.dat", "lang3.dat"
                        'entstehen immer ein Ordner voller GIFs -> immer das richtige per Dateinamen ansteuern und die GIFs direkt mit Unterordner zum Ordner kopieren
                        TempFileFolder = Path.Combine(SpecialFileFolder, "lang1")
                        ZielFileFolder = "datei" 'kann auch ein Ordner sein
                    ' Here the temp path is the full source name with its extension, so the file
                    ' branch looks for e.g. foo.bin.gif next to foo.bin.
                    Case Else
                        ZielFileFolder = "datei" 'kann auch ein Ordner sein
                        TempFileFolder = Dateiname
                End Select
            Case Else 'ansonsten, wenn eine pixelgenaue Transparent-Farbe in der Palette vorhanden ist, ist es ein Bild
                ZielFileFolder = "datei" 'kann auch ein Ordner sein
        End Select

        ' For a folder result the name is the source name without extension, plus " " and
        ' alternative_name when the option for this action is on. An action other than the three
        ' listed leaves the name empty, so the target becomes pfad_bilder_ordner itself.
        If ZielFileFolder = "ordner" Then
            Select Case action.ToLower
                Case "single"
                    If alternative_naming_single = False Then
                        ZielFileName = Path.GetFileNameWithoutExtension(Dateiname)
                    Else
                        ZielFileName = Path.GetFileNameWithoutExtension(Dateiname) & " " & alternative_name
                    End If
                Case "multiple"
                    If alternative_naming_multiple = False Then
                        ZielFileName = Path.GetFileNameWithoutExtension(Dateiname)
                    Else
                        ZielFileName = Path.GetFileNameWithoutExtension(Dateiname) & " " & alternative_name
                    End If
                Case "folder"
                    If alternative_naming_folder = False Then
                        ZielFileName = Path.GetFileNameWithoutExtension(Dateiname)
                    Else
                        ZielFileName = Path.GetFileNameWithoutExtension(Dateiname) & " " & alternative_name
                    End If
            End Select

            ZielFileName = Path.Combine(pfad_bilder_ordner, ZielFileName)
            ' A file in the output folder itself is decompressed right at its target, which is
            ' then neither removed nor moved.
            Dim schon_am_ziel As Boolean = Path.GetFullPath(TempFileFolder).ToLower = Path.GetFullPath(ZielFileName).ToLower

            ' An earlier result with the same name is removed with all its contents so the move
            ' below has a free target.
            If Directory.Exists(ZielFileName) And Not schon_am_ziel Then
                Try
                    My.Computer.FileSystem.DeleteDirectory(ZielFileName, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Log_hinzufügen(Dateiname, "Try to delete directory '" & ZielFileName & "' --> SUCCESSFUL", True)
                Catch ex As Exception
                    Log_hinzufügen(Dateiname, "Try to delete directory '" & ZielFileName & "' --> FAILED --> generate a new directoryname!", True)
                    Dim count As Integer = 0
                    ' Each round appends "(count)" to the current name, so suffixes pile up: MAN_3
                    ' becomes MAN_3(1), then MAN_3(1)(2), until a free name is found.
                    Do Until Not Directory.Exists(ZielFileName)
                        count += 1
                        ZielFileName = Path.Combine(Path.GetDirectoryName(ZielFileName), Path.GetFileNameWithoutExtension(ZielFileName) & "(" & count & ")")
                    Loop
                End Try
            End If

            ' A missing temp folder means no folder was produced; that case shows the error
            ' further down and returns early.
            If Directory.Exists(TempFileFolder) Then
                Try
                    ' When the result already sits at the target, nothing is moved but the success
                    ' is still logged.
                    If Not schon_am_ziel Then My.Computer.FileSystem.MoveDirectory(TempFileFolder, ZielFileName)
                    Log_hinzufügen(Dateiname, "Try to move directory '" & TempFileFolder & "' to '" & ZielFileName & "' --> SUCCESSFUL", True)
                Catch ex As Exception
                    MessageBox.Show("Couldn't move diretory '" & TempFileFolder & "' to ' " & ZielFileName & "'", "WTF", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    Log_hinzufügen(Dateiname, "Try to move directory '" & TempFileFolder & "' to '" & ZielFileName & "' --> FAILED", True)
                    ' The GIFs stay in the temp folder, so that folder is named and previewed.
                    ZielFileName = TempFileFolder
                End Try

                ' These placeholders stay visible when the folder holds no GIF, together with the
                ' "decompressed to" text set next.
                Bild.PictureBox1.BackgroundImage = My.Resources.no_image
                Bild.PictureBox2.BackgroundImage = My.Resources.no_image

                Select Case Path.GetExtension(Dateiname).ToLower
                    Case ".dat"
                        Bild.Label2.Text = "The 'DAT' - archive is decompressed to:"
                    Case ".pck"
                        Bild.Label2.Text = "The 'PCK' - archive is decompressed to:"
                    Case Else
                        MessageBox.Show("Case Else (1) in einzelbild_anzeigen", "WTF", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select
                Bild.Label2.Text &= vbNewLine & vbNewLine & ZielFileName
                Bild.Label2.Visible = True
                Bild.zentrieren()

                Dim einzelbild As String
                Dim gif_counter As Integer = 0
                Dim alle_eizelbilder_als_Array() As String

                ' The listing reads the final location after the move, or the temp folder when the
                ' move failed.
                alle_eizelbilder_als_Array = Directory.GetFiles(ZielFileName)
                ' Only .gif files count. gif_counter numbers the previews in the label, e.g. the
                ' third GIF found reads "Preview of the 3 file".
                For Each einzelbild In alle_eizelbilder_als_Array
                    If Path.GetExtension(einzelbild).ToLower = ".gif" Then
                        gif_counter += 1
                        Dim y1, x1 As Integer
                        If File.Exists(einzelbild) Then
                            Dim STREAM As New System.IO.FileStream(einzelbild, IO.FileMode.Open)
                            Dim bild1 As New System.Drawing.Bitmap(STREAM)
                            y1 = bild1.Height
                            x1 = bild1.Width

                            ' Copies of the loaded GIF, so they don't need the stream once it is closed.
                            Bild.PictureBox1.BackgroundImage = New System.Drawing.Bitmap(bild1)
                            Bild.PictureBox2.BackgroundImage = New System.Drawing.Bitmap(bild1)
                            ' Both width and height must be under 50: a 32x40 GIF goes to the
                            ' small box, a 32x60 one stays in the large box.
                            If y1 < 50 And x1 < 50 Then
                                Bild.PictureBox1.Visible = False
                                Bild.PictureBox2.Visible = True
                            Else
                                Bild.PictureBox1.Visible = True
                                Bild.PictureBox2.Visible = False
                            End If
                            ' Releasing the bitmap and stream frees the GIF file again, which the
                            ' delete and move steps of a later run need.
                            bild1.Dispose()
                            STREAM.Close()

                            Select Case Path.GetExtension(Dateiname).ToLower
                                Case ".dat"
                                    Bild.Label2.Text = "Preview of the " & gif_counter & " file in the 'DAT' - archive, that is decompressed to:"
                                Case ".pck"
                                    Bild.Label2.Text = "Preview of the " & gif_counter & " file in the 'PCK' - archive, that is decompressed to:"
                                Case Else
                                    MessageBox.Show("Case Else (1) in einzelbild_anzeigen", "WTF", MessageBoxButtons.OK, MessageBoxIcon.Error)
                            End Select
                            Bild.Label2.Text &= vbNewLine & vbNewLine & einzelbild
                            Bild.Label2.Visible = True
                            Bild.zentrieren()
                        End If
                        ' Shownext decides how many GIFs are previewed: when set, each further GIF
                        ' needs a Yes; when not set, only the first GIF found is shown.
                        If Shownext = True Then
                            If MessageBox.Show("Show next preview?", "Show next preview", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then
                                Exit For
                            End If
                        Else
                            Exit For
                        End If
                    End If
                Next
            Else
                ' Without a temp folder, Bild shows the error icon and the temp path, and the
                ' method returns after anchoring.
                MessageBox.Show("No directory created?! " & vbNewLine & vbNewLine & "File: " & Path.GetFileName(Dateiname), "WTF", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Bild.PictureBox1.Visible = True
                Bild.PictureBox2.Visible = False
                Bild.Label2.Text = "An error occurs..." & vbNewLine & vbNewLine & TempFileFolder
                Bild.Label2.Visible = True
                Bild.PictureBox1.BackgroundImage = My.Resources.x_icon1
                Bild.zentrieren()
                Bild.Show()
                Bild_ankern()
                Exit Sub
            End If
        Else
            ' The previous preview image is disposed and cleared before a new one is assigned,
            ' releasing its resources; a run that makes no GIF leaves no disposed image behind.
            If Not Bild.PictureBox1.BackgroundImage Is Nothing Then Bild.PictureBox1.BackgroundImage.Dispose()
            Bild.PictureBox1.BackgroundImage = Nothing

            ' The single-file result is the temp path plus ".gif", e.g. C:\x\MAN_3 becomes
            ' C:\x\MAN_3.gif.
            TempFileFolder &= ".gif"

            ' Same naming rule as the folder branch, with ".gif" added: MAN_3 with
            ' alternative_name ALT gives "MAN_3 ALT.gif".
            Select Case action.ToLower
                Case "single"
                    If alternative_naming_single = False Then
                        ZielFileName = Path.GetFileNameWithoutExtension(Dateiname) & ".gif"
                    Else
                        ZielFileName = Path.GetFileNameWithoutExtension(Dateiname) & " " & alternative_name & ".gif"
                    End If
                Case "multiple"
                    If alternative_naming_multiple = False Then
                        ZielFileName = Path.GetFileNameWithoutExtension(Dateiname) & ".gif"
                    Else
                        ZielFileName = Path.GetFileNameWithoutExtension(Dateiname) & " " & alternative_name & ".gif"
                    End If
                Case "folder"
                    If alternative_naming_folder = False Then
                        ZielFileName = Path.GetFileNameWithoutExtension(Dateiname) & ".gif"
                    Else
                        ZielFileName = Path.GetFileNameWithoutExtension(Dateiname) & " " & alternative_name & ".gif"
                    End If
            End Select

            ZielFileName = Path.Combine(pfad_bilder_ordner, ZielFileName)

            ' Bild's list holds each target path once. The entry is added before the collision
            ' handling below, so it holds the planned name even when a numbered name is used
            ' later.
            If Bild.ComboBox1.Items.Contains(ZielFileName) = False Then
                Bild.ComboBox1.Items.Add(ZielFileName)
            End If

            Bild.ComboBox1.SelectedItem = ZielFileName

            ' A GIF made in the output folder itself is already at its target; it is neither
            ' deleted nor moved.
            Dim schon_am_ziel As Boolean = Path.GetFullPath(TempFileFolder).ToLower = Path.GetFullPath(ZielFileName).ToLower

            If File.Exists(ZielFileName) And Not schon_am_ziel Then
                Try
                    My.Computer.FileSystem.DeleteFile(ZielFileName)
                    Log_hinzufügen(Dateiname, "Try to delete existing file '" & ZielFileName & "' --> SUCCESSFUL", True)
                Catch ex As Exception
                    Log_hinzufügen(Dateiname, "Try to delete existing file '" & ZielFileName & "' --> FAILED - generate a new filename!", True)
                    Dim count As Integer = 0
                    ' GetFileNameWithoutExtension strips ".gif" each round, so MAN_3.gif becomes
                    ' MAN_3(1).gif, then MAN_3(1)(2).gif.
                    Do Until Not File.Exists(ZielFileName)
                        count += 1
                        ZielFileName = Path.Combine(Path.GetDirectoryName(ZielFileName), Path.GetFileNameWithoutExtension(ZielFileName) & "(" & count & ").gif")
                    Loop
                End Try
            End If

            Try
                ' A failed move is only logged and reported; the code goes on to preview whatever
                ' is at ZielFileName.
                If File.Exists(TempFileFolder) Then
                    Try
                        If Not schon_am_ziel Then My.Computer.FileSystem.MoveFile(TempFileFolder, ZielFileName)
                        Log_hinzufügen(Dateiname, "Try to move file '" & TempFileFolder & "' to '" & ZielFileName & "' --> SUCCESSFUL", True)
                    Catch ex As Exception
                        Log_hinzufügen(Dateiname, "Try to move file '" & TempFileFolder & "' to '" & ZielFileName & "' --> FAILED", True)
                        MessageBox.Show("Can't move file '" & TempFileFolder & "' to '" & ZielFileName & "'", "Can't move file", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    End Try
                Else
                    ' A .pck converted without a forced converter must produce a GIF, so a missing
                    ' one is an error; this test is also true when the converter is Nothing. Other
                    ' inputs without a GIF go on and preview ZielFileName only if it exists.
                    If erzwungener_converter = "" And Path.GetExtension(Dateiname).ToLower = ".pck" Then
                        MessageBox.Show("No image created?! ", "WTF", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Bild.PictureBox1.BackgroundImage = My.Resources.x_icon1
                        Bild.zentrieren()
                        Bild.Show()
                        Bild_ankern()
                        Exit Sub
                    End If
                End If
            Catch ex As Exception
                ' Any other exception in the move step ends the method, with the error text and
                ' the temp path shown in Bild.
                MessageBox.Show("WTF" & ZielFileName & vbNewLine & ex.Message, "WTF", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Bild.PictureBox1.BackgroundImage = Nothing
                Bild.Label2.Text = "An error occurs..." & vbNewLine & vbNewLine & TempFileFolder
                Bild.Label2.Visible = True
                Bild.Show()
                Bild.zentrieren()
                Bild_ankern()
                Exit Sub
            End Try

            Try 'ein Einzelbild zur Bildverwaltung anzeigen
                ' When the target is missing no image is set, so PictureBox1 stays empty from the
                ' clearing above.
                If File.Exists(ZielFileName) Then
                    ' The Using block closes both the file and the loaded bitmap, and only the
                    ' copy lives on in PictureBox1, so the GIF stays free to be deleted or
                    ' replaced on the next run.
                    Using STREAM2 As New System.IO.FileStream(ZielFileName, IO.FileMode.Open), geladen As New System.Drawing.Bitmap(STREAM2)
                        Bild.PictureBox1.BackgroundImage = New System.Drawing.Bitmap(geladen)
                    End Using
                    Bild.Label2.Text = ZielFileName
                    Bild.Label2.Visible = True
                    Bild.zentrieren()
                End If
            Catch ex As Exception
                Dim Dateigroesse As New FileInfo(ZielFileName)
                ' A zero-length target gets the hint about a wrong extension; any other load
                ' failure gets the generic text.
                If Dateigroesse.Length = 0 Then
                    Bild.Label2.Text = "An error occurs, maybe the extension of the file is wrong!"
                Else
                    Bild.Label2.Text = "An error occurs..."

                End If
                Bild.PictureBox1.BackgroundImage = My.Resources.x_icon1
                Bild.Label2.Text &= vbNewLine & vbNewLine & ZielFileName
                Bild.Label2.Visible = True
                Bild.zentrieren()
                Bild.Show()
                Bild_ankern()
            End Try
        End If

        ' Both branches end normally here: the preview window is shown and docked.
        Bild.Show()
        Bild_ankern()
    End Sub
#End Region

#Region "STARTER"

    ''' <summary>
    ''' Moving the main form re-docks the preview window so it follows.
    ''' </summary>
    Private Sub Form1_LocationChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.LocationChanged
        Bild_ankern()
    End Sub
    ''' <summary>
    ''' Docks Bild at the right edge of this form with 13 px of overlap and the same top edge. For
    ''' example, a form whose right edge is at 800 puts Bild's left edge at 787. BringToFront keeps
    ''' Bild above this form.
    ''' </summary>
    Public Sub Bild_ankern()
        Bild.BringToFront()
        Bild.Left = Me.Right - 13
        Bild.Top = Me.Top
    End Sub

    Private Sub AboutXCOMIMAGEXTRACTORToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutXCOMIMAGEXTRACTORToolStripMenuItem.Click
        Programminfo.ShowDialog()
    End Sub

    Private Sub BombBlokesXComToolkitToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles BombBlokesXComToolkitToolStripMenuItem.Click
        INFO.ShowDialog()
    End Sub


    ''' <summary>
    ''' form_gesperrt is the shared busy flag. It is cleared after Start returns so the next action
    ''' is accepted, whatever Start did with it.
    ''' </summary>
    Private Sub OpenFilesToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFilesToolStripMenuItem.Click
        If form_gesperrt = True Then
            MessageBox.Show("Please wait until the current operation has finished!", "Working! - Please wait...", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Start("multiple", True)
            form_gesperrt = False
        End If
    End Sub
    ''' <summary>
    ''' Same busy guard as the entry for several files, here with the "single" action.
    ''' </summary>
    Private Sub OpenFileToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OpenFileToolStripMenuItem1.Click
        If form_gesperrt = True Then
            MessageBox.Show("Please wait until the current operation has finished!", "Working! - Please wait...", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Start("single", True)
            form_gesperrt = False
        End If
    End Sub

#End Region

#Region "TAB1 - EXTRACT ImageUnit"

#Region "LABLES"
    ''' <summary>
    ''' formload suppresses these reactions while the controls are being initialised. A naming
    ''' change converts again only once a single image is loaded. The checkbox is first copied into
    ''' alternative_naming_single so the rerun uses the new name, and no confirmation is asked.
    ''' </summary>
    Private Sub ComboBox_naming_single_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_naming_single.SelectedIndexChanged
        If formload = True Then Exit Sub
        Label_naming("single")

        If Einzelbild_geladen = False Then Exit Sub
        If Check_form_gesperrt() = True Then Exit Sub

        alternative_naming_single = CheckBox_naming_single.Checked
        Start("single", False)
        form_gesperrt = False
    End Sub
    ''' <summary>
    ''' Same path as the combo box handler, so ticking or unticking the box reconverts the loaded
    ''' image right away.
    ''' </summary>
    Private Sub CheckBox_naming_single_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_naming_single.CheckedChanged
        If formload = True Then Exit Sub
        Label_naming("single")

        If Einzelbild_geladen = False Then Exit Sub
        If Check_form_gesperrt() = True Then Exit Sub

        alternative_naming_single = CheckBox_naming_single.Checked
        Start("single", False)
        form_gesperrt = False
    End Sub

    ''' <summary>
    ''' Unlike the single handlers, the multiple ones ask for confirmation before converting again.
    ''' </summary>
    Private Sub ComboBox_naming_multiple_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_naming_multiple.SelectedIndexChanged
        If formload = True Then Exit Sub
        ' The box state is captured before Label_naming runs, because Label_naming can tick the
        ' box itself.
        Dim angehakt As Boolean = CheckBox_naming_multiple.Checked
        Label_naming("multiple")
        ' When Label_naming ticks the box, its CheckedChanged handler has already asked and converted.
        If CheckBox_naming_multiple.Checked <> angehakt Then Exit Sub

        If multibild_geladen = False Then Exit Sub
        If Check_form_gesperrt() = True Then Exit Sub

        If MessageBox.Show("Apply the changes and start to convert", "Apply changes", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Start("multiple", False)
        form_gesperrt = False
    End Sub
    ''' <summary>
    ''' Also reached when Label_naming ticks the box from the combo box handler; this handler then
    ''' does the asking and the conversion.
    ''' </summary>
    Private Sub CheckBox_naming_multiple_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_naming_multiple.CheckedChanged
        If formload = True Then Exit Sub
        Label_naming("multiple")

        If multibild_geladen = False Then Exit Sub
        If Check_form_gesperrt() = True Then Exit Sub

        If MessageBox.Show("Apply the changes and start to convert", "Apply changes", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub

        Start("multiple", False)
        form_gesperrt = False
    End Sub

    ''' <summary>
    ''' Folder naming changes only update the example text; the conversion starts from the start
    ''' button. Check_form_gesperrt here only shows the wait message.
    ''' </summary>
    Private Sub ComboBox_naming_folder_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComboBox_naming_folder.SelectedIndexChanged
        If formload = True Then Exit Sub
        Label_naming("folder")

        If Check_form_gesperrt() = True Then Exit Sub
    End Sub
    Private Sub CheckBox_naming_folder_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox_naming_folder.CheckedChanged
        If formload = True Then Exit Sub
        Label_naming("folder")

        If Check_form_gesperrt() = True Then Exit Sub
    End Sub

    ''' <summary>
    ''' While form_gesperrt is set, shows the wait message and returns True so the caller can exit.
    ''' </summary>
    Private Function Check_form_gesperrt() As Boolean
        If form_gesperrt = True Then
            MessageBox.Show("Please wait until the current operation has finished!", "Working! - Please wait...", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Builds the naming example for one of the three option groups from its checkbox and its
    ''' selected palette entry. For multiple and folder, a palette index below 3 with the box
    ''' unticked forces the box on after an info message. That raises CheckedChanged, which calls
    ''' back here with the box ticked and writes the example; e.g. index 1 ends with "Example: MAN_3
    ''' (&lt;entry&gt;).gif".
    ''' </summary>
    Private Sub Label_naming(ByVal typ As String)
        Select Case typ.ToLower
            Case "single"
                If CheckBox_naming_single.Checked = True Then
                    Label_naming_single.Text = "Example: MAN_3 (" & ComboBox_naming_single.SelectedItem.ToString & ").gif"
                Else
                    Label_naming_single.Text = "Example: MAN_3.gif"
                End If
            Case "multiple"
                If CheckBox_naming_multiple.Checked = True Then
                    Label_naming_multiple.Text = "Example: MAN_3 (" & ComboBox_naming_multiple.SelectedItem.ToString & ").gif"
                Else
                    ' Palette indexes 3 and above allow plain names without the suffix.
                    If ComboBox_naming_multiple.SelectedIndex < 3 Then
                        MessageBox.Show("With the selected palette, alternative file naming is necessary!", "Alternative file naming necessary", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        CheckBox_naming_multiple.Checked = True
                    Else
                        Label_naming_multiple.Text = "Example: MAN_3.gif"
                    End If
                End If
            Case "folder"
                If CheckBox_naming_folder.Checked = True Then
                    Label_naming_folder.Text = "Example: MAN_3 (" & ComboBox_naming_folder.SelectedItem.ToString & ").gif"
                Else
                    If ComboBox_naming_folder.SelectedIndex < 3 Then
                        MessageBox.Show("With the selected palette, alternative file naming is necessary!", "Alternative file naming necessary", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        CheckBox_naming_folder.Checked = True
                    Else
                        Label_naming_folder.Text = "Example: MAN_3.gif"
                    End If
                End If
        End Select
    End Sub
#End Region

    ''' <summary>
    ''' Starts the folder conversion if nothing else is running, then clears the busy flag.
    ''' </summary>
    Private Sub Button_start_extract_folder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_start_extract_folder.Click
        If form_gesperrt = True Then
            MessageBox.Show("Please wait until the current operation has finished!", "Working! - Please wait...", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            Start("folder", False)
            form_gesperrt = False
        End If
    End Sub

    ''' <summary>
    ''' Opens the folder dialog at the current source path. Cancel keeps pfad_source unchanged; OK
    ''' stores the choice and refreshes the shown paths.
    ''' </summary>
    Private Sub Button_sourcefolder_select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button_sourcefolder_select.Click
        If form_gesperrt = True Then
            MessageBox.Show("Please wait until the current operation has finished!", "Working! - Please wait...", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        FolderBrowserDialog1.SelectedPath = pfad_source
        If FolderBrowserDialog1.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub

        pfad_source = FolderBrowserDialog1.SelectedPath

        Pfade_anzeigen()
    End Sub

#End Region


End Class
