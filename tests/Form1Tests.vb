<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

' The jobs of the program, run through Form1 as the program joins it, with the toolkit stand-in.
Public Class Form1Tests

    ' Small game files: SPK skips 256 pairs and copies 4 pixels; BDY repeats 5 128 times, then
    ' copies 1, 2, 3; SCR holds its pixels; the PCK sprite has 2 empty rows, skips 3 and sets 2.
    Private Shared ReadOnly SPK As Byte() = {&HFF, &HFF, 0, 1, &HFE, &HFF, 2, 0, 7, 8, 9, 10, &HFD, &HFF}
    Private Shared ReadOnly BDY As Byte() = {129, 5, 2, 1, 2, 3}
    Private Shared ReadOnly SCR As Byte() = Enumerable.Range(0, 640).Select(Function(i) CByte(i Mod 256)).ToArray
    Private Shared ReadOnly PCK As Byte() = {2, &HFE, 3, 9, 9, &HFF}

    ''' <summary>
    ''' Builds an all-zero index image of laenge pixels and writes each (position, index) pair into
    ''' it. For example, Bild_mit(4, 1, 7) gives {0, 7, 0, 0}. An odd count of extra arguments makes
    ''' gesetzt(i + 1) throw, and an index above 255 makes CByte throw.
    ''' </summary>
    Private Shared Function Bild_mit(laenge As Integer, ParamArray gesetzt As Integer()) As Byte()
        ' gesetzt: Paare aus Position und Index
        Dim pixel(laenge - 1) As Byte
        For i = 0 To gesetzt.Length - 1 Step 2
            pixel(gesetzt(i)) = CByte(gesetzt(i + 1))
        Next
        Return pixel
    End Function

    ' Ein Werkzeug, das zuerst viel auf seinen Fehlerkanal schreibt; nach 20 s Blockade gibt es auf.
    Private Shared Sub Fehlerflut_vor(u As Umgebung, werkzeug As String)
        Dim bat As String = Path.Combine(u.Toolkit, werkzeug & ".bat")
        ' Rewrites the tool's script so that it first sends 100000 zero bytes to its error stream.
        ' If that stream is not drained, the pipe fills and cat blocks until timeout ends it, and
        ' exit 1 then stops the script before the conversion. Only the second line of the existing
        ' script is kept, so this works for scripts whose whole job sits on that line.
        File.WriteAllText(bat, "#!/bin/sh" & vbLf & "head -c 100000 /dev/zero | timeout 20 cat >&2 || exit 1" & vbLf & File.ReadAllLines(bat)(1) & vbLf)
    End Sub

    ''' <summary>
    ''' Runs a single-file job on datei the way the single-file button does.
    ''' </summary>
    Private Shared Sub Einzeln(u As Umgebung, datei As String)
        u.Setzen("pfad_letzte_datei", datei)
        u.Aufruf("Start", "single", False)
        ' Clears the lock afterwards so that the next job in the same test starts from the state
        ' the form has after a user-run job.
        u.Setzen("form_gesperrt", False) ' wie die Klick-Handler nach Start
    End Sub

    <Fact>
    Public Sub Start_findet_Toolkit_und_legt_Ordner_an()
        ' Disposing the surroundings drops Form1 and Bild and deletes the whole temporary root,
        ' including the settings file.
        Using u As New Umgebung
            u.Starten()
            ' The settings name the folder above bb_tact, yet the field holds bb_tact itself, so
            ' Form1_Load must step into that subfolder.
            Assert.Equal(u.Toolkit, u.Feld("Pfad_bbtoolkit_ordner"))
            For Each ordner In {"GEODATA", "GEOGRAPH", "UFOGRAPH", "TERRAIN"}
                ' The game folders are created beside bb_tact, inside the bbtoolkit folder, not
                ' inside bb_tact.
                Assert.True(Directory.Exists(Path.Combine(Path.GetDirectoryName(u.Toolkit), ordner)), ordner)
            Next
            Assert.Equal(12, u.Feld("ComboBox_select_converter").Items.Count)
            Assert.Equal(u.Ausgabe, u.Feld("DataGridView_outputfolder")(0, 0).Value)
            ' Loading Form1 also leaves the preview form visible.
            Assert.True(Umgebung.Formular("Bild").Visible)

            ' Ein Prüfskript, das nach seiner Kopfzeile auf Eingabe wartet, hält den Start nicht auf.
            ' Wie das Toolkit bleibt es danach noch offen, bis das Programm es beendet.
            File.WriteAllText(Path.Combine(u.Toolkit, "spk2gif.bat"), "#!/bin/sh" & vbLf & "echo 'SPK to GIF Converter'" & vbLf & "timeout 20 head -n 1 >/dev/null" & vbLf & "exec >&- 2>&-" & vbLf & "sleep 5" & vbLf)
            ' The script waits up to 20 s for a line of input and then runs 5 s more with its
            ' streams closed. The 10 s limit therefore fails if Check_java waits for input to end
            ' or for the process to exit.
            Dim uhr As Stopwatch = Stopwatch.StartNew
            u.Aufruf("Check_java")
            Assert.True(uhr.Elapsed.TotalSeconds < 10, uhr.Elapsed.ToString)
        End Using
    End Sub

    <Fact>
    Public Sub Einstellungen_und_Tooltips_bleiben_ueber_einen_Neustart()
        Using u As New Umgebung
            u.Starten()
            Dim datei As String = u.Spieldatei("a.spk", SPK)
            u.Setzen("pfad_letzte_datei", datei)
            u.Feld("pfad_letzte_datei_multiple").Add(datei)
            ' This path is never created, so it must be missing from the list after the restart.
            u.Feld("pfad_letzte_datei_multiple").Add(Path.Combine(u.Spiel, "weg.spk"))
            u.Setzen("pfad_source", u.Spiel)
            u.Feld("CheckBox_tooltips").Checked = False
            ' Unchecking the box switches the tooltips off at once, not only at the next start.
            Assert.False(u.Feld("ToolTip1").Active)
            ' A user close writes the settings file at pfad_settings, which is the file the second
            ' start reads.
            u.Aufruf("Form1_FormClosing", Nothing, New FormClosingEventArgs(CloseReason.UserClosing, False))

            Directory.Delete(u.Spiel, True)
            Directory.CreateDirectory(u.Spiel)
            File.WriteAllBytes(datei, SPK)
            ' Neu keeps the same pfad_settings, and Starten writes a file only when none exists,
            ' so Form1_Load reads exactly what the close wrote.
            u.Neu()
            u.Starten()
            Assert.Equal(datei, u.Feld("pfad_letzte_datei"))
            ' Paths that are gone are dropped; the toolkit folder is kept as written
            Assert.Equal({datei}, u.Feld("pfad_letzte_datei_multiple").ToArray)
            Assert.Equal(u.Spiel, u.Feld("pfad_source"))
            Assert.Equal(u.Ausgabe, u.Feld("pfad_bilder_ordner"))
            Assert.Equal(u.Toolkit, u.Feld("Pfad_bbtoolkit_ordner"))
            Assert.True(u.Feld("INFO_nicht_mehr_anzeigen"))
            Assert.False(u.Feld("CheckBox_tooltips").Checked)
        End Using
    End Sub

    <Fact>
    Public Sub Protokoll_gesamt_und_je_Datei_im_Logfenster()
        Using u As New Umgebung
            u.Starten()
            ' The second argument is the log text. An entry passed with False is followed directly
            ' by the next text, as the later "zweidrei" checks show.
            u.Aufruf("Log_hinzufügen", "/a/X.spk", "eins", True)
            ' This path differs from the first only in case, so it joins the same per-file log,
            ' which keeps the first spelling "/a/X.spk".
            u.Aufruf("Log_hinzufügen", "/A/x.SPK", "zwei", False)
            u.Aufruf("Log_hinzufügen", "/a/x.spk", "drei", True)
            u.Aufruf("Log_hinzufügen", "/b.scr", "vier", True)
            ' An entry with an empty path appears neither in the file list nor in the total log.
            u.Aufruf("Log_hinzufügen", "", "nichts", True)

            Dim log As Form = Umgebung.Formular("Log")
            ' The log form is never shown, so its load handler is called by hand to fill the list
            ' and the text box.
            Umgebung.Aufruf_bei(log, "Log_Load", Nothing, EventArgs.Empty)
            Dim liste As ComboBox = u.Feld("ComboBox1", log)
            Assert.Equal({"Total log", "/a/X.spk", "/b.scr"}, liste.Items.Cast(Of String).ToArray)
            Dim gesamt As String = u.Feld("TextBox1", log).Text
            Assert.Contains("zweidrei", gesamt)
            Assert.Contains("vier", gesamt)
            Assert.DoesNotContain("nichts", gesamt)
            ' Selecting a file replaces the text with that file's log only.
            liste.SelectedIndex = 1
            Dim einzeln As String = u.Feld("TextBox1", log).Text
            Assert.Contains("eins", einzeln)
            Assert.Contains("zweidrei", einzeln)
            Assert.DoesNotContain("vier", einzeln)
            ' Drops the default Log form so that the next test gets a fresh one, because Dispose
            ' resets only Form1 and Bild.
            Umgebung.Formular("Log") = Nothing
        End Using
    End Sub

    ''' <summary>
    ''' Names pass in upper and lower case. biglets and smallset share the kind "fonts", and LANG2
    ''' maps to "lang".
    ''' </summary>
    <Theory>
    <InlineData("SPICONS.DAT", "misc", "spicons", "UFOGRAPH")>
    <InlineData("detblob.dat", "misc", "detblob", "UFOGRAPH")>
    <InlineData("medibits.dat", "misc", "medibits", "UFOGRAPH")>
    <InlineData("scang.dat", "misc", "scang", "GEODATA")>
    <InlineData("interwin.dat", "misc", "interwin", "GEODATA")>
    <InlineData("texture.dat", "misc", "texture", "GEOGRAPH")>
    <InlineData("LANG2.DAT", "misc", "lang", "GEODATA")>
    <InlineData("biglets.dat", "misc", "fonts", "GEODATA")>
    <InlineData("smallset.dat", "misc", "fonts", "GEODATA")>
    Public Sub Spezielle_dat_Datei_waehlt_Converter_und_Ordner(name As String, converter As String, art As String, ordner As String)
        Using u As New Umgebung
            u.Starten()
            ' No file is written here, so these cases are judged by name alone. The target folder
            ' lies beside bb_tact.
            Assert.True(u.Aufruf("Check_filetype", Path.Combine(u.Spiel, name)))
            Assert.Equal(converter, u.Feld("erzwungener_converter"))
            Assert.Equal(art, u.Feld("SpecialFile"))
            Assert.Equal(Path.Combine(Path.GetDirectoryName(u.Toolkit), ordner), u.Feld("SpecialFileFolder"))
        End Using
    End Sub

    <Fact>
    Public Sub Dateityp_Regeln_fuer_loftemps_tac01_pck_und_andere_dat()
        Using u As New Umgebung
            u.Starten()
            ' Each call overwrites erzwungener_converter, so every assert checks the value left by
            ' the call just before it.
            Assert.True(u.Aufruf("Check_filetype", "/x/LOFTEMPS.DAT"))
            Assert.Equal("loftemps", u.Feld("erzwungener_converter"))
            Assert.True(u.Aufruf("Check_filetype", "/x/TAC01.SCR"))
            Assert.Equal("spk", u.Feld("erzwungener_converter"))
            ' An empty converter leaves the choice to the extension. TAC01.SCR is instead forced
            ' to "spk".
            Assert.True(u.Aufruf("Check_filetype", "/x/other.scr"))
            Assert.Equal("", u.Feld("erzwungener_converter"))
            ' An unsupported .dat returns False without a dialog, because
            ' dont_ask_not_supported_dat_file is set in Neu.
            Assert.False(u.Aufruf("Check_filetype", "/x/geobord.dat"))

            Dim pck_datei As String = u.Spieldatei("u.pck", PCK)
            ' A .pck without a .tab beside it is refused unless try_extract_pck is set. With the
            ' flag set, it is read as "spk".
            Assert.False(u.Aufruf("Check_filetype", pck_datei))
            u.Setzen("try_extract_pck", True)
            Assert.True(u.Aufruf("Check_filetype", pck_datei))
            Assert.Equal("spk", u.Feld("erzwungener_converter"))
            u.Spieldatei("u.tab", {0, 0})
            ' Once u.tab exists next to it, the same file takes the ordinary pck route and the
            ' forced converter is cleared.
            Assert.True(u.Aufruf("Check_filetype", pck_datei))
            Assert.Equal("", u.Feld("erzwungener_converter"))
        End Using
    End Sub

    <Fact>
    Public Sub Einzeldatei_jedes_Formats_wird_GIF_im_Ausgabeordner()
        Using u As New Umgebung
            u.Starten()
            ' The .tab is written once before the loop so that the t.pck case finds it beside its
            ' file.
            u.Spieldatei("t.tab", {0, 0})
            Dim faelle = {
                ("t.scr", SCR, "t.gif", SCR),
                ("t.spk", SPK, "t.gif", Bild_mit(64000, 512, 7, 513, 8, 514, 9, 515, 10)),
                ("t.bdy", BDY, "t.gif", Enumerable.Repeat(CByte(5), 128).Concat({1, 2, 3}).Concat(New Byte(64000 - 132) {}).ToArray),
                ("t.pck", PCK, "t/t_000.gif", Bild_mit(1280, 67, 9, 68, 9))}
            For Each fall In faelle
                Einzeln(u, u.Spieldatei(fall.Item1, fall.Item2))
                Dim farben As Color() = Nothing
                Assert.Equal(fall.Item4, Umgebung.Gif_lesen(Path.Combine(u.Ausgabe, fall.Item3), farben))
                ' With no palette chosen, the GIF carries palette 0 of the XCOM1 palette file.
                Assert.Equal(Umgebung.Farbe(1, 0, 9).ToArgb, farben(9).ToArgb)
                Assert.False(File.Exists(Path.Combine(u.Spiel, fall.Item3)), fall.Item3)
            Next

            ' Eine Spieldatei im Ausgabeordner selbst: ihr GIF entsteht dort und bleibt.
            Einzeln(u, u.Spieldatei(Path.Combine(u.Ausgabe, "t.scr"), SCR))
            ' Path.Combine returns an absolute second argument unchanged, so this t.scr was
            ' written into Ausgabe itself. Its GIF replaces the earlier t.gif there, and the
            ' source file stays.
            Assert.Equal(SCR, Umgebung.Gif_lesen(Path.Combine(u.Ausgabe, "t.gif")))

            Fehlerflut_vor(u, "scr2gif")
            ' The old GIF is deleted first so that the check below proves a new conversion made
            ' while the error stream was flooded.
            File.Delete(Path.Combine(u.Ausgabe, "t.gif"))
            Einzeln(u, Path.Combine(u.Spiel, "t.scr"))
            Assert.Equal(SCR, Umgebung.Gif_lesen(Path.Combine(u.Ausgabe, "t.gif")))
        End Using
    End Sub

    <Fact>
    Public Sub Palette_oder_Namenswechsel_konvertiert_neu_mit_der_Palette_des_anderen_Spiels()
        Using u As New Umgebung
            u.Starten()
            Einzeln(u, u.Spieldatei("t.scr", SCR))
            ' No Start follows: checking the box and picking index 5 alone must reconvert the last
            ' file under the new name.
            u.Feld("CheckBox_naming_single").Checked = True
            u.Feld("ComboBox_naming_single").SelectedIndex = 5
            Dim farben As Color() = Nothing
            Assert.Equal(SCR, Umgebung.Gif_lesen(Path.Combine(u.Ausgabe, "t (PALETTE XCOM2 GEOSCAPE).gif"), farben))
            Assert.Equal(Umgebung.Farbe(2, 0, 200).ToArgb, farben(200).ToArgb)
            ' The chosen game's palette file is copied over GEODATA/PALETTES.dat, which the
            ' toolkit reads.
            Assert.Equal(Umgebung.Palettendatei(2), File.ReadAllBytes(Path.Combine(Path.GetDirectoryName(u.Toolkit), "GEODATA", "PALETTES.dat")))
        End Using
    End Sub

    <Theory>
    <InlineData("multiple")>
    <InlineData("folder")>
    Public Sub Alle_Paletten_jeder_Durchgang_traegt_den_Namen_seiner_Palette(aktion As String)
        Dim namen = {"XCOM1 GEOSCAPE", "XCOM1 BASE", "XCOM1 GRAPHS", "XCOM1 RESEARCH", "XCOM1 TACTICAL", "XCOM2 GEOSCAPE", "XCOM2 UNKNOWN", "XCOM2 GRAPHS", "XCOM2 TACTICAL"}
        Using u As New Umgebung
            u.Starten()
            Dim liste As ComboBox = u.Feld("ComboBox_naming_" & aktion)
            u.Feld("CheckBox_naming_" & aktion).Checked = True
            ' "Use all palettes", "... XCOM1 ...", "... XCOM2 ...": the palettes of their passes
            For Each auswahl In {(0, namen), (1, namen.Take(5).ToArray), (2, namen.Skip(5).ToArray)}
                liste.SelectedIndex = auswahl.Item1
                For durchgang = 1 To auswahl.Item2.Length
                    Assert.True(u.Aufruf("Set_palette", aktion, durchgang))
                    Dim name As String = auswahl.Item2(durchgang - 1)
                    Assert.Equal("(PALETTE " & name & ")", u.Aufruf("Alternative_fname_erstellen", durchgang, aktion))
                    ' selected_palette keeps only the first five characters, "XCOM1" or "XCOM2".
                    Assert.Equal(name.Substring(0, 5), u.Feld("selected_palette"))
                    ' XCOM2 indexes count GEOSCAPE, UNKNOWN, GRAPHS, an unused slot, then
                    ' TACTICAL. So "XCOM2 TACTICAL" expects 4 and "XCOM1 BASE" expects 1.
                    Assert.Equal(Array.IndexOf(If(name.StartsWith("XCOM1"), namen.Take(5), namen.Skip(5).Take(3).Concat({"", namen(8)})).ToArray, name), u.Feld("palette_index"))
                Next
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Mehrere_Dateien_mit_allen_XCOM2_Paletten()
        Using u As New Umgebung
            u.Starten()
            u.Feld("pfad_letzte_datei_multiple").Add(u.Spieldatei("a.scr", SCR))
            u.Feld("pfad_letzte_datei_multiple").Add(u.Spieldatei("b.spk", SPK))
            ' A single byte makes this conversion stop, so c.bdy adds no GIF and the job still
            ' goes on.
            u.Feld("pfad_letzte_datei_multiple").Add(u.Spieldatei("c.bdy", {5})) ' abgebrochen: kein GIF
            u.Feld("CheckBox_naming_multiple").Checked = True
            u.Feld("ComboBox_naming_multiple").SelectedIndex = 2
            u.Aufruf("Start", "multiple", False)
            ' The numbers are the positions in the XCOM2 file, matching the palette_index rule
            ' above, with TACTICAL at 4.
            For Each palette In {(0, "GEOSCAPE"), (1, "UNKNOWN"), (2, "GRAPHS"), (4, "TACTICAL")}
                Dim farben As Color() = Nothing
                Assert.Equal(SCR, Umgebung.Gif_lesen(Path.Combine(u.Ausgabe, "a (PALETTE XCOM2 " & palette.Item2 & ").gif"), farben))
                Assert.Equal(Umgebung.Farbe(2, palette.Item1, 100).ToArgb, farben(100).ToArgb)
                Assert.True(File.Exists(Path.Combine(u.Ausgabe, "b (PALETTE XCOM2 " & palette.Item2 & ").gif")))
            Next
            ' 8 files come from two converted files times four palettes, with nothing from c.bdy.
            Assert.Equal(8, Directory.GetFiles(u.Ausgabe).Length)
            ' Nach c.bdy hält die Vorschau kein freigegebenes Bild.
            Assert.Null(u.Feld("PictureBox1", Umgebung.Formular("Bild")).BackgroundImage)
        End Using
    End Sub

    <Fact>
    Public Sub Ordner_mit_und_ohne_Unterordner_und_Endungen()
        Using u As New Umgebung
            u.Starten()
            u.Spieldatei("a.spk", SPK)
            u.Spieldatei("unter/b.bdy", BDY)
            u.Spieldatei("c.txt", SCR)
            u.Setzen("pfad_source", u.Spiel)
            u.Aufruf("Start", "folder", False)
            ' Subfolders are searched by default, yet b.gif lands flat in Ausgabe. c.txt is
            ' skipped because of its extension.
            Assert.Equal({"a.gif", "b.gif"}, Directory.GetFiles(u.Ausgabe).Select(Function(d) Path.GetFileName(d)).OrderBy(Function(d) d).ToArray)

            Directory.Delete(u.Ausgabe, True)
            Directory.CreateDirectory(u.Ausgabe)
            u.Feld("CheckBox_include_subfolders").Checked = False
            ' This leaves only d.scr: a.spk falls to the extension filter and unter/b.bdy to the
            ' subfolder switch.
            u.Feld("CheckBox_spk").Checked = False
            u.Spieldatei("d.scr", SCR)
            u.Aufruf("Start", "folder", False)
            Assert.Equal({"d.gif"}, Directory.GetFiles(u.Ausgabe).Select(Function(d) Path.GetFileName(d)).ToArray)
        End Using
    End Sub

    <Fact>
    Public Sub Spezielle_dat_Dateien_werden_Ordner_oder_Bild()
        Using u As New Umgebung
            u.Starten()
            Dim ufograph As String = Path.Combine(Path.GetDirectoryName(u.Toolkit), "UFOGRAPH")
            ' 32 * 24 * 2 bytes make two images of 768 pixels each.
            Einzeln(u, u.Spieldatei("SPICONS.DAT", Enumerable.Range(0, 32 * 24 * 2).Select(Function(i) CByte(i Mod 7)).ToArray))
            Assert.Equal(2, Directory.GetFiles(Path.Combine(u.Ausgabe, "SPICONS")).Length)
            ' The second image, numbered _001, holds bytes 768 to 1535 of the input.
            Assert.Equal(Enumerable.Range(32 * 24, 32 * 24).Select(Function(i) CByte(i Mod 7)), Umgebung.Gif_lesen(Path.Combine(u.Ausgabe, "SPICONS", "spicons_001.gif")))
            ' Nothing is left behind in UFOGRAPH after the conversion.
            Assert.Empty(Directory.GetFileSystemEntries(ufograph))

            Einzeln(u, u.Spieldatei("lang2.dat", SCR))
            Assert.Equal(SCR, Umgebung.Gif_lesen(Path.Combine(u.Ausgabe, "lang2.gif")))

            Einzeln(u, u.Spieldatei("loftemps.dat", Enumerable.Repeat(CByte(&HFF), 64).ToArray))
            ' 64 input bytes give 256 pixels, all index 1. Numbering here starts at _001, and the
            ' file name has its own casing.
            Assert.Equal(Enumerable.Repeat(CByte(1), 256), Umgebung.Gif_lesen(Path.Combine(u.Ausgabe, "loftemps", "LOFtemps_001.gif")))
        End Using
    End Sub

    <Fact>
    Public Sub Zurueck_zu_Spieldateien_im_Ausgabeordner()
        Using u As New Umgebung
            u.Starten()
            u.Spieldatei("t.tab", {0, 0})
            For Each fall In {("t.scr", SCR, "RadioButton_toSCR"), ("t.spk", SPK, "RadioButton_toSPK"), ("t.bdy", BDY, "RadioButton_toBDY")}
                Einzeln(u, u.Spieldatei(fall.Item1, fall.Item2))
                ' The GIF is moved out of Ausgabe so that the rebuilt game file must appear in
                ' Ausgabe and not beside the GIF.
                Dim gif As String = Path.Combine(u.Spiel, "zurueck", "t.gif")
                Directory.CreateDirectory(Path.GetDirectoryName(gif))
                File.Move(Path.Combine(u.Ausgabe, "t.gif"), gif)
                Dim pixel As Byte() = Umgebung.Gif_lesen(gif)
                u.Feld(fall.Item3).Checked = True
                ' The list is cleared each round so that only this round's GIF is converted back.
                u.Feld("DateiListe_backtogamefile").Clear()
                u.Feld("DateiListe_backtogamefile").Add(gif)
                u.Aufruf("Start", "backtogamefile", True)
                Dim spieldatei As String = Path.Combine(u.Ausgabe, fall.Item1)
                Assert.False(File.Exists(Path.ChangeExtension(gif, Path.GetExtension(fall.Item1))))
                ' BDY bytes are not compared. That format is checked only by the pixel round trip
                ' below.
                If fall.Item1 <> "t.bdy" Then Assert.Equal(fall.Item2, File.ReadAllBytes(spieldatei))
                ' zurück zum GIF: dieselben Pixel
                File.Delete(gif)
                File.Move(spieldatei, Path.ChangeExtension(gif, Path.GetExtension(fall.Item1)))
                ' The rebuilt game file replaces the GIF's place and is converted again. Its
                ' pixels must equal those read before.
                Einzeln(u, Path.ChangeExtension(gif, Path.GetExtension(fall.Item1)))
                Assert.Equal(pixel, Umgebung.Gif_lesen(Path.Combine(u.Ausgabe, "t.gif")))
            Next

            Einzeln(u, u.Spieldatei("t.pck", PCK))
            Dim ordner As String = Path.Combine(u.Spiel, "zurueck", "sprites")
            ' The sprite folder's name, "sprites", becomes the name of the rebuilt .pck and .tab.
            Directory.Move(Path.Combine(u.Ausgabe, "t"), ordner)
            u.Feld("RadioButton_toPCK").Checked = True
            u.Feld("CheckBox_ignorepal").Checked = True
            u.Setzen("pfad_letztes_verzeichnis_backtogamefolder", ordner)
            ' Setting these fields stands in for the folder dialog that the button would open.
            u.Setzen("File_or_Folder", "Folder")
            u.Aufruf("Start", "backtogamefolder", True)
            ' The PCK bytes must come back exactly, and the .tab must hold the same two bytes
            ' written earlier.
            Assert.Equal(PCK, File.ReadAllBytes(Path.Combine(u.Ausgabe, "sprites.pck")))
            Assert.Equal(New Byte() {0, 0}, File.ReadAllBytes(Path.Combine(u.Ausgabe, "sprites.tab")))
        End Using
    End Sub

    <Fact>
    Public Sub Zurueck_zur_Spieldatei_mit_der_Palette_von_Tab_4()
        Using u As New Umgebung
            u.Starten()
            ' Ein GIF in den Farben von XCOM2 UNKNOWN; Tab 1 bleibt bei XCOM1 GEOSCAPE
            u.Feld("ComboBox_naming_multiple").SelectedIndex = 9
            u.Feld("pfad_letzte_datei_multiple").Add(u.Spieldatei("t.scr", SCR))
            u.Aufruf("Start", "multiple", False)
            Dim gif As String = Path.Combine(u.Spiel, "t.gif")
            File.Move(Path.Combine(u.Ausgabe, "t.gif"), gif)
            ' The palette on this tab has to match the GIF's colours for the exact SCR bytes to
            ' come back, while the error stream is flooded.
            u.Feld("ComboBox_select_palette").SelectedIndex = 6
            u.Feld("RadioButton_toSCR").Checked = True
            u.Feld("DateiListe_backtogamefile").Add(gif)
            Fehlerflut_vor(u, "gif2scr")
            u.Aufruf("Start", "backtogamefile", True)
            Assert.Equal(SCR, File.ReadAllBytes(Path.Combine(u.Ausgabe, "t.scr")))
        End Using
    End Sub

    <Fact>
    Public Sub Vorschauliste_zeigt_das_gewaehlte_Bild()
        Using u As New Umgebung
            u.Starten()
            Einzeln(u, u.Spieldatei("a.scr", SCR))
            Einzeln(u, u.Spieldatei("b.spk", SPK))
            Dim bild As Form = Umgebung.Formular("Bild")
            Dim liste As ComboBox = u.Feld("ComboBox1", bild)
            Dim a As String = Path.Combine(u.Ausgabe, "a.gif")
            ' The preview list keeps every converted GIF in the order the conversions ran.
            Assert.Equal({a, Path.Combine(u.Ausgabe, "b.gif")}, liste.Items.Cast(Of String).ToArray)
            liste.SelectedItem = a
            ' SCR's 640 pixels at the width of 320 seen here give an image 2 rows high.
            Assert.Equal(New Size(320, 2), u.Feld("PictureBox1", bild).BackgroundImage.Size)
            Assert.Equal(a, u.Feld("Label2", bild).Text)
        End Using
    End Sub

    <Fact>
    Public Sub Keine_SPK_Datei_wird_gelistet_und_gibt_kein_GIF()
        Using u As New Umgebung
            u.Starten()
            u.Setzen("try_extract_pck", True)
            ' Four bytes that do not form an SPK. With the flag set, the file is still tried, and
            ' no dialog opens because of dont_ask_not_a_spk_file.
            Dim datei As String = u.Spieldatei("falsch.pck", {1, 2, 3, 4})
            Einzeln(u, datei)
            Dim gelistet As List(Of String) = u.Feld("liste_not_a_spk_file")
            Assert.Contains(datei, gelistet)
            ' A refused file leaves no GIF in either folder; it only appears in the list.
            Assert.Empty(Directory.GetFiles(u.Ausgabe))
            Assert.Empty(Directory.GetFiles(u.Spiel, "*.gif"))
        End Using
    End Sub

End Class
