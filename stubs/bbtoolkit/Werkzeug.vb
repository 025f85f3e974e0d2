' Stand-in for the outside converter toolkit that XCOMextractor runs (the .bat files of its bb_tact
' folder). The real toolkit can't be had here; this program is written from what XCOMextractor asks
' of it and does the format work itself. Every launcher in bb_tact starts it with its own name first.
Module Werkzeug

    Private Declare Function close Lib "libc" (fd As Integer) As Integer

    ' Wie ein Skript, das nach seiner Ausgabe auf Eingabe wartet: die Ausgabe wird geschlossen (so
    ' endet ReadToEnd des Aufrufers), dann wird gelesen, bis "EXIT" kommt oder die Eingabe endet.
    ' Danach bleibt es kurz offen, denn der Aufrufer beendet den noch laufenden Prozess selbst.
    Function Main(args As String()) As Integer
        Dim ergebnis As Integer = Ausfuehren(args)
        Console.Out.Flush()
        If Console.IsInputRedirected Then
            close(1)
            close(2)
            Dim zeile As String
            Do
                zeile = Console.In.ReadLine
            Loop Until zeile Is Nothing OrElse zeile = "EXIT"
            Threading.Thread.Sleep(5000)
        End If
        Return ergebnis
    End Function

    Private Function Ausfuehren(args As String()) As Integer
        Dim name As String = args(0).ToLower
        Dim argumente As String() = args.Skip(1).ToArray

        If name = "loftemps2bmp" Or name = "gif2loftemps" Then
            Console.WriteLine(args(0) & " is not part of the toolkit stand-in.")
            Return 1
        End If
        ' Ohne Argument nur die Kopfzeile (loftemps2gif braucht keins)
        If argumente.Length = 0 And name <> "loftemps2gif" Then
            Dim teile As String() = name.Split("2"c)
            Console.WriteLine(If(teile.Length = 2, teile(0).ToUpper & " to " & teile(1).ToUpper & " Converter", name) & " (toolkit stand-in)")
            Return 0
        End If

        Try
            Select Case name
                Case "scr2gif"
                    Scr_nach_gif(argumente(0), Ziel(argumente(0), ".gif"), Palette_laden(CInt(argumente(1))))
                Case "spk2gif"
                    Dim pixel As Byte() = Spk_lesen(File.ReadAllBytes(argumente(0)))
                    If pixel Is Nothing Then
                        Console.WriteLine("Invalid SPK read...")
                        Return 1
                    End If
                    Gif_schreiben(Ziel(argumente(0), ".gif"), 320, 200, pixel, Palette_laden(CInt(argumente(1))))
                Case "bdy2gif"
                    Gif_schreiben(Ziel(argumente(0), ".gif"), 320, 200, Bdy_lesen(File.ReadAllBytes(argumente(0))), Palette_laden(CInt(argumente(1))))
                Case "pck2gif"
                    Pck_nach_gif(argumente(0), Palette_laden(CInt(argumente(1))))
                Case "convmisc"
                    Convmisc(argumente(1).ToLower)
                Case "loftemps2gif"
                    Loftemps_nach_gif()
                Case "gif2scr", "gif2spk", "gif2bdy"
                    Dim breite, hoehe As Integer
                    Dim pixel As Byte() = Bild_lesen(argumente(0), Palette_laden(CInt(argumente(1))), False, 256, breite, hoehe)
                    Select Case name
                        Case "gif2spk"
                            pixel = Spk_schreiben(pixel)
                        Case "gif2bdy"
                            pixel = Bdy_schreiben(pixel)
                    End Select
                    File.WriteAllBytes(Ziel(argumente(0), "." & name.Substring(4)), pixel)
                Case "gif2pck"
                    Gif_nach_pck(argumente(0), argumente.Contains("/largetab"), argumente.Contains("/ignorepal"))
                Case Else
                    Console.WriteLine("Unknown tool: " & args(0))
                    Return 1
            End Select
        Catch ex As Exception
            Console.WriteLine("Exception: " & ex.Message)
            Return 1
        End Try
        Return 0
    End Function

    ' <Ordner>\<Name ohne Endung><endung>
    Private Function Ziel(quelle As String, endung As String) As String
        Return Path.Combine(Path.GetDirectoryName(Path.GetFullPath(quelle)), Path.GetFileNameWithoutExtension(quelle) & endung)
    End Function

    ' Ordner neben bb_tact (GEODATA, GEOGRAPH, UFOGRAPH, TERRAIN); bb_tact ist das Arbeitsverzeichnis
    Private Function Spielordner(name As String) As String
        Return Path.Combine(Directory.GetParent(Directory.GetCurrentDirectory).FullName, name)
    End Function

    ' Sucht eine Datei im Ordner ohne Rücksicht auf Groß-/Kleinschreibung
    Private Function Datei_finden(ordner As String, name As String) As String
        If Not Directory.Exists(ordner) Then Return Nothing
        Return Directory.GetFiles(ordner).FirstOrDefault(Function(f) Path.GetFileName(f).ToLower = name)
    End Function

#Region "Paletten und GIFs"

    ' PALETTES.dat in GEODATA: Palette n ab Byte n*774, 256 RGB-Tripel mit 6-Bit-Werten
    Private Function Palette_laden(nummer As Integer) As Color()
        Dim daten As Byte() = File.ReadAllBytes(Path.Combine(Spielordner("GEODATA"), "PALETTES.dat"))
        Dim farben(255) As Color
        For i = 0 To 255
            Dim o As Integer = nummer * 774 + i * 3
            farben(i) = Color.FromArgb(daten(o) * 4, daten(o + 1) * 4, daten(o + 2) * 4)
        Next
        Return farben
    End Function

    Private Sub Gif_schreiben(ziel As String, breite As Integer, hoehe As Integer, pixel As Byte(), farben As Color())
        Using bmp As New Bitmap(breite, hoehe, PixelFormat.Format8bppIndexed)
            Dim palette As ColorPalette = bmp.Palette
            For i = 0 To farben.Length - 1
                palette.Entries(i) = farben(i)
            Next
            bmp.Palette = palette
            Dim daten As BitmapData = bmp.LockBits(New Rectangle(0, 0, breite, hoehe), ImageLockMode.WriteOnly, PixelFormat.Format8bppIndexed)
            For y = 0 To hoehe - 1
                Marshal.Copy(pixel, y * breite, IntPtr.Add(daten.Scan0, y * daten.Stride), breite)
            Next
            bmp.UnlockBits(daten)
            bmp.Save(ziel, ImageFormat.Gif)
        End Using
    End Sub

    ' Liest ein Bild als Farbindizes: die eigenen Indizes (ignorepal) oder die nächste Farbe der
    ' Palette unter grenze.
    Private Function Bild_lesen(datei As String, farben As Color(), eigene_indizes As Boolean, grenze As Integer, ByRef breite As Integer, ByRef hoehe As Integer) As Byte()
        Using bmp As New Bitmap(datei)
            breite = bmp.Width
            hoehe = bmp.Height
            Dim pixel(breite * hoehe - 1) As Byte
            If bmp.PixelFormat = PixelFormat.Format8bppIndexed Then
                Dim daten As BitmapData = bmp.LockBits(New Rectangle(0, 0, breite, hoehe), ImageLockMode.ReadOnly, PixelFormat.Format8bppIndexed)
                For y = 0 To hoehe - 1
                    Marshal.Copy(IntPtr.Add(daten.Scan0, y * daten.Stride), pixel, y * breite, breite)
                Next
                bmp.UnlockBits(daten)
                If Not eigene_indizes Then
                    Dim umsetzung As Byte() = bmp.Palette.Entries.Select(Function(c) Naechste_farbe(c, farben, grenze)).ToArray
                    For i = 0 To pixel.Length - 1
                        pixel(i) = umsetzung(pixel(i))
                    Next
                End If
            Else
                For y = 0 To hoehe - 1
                    For x = 0 To breite - 1
                        pixel(y * breite + x) = Naechste_farbe(bmp.GetPixel(x, y), farben, grenze)
                    Next
                Next
            End If
            Return pixel
        End Using
    End Function

    Private Function Naechste_farbe(farbe As Color, farben As Color(), grenze As Integer) As Byte
        Dim beste As Integer = 0
        Dim abstand As Integer = Integer.MaxValue
        For i = 0 To grenze - 1
            Dim d As Integer = (CInt(farbe.R) - farben(i).R) ^ 2 + (CInt(farbe.G) - farben(i).G) ^ 2 + (CInt(farbe.B) - farben(i).B) ^ 2
            If d < abstand Then
                abstand = d
                beste = i
            End If
        Next
        Return CByte(beste)
    End Function

#End Region

#Region "Spieldateien nach GIF"

    ' Die Bytes sind die Pixel, 320 breit
    Private Sub Scr_nach_gif(quelle As String, ziel As String, farben As Color())
        Dim daten As Byte() = File.ReadAllBytes(quelle)
        Dim hoehe As Integer = Math.Max(1, (daten.Length + 319) \ 320)
        ReDim Preserve daten(320 * hoehe - 1)
        Gif_schreiben(ziel, 320, hoehe, daten, farben)
    End Sub

    ' 16-Bit-Wörter: FFFF n überspringt n*2 Pixel, FFFE n kopiert n*2 Bytes, FFFD endet.
    ' Nothing, wenn die Datei kein SPK ist.
    Private Function Spk_lesen(daten As Byte()) As Byte()
        Dim pixel(320 * 200 - 1) As Byte
        Dim pos As Integer = 0
        Dim ziel As Integer = 0
        Do While pos + 1 < daten.Length
            Dim wort As Integer = BitConverter.ToUInt16(daten, pos)
            pos += 2
            If wort = &HFFFD Then Return pixel
            If (wort <> &HFFFF And wort <> &HFFFE) Or pos + 1 >= daten.Length Then Return Nothing
            Dim anzahl As Integer = BitConverter.ToUInt16(daten, pos) * 2
            pos += 2
            If ziel + anzahl > pixel.Length Then Return Nothing
            If wort = &HFFFE Then
                If pos + anzahl > daten.Length Then Return Nothing
                Array.Copy(daten, pos, pixel, ziel, anzahl)
                pos += anzahl
            End If
            ziel += anzahl
        Loop
        Return Nothing
    End Function

    ' Ein Byte b >= 129 wiederholt das nächste Byte 257-b mal, b < 129 kopiert die nächsten b+1 Bytes
    Private Function Bdy_lesen(daten As Byte()) As Byte()
        Dim pixel(320 * 200 - 1) As Byte
        Dim pos As Integer = 0
        Dim ziel As Integer = 0
        Do While pos < daten.Length And ziel < pixel.Length
            Dim b As Integer = daten(pos)
            Dim anzahl As Integer = If(b >= 129, 257 - b, b + 1)
            For k = 0 To Math.Min(anzahl, pixel.Length - ziel) - 1
                pixel(ziel + k) = daten(pos + 1 + If(b >= 129, 0, k))
            Next
            ziel += anzahl
            pos += If(b >= 129, 2, anzahl + 1)
        Loop
        Return pixel
    End Function

    ' Offsets aus der .tab (16 Bit, 32 Bit wenn jedes zweite 16-Bit-Wort null ist); jedes Sprite
    ' 32x40 wird ein GIF im Ordner <Name>.
    Private Sub Pck_nach_gif(quelle As String, farben As Color())
        Dim pck As Byte() = File.ReadAllBytes(quelle)
        Dim tab As Byte() = File.ReadAllBytes(Path.ChangeExtension(quelle, ".tab"))
        Dim woerter As Integer() = Enumerable.Range(0, tab.Length \ 2).Select(Function(i) CInt(BitConverter.ToUInt16(tab, i * 2))).ToArray
        Dim gross As Boolean = tab.Length Mod 4 = 0 And woerter.Where(Function(w, i) i Mod 2 = 1).All(Function(w) w = 0)
        Dim offsets As Integer() = If(gross, woerter.Where(Function(w, i) i Mod 2 = 0).ToArray, woerter)
        Dim ordner As String = Ziel(quelle, "")
        Directory.CreateDirectory(ordner)
        For n = 0 To offsets.Length - 1
            Dim pixel(32 * 40 - 1) As Byte
            Dim pos As Integer = offsets(n)
            Dim ziel As Integer = pck(pos) * 32
            pos += 1
            Do Until pck(pos) = &HFF
                If pck(pos) = &HFE Then
                    ziel += pck(pos + 1)
                    pos += 2
                Else
                    If ziel < pixel.Length Then pixel(ziel) = pck(pos)
                    ziel += 1
                    pos += 1
                End If
            Loop
            Gif_schreiben(Path.Combine(ordner, Path.GetFileName(ordner) & "_" & n.ToString("000") & ".gif"), 32, 40, pixel, farben)
        Next
    End Sub

    ' Spezielle .dat-Dateien, die das Programm vorher in ihren Ordner kopiert hat
    Private Sub Convmisc(art As String)
        Select Case art
            Case "spicons"
                Einzelbilder("UFOGRAPH", "spicons", 32, 24)
            Case "detblob"
                Einzelbilder("UFOGRAPH", "detblob", 16, 16)
            Case "medibits"
                Einzelbilder("UFOGRAPH", "medibits", 52, 58)
            Case "scang"
                Einzelbilder("GEODATA", "scang", 4, 4)
            Case "interwin"
                Einzelbilder("GEODATA", "interwin", 160, 96)
            Case "texture"
                Einzelbilder("GEOGRAPH", "texture", 32, 32)
            Case "fonts"
                If Datei_finden(Spielordner("GEODATA"), "biglets.dat") IsNot Nothing Then Einzelbilder("GEODATA", "biglets", 16, 16)
                If Datei_finden(Spielordner("GEODATA"), "smallset.dat") IsNot Nothing Then Einzelbilder("GEODATA", "smallset", 8, 9)
            Case "lang"
                Dim datei As String = Datei_finden(Spielordner("GEODATA"), "lang1.dat")
                Scr_nach_gif(datei, Path.Combine(Spielordner("GEODATA"), "lang1.gif"), Palette_laden(0))
            Case Else
                Throw New ArgumentException("Unknown kind '" & art & "'")
        End Select
    End Sub

    ' Gleich große Einzelbilder aus rohen Indizes in einen Ordner wie die Datei ohne Endung
    Private Sub Einzelbilder(spielordner_name As String, name As String, breite As Integer, hoehe As Integer)
        Dim datei As String = Datei_finden(Spielordner(spielordner_name), name & ".dat")
        If datei Is Nothing Then Throw New FileNotFoundException("No " & name & ".dat in " & spielordner_name)
        Dim daten As Byte() = File.ReadAllBytes(datei)
        Dim farben As Color() = Palette_laden(If(spielordner_name = "UFOGRAPH", 4, 0))
        Dim ordner As String = Path.Combine(Spielordner(spielordner_name), Path.GetFileNameWithoutExtension(datei))
        Directory.CreateDirectory(ordner)
        Dim groesse As Integer = breite * hoehe
        For n = 0 To daten.Length \ groesse - 1
            Dim pixel(groesse - 1) As Byte
            Array.Copy(daten, n * groesse, pixel, 0, groesse)
            Gif_schreiben(Path.Combine(ordner, name & "_" & n.ToString("000") & ".gif"), breite, hoehe, pixel, farben)
        Next
    End Sub

    ' Je 32 Bytes ein Eintrag: 16 Zeilen aus einem 16-Bit-Wort, ein Bit ein Pixel (Bit 15 links)
    Private Sub Loftemps_nach_gif()
        Dim datei As String = If(Datei_finden(Spielordner("GEODATA"), "loftemps.dat"), Datei_finden(Spielordner("TERRAIN"), "loftemps.dat"))
        If datei Is Nothing Then Throw New FileNotFoundException("No loftemps.dat in GEODATA or TERRAIN")
        Dim daten As Byte() = File.ReadAllBytes(datei)
        Dim ordner As String = Path.Combine(Directory.GetCurrentDirectory, "LOFtemps")
        Directory.CreateDirectory(ordner)
        For n = 0 To daten.Length \ 32 - 1
            Dim pixel(16 * 16 - 1) As Byte
            For y = 0 To 15
                Dim wort As Integer = BitConverter.ToUInt16(daten, n * 32 + y * 2)
                For x = 0 To 15
                    pixel(y * 16 + x) = CByte((wort >> (15 - x)) And 1)
                Next
            Next
            Gif_schreiben(Path.Combine(ordner, "LOFtemps_" & n.ToString("000") & ".gif"), 16, 16, pixel, {Color.Black, Color.White})
        Next
    End Sub

#End Region

#Region "GIF nach Spieldateien"

    ' Paare aus zwei Nullen werden übersprungen (FFFF), alles andere kopiert (FFFE)
    Private Function Spk_schreiben(pixel As Byte()) As Byte()
        Dim aus As New List(Of Byte)
        Dim paare As Integer = pixel.Length \ 2
        Dim p As Integer = 0
        Do While p < paare
            Dim leer As Boolean = pixel(2 * p) = 0 And pixel(2 * p + 1) = 0
            Dim start As Integer = p
            Do While p < paare AndAlso (pixel(2 * p) = 0 And pixel(2 * p + 1) = 0) = leer
                p += 1
            Loop
            If leer And p = paare Then Exit Do
            aus.AddRange(BitConverter.GetBytes(CUShort(If(leer, &HFFFF, &HFFFE))))
            aus.AddRange(BitConverter.GetBytes(CUShort(p - start)))
            If Not leer Then aus.AddRange(pixel.Skip(2 * start).Take(2 * (p - start)))
        Loop
        aus.AddRange(BitConverter.GetBytes(CUShort(&HFFFD)))
        Return aus.ToArray
    End Function

    ' Läufe von 2 bis 128 gleichen Bytes als 257-n, sonst bis zu 128 Bytes einzeln als n-1
    Private Function Bdy_schreiben(pixel As Byte()) As Byte()
        Dim aus As New List(Of Byte)
        Dim i As Integer = 0
        Do While i < pixel.Length
            Dim lauf As Integer = 1
            Do While i + lauf < pixel.Length AndAlso lauf < 128 AndAlso pixel(i + lauf) = pixel(i)
                lauf += 1
            Loop
            If lauf >= 2 Then
                aus.Add(CByte(257 - lauf))
                aus.Add(pixel(i))
                i += lauf
            Else
                Dim start As Integer = i
                Do
                    i += 1
                Loop While i < pixel.Length AndAlso i - start < 128 AndAlso Not (i + 1 < pixel.Length AndAlso pixel(i + 1) = pixel(i))
                aus.Add(CByte(i - start - 1))
                aus.AddRange(pixel.Skip(start).Take(i - start))
            End If
        Loop
        Return aus.ToArray
    End Function

    ' Ein GIF ist ein Bogen aus 32x40-Zellen; ein Ordner: jedes .gif und .bmp darin ein Sprite,
    ' geschrieben als <Elternordner>\<Ordner>.pck und .tab
    Private Sub Gif_nach_pck(quelle As String, grosse_tab As Boolean, eigene_indizes As Boolean)
        Dim farben As Color() = Palette_laden(4)
        Dim sprites As New List(Of Byte())
        Dim dateien As String() = If(Directory.Exists(quelle), Directory.GetFiles(quelle).Where(Function(f) {".gif", ".bmp"}.Contains(Path.GetExtension(f).ToLower)).OrderBy(Function(f) f, StringComparer.Ordinal).ToArray, {quelle})
        For Each datei In dateien
            Dim breite, hoehe As Integer
            Dim pixel As Byte() = Bild_lesen(datei, farben, eigene_indizes, 254, breite, hoehe)
            For zy = 0 To hoehe \ 40 - 1
                For zx = 0 To breite \ 32 - 1
                    Dim sprite(32 * 40 - 1) As Byte
                    For k = 0 To sprite.Length - 1
                        sprite(k) = pixel((zy * 40 + k \ 32) * breite + zx * 32 + k Mod 32)
                    Next
                    sprites.Add(sprite)
                Next
            Next
        Next

        Dim pck As New List(Of Byte)
        Dim tab As New List(Of Byte)
        For Each sprite In sprites
            tab.AddRange(If(grosse_tab, BitConverter.GetBytes(pck.Count), BitConverter.GetBytes(CUShort(pck.Count))))
            ' Erstes Byte: Anzahl leerer Zeilen; FE n überspringt n Pixel, FF endet
            Dim erstes As Integer = Array.FindIndex(sprite, Function(b) b <> 0)
            Dim letztes As Integer = Array.FindLastIndex(sprite, Function(b) b <> 0)
            Dim i As Integer = (Math.Max(erstes, 0) \ 32) * 32
            pck.Add(CByte(i \ 32))
            Do While i <= letztes
                If sprite(i) = 0 Then
                    Dim anzahl As Integer = 0
                    Do While sprite(i) = 0 And anzahl < 255
                        anzahl += 1
                        i += 1
                    Loop
                    pck.Add(&HFE)
                    pck.Add(CByte(anzahl))
                Else
                    pck.Add(sprite(i))
                    i += 1
                End If
            Loop
            pck.Add(&HFF)
        Next
        Dim basis As String = If(Directory.Exists(quelle), Path.GetFullPath(quelle).TrimEnd(Path.DirectorySeparatorChar), Ziel(quelle, ""))
        File.WriteAllBytes(basis & ".pck", pck.ToArray)
        File.WriteAllBytes(basis & ".tab", tab.ToArray)
    End Sub

#End Region

End Module
