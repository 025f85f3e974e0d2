' Surroundings of one test: a copy of the toolkit stand-in in a temporary folder (so the repo stays
' clean), a game and an output folder, and a fresh default instance of Form1, reached by reflection
' the way the program joins it. No modal dialog may open: the dont_ask flags and Shownext are set.
Public Class Umgebung
    Implements IDisposable

    Private Const Alle As BindingFlags = BindingFlags.Instance Or BindingFlags.Static Or BindingFlags.Public Or BindingFlags.NonPublic
    Private Shared ReadOnly Programm As Assembly = GetType(XCOMextractor.Form1).Assembly

    Public ReadOnly Wurzel As String = Path.Combine(Path.GetTempPath(), "xcomtest_" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Ausgabe As String = Path.Combine(Wurzel, "out")
    Public ReadOnly Spiel As String = Path.Combine(Wurzel, "game")
    Public ReadOnly Toolkit As String = Path.Combine(Wurzel, "bbtoolkit", "bb_tact")
    Public F As Form

    Public Sub New()
        Directory.CreateDirectory(Ausgabe)
        Directory.CreateDirectory(Spiel)
        Dim quelle As String = Path.Combine(Repo(), "stubs", "bbtoolkit")
        For Each teil In {"bb_tact", "bin"}
            For Each datei In Directory.GetFiles(Path.Combine(quelle, teil))
                Dim ziel As String = Path.Combine(Wurzel, "bbtoolkit", teil, Path.GetFileName(datei))
                Directory.CreateDirectory(Path.GetDirectoryName(ziel))
                File.Copy(datei, ziel)
            Next
        Next
        Neu()
    End Sub

    ''' <summary>A fresh Form1 (and Bild), as at a new start of the program.</summary>
    Public Sub Neu()
        Formular("Form1") = Nothing
        Formular("Bild") = Nothing
        F = Formular("Form1")
        Setzen("pfad_settings", Path.Combine(Wurzel, "settings.ini"))
        Setzen("Shownext", False)
        For Each frage In {"dont_ask_try_extract_pck", "dont_ask_try_kill_java", "dont_ask_not_a_spk_file", "dont_ask_not_supported_dat_file", "dont_ask_cannot_create_geograph_ufograph"}
            Setzen(frage, True)
        Next
    End Sub

    ''' <summary>Starts as the program does, with a settings.ini naming the folder above bb_tact.</summary>
    Public Sub Starten()
        If Not File.Exists(Feld("pfad_settings")) Then
            File.WriteAllLines(Feld("pfad_settings"), {"PFAD BB-Toolkit: " & Path.GetDirectoryName(Toolkit), "PFAD Bilder-Ordner: " & Ausgabe, "Info nicht mehr anzeigen: True"})
        End If
        Aufruf("Form1_Load", Nothing, EventArgs.Empty)
    End Sub

    Public Shared Property Formular(name As String) As Form
        Get
            Dim formulare As Object = Programm.GetType("XCOMextractor.My.MyProject").GetProperty("Forms", Alle).GetValue(Nothing)
            Return formulare.GetType.GetProperty(name, Alle).GetValue(formulare)
        End Get
        Set(value As Form)
            Dim formulare As Object = Programm.GetType("XCOMextractor.My.MyProject").GetProperty("Forms", Alle).GetValue(Nothing)
            formulare.GetType.GetProperty(name, Alle).SetValue(formulare, value)
        End Set
    End Property

    ''' <summary>A field or control of Form1 (or of another form).</summary>
    Public Function Feld(name As String, Optional formular As Object = Nothing) As Object
        formular = If(formular, F)
        Dim fi As FieldInfo = formular.GetType.GetField(name, Alle)
        Return If(fi IsNot Nothing, fi.GetValue(formular), formular.GetType.GetProperty(name, Alle).GetValue(formular))
    End Function

    Public Sub Setzen(name As String, wert As Object)
        F.GetType.GetField(name, Alle).SetValue(F, wert)
    End Sub

    Public Function Aufruf(name As String, ParamArray argumente As Object()) As Object
        Return Aufruf_bei(F, name, argumente)
    End Function

    Public Shared Function Aufruf_bei(formular As Object, name As String, ParamArray argumente As Object()) As Object
        Try
            Return formular.GetType.GetMethod(name, Alle).Invoke(formular, argumente)
        Catch ex As TargetInvocationException
            Throw ex.InnerException
        End Try
    End Function

    Public Function Spieldatei(name As String, inhalt As Byte()) As String
        Dim datei As String = Path.Combine(Spiel, name)
        Directory.CreateDirectory(Path.GetDirectoryName(datei))
        File.WriteAllBytes(datei, inhalt)
        Return datei
    End Function

    ''' <summary>Pixel indexes of a GIF, and its palette through farben.</summary>
    Public Shared Function Gif_lesen(datei As String, Optional ByRef farben As Color() = Nothing) As Byte()
        Using bmp As New Bitmap(datei)
            Dim pixel(bmp.Width * bmp.Height - 1) As Byte
            Dim daten As BitmapData = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height), ImageLockMode.ReadOnly, PixelFormat.Format8bppIndexed)
            For y = 0 To bmp.Height - 1
                Runtime.InteropServices.Marshal.Copy(IntPtr.Add(daten.Scan0, y * daten.Stride), pixel, y * bmp.Width, bmp.Width)
            Next
            bmp.UnlockBits(daten)
            farben = bmp.Palette.Entries
            Return pixel
        End Using
    End Function

    ''' <summary>Colour of index i in palette n of a game's shipped palette file, as the toolkit reads it.</summary>
    Public Shared Function Farbe(spiel As Integer, n As Integer, i As Integer) As Color
        Dim daten As Byte() = Palettendatei(spiel)
        Dim o As Integer = n * 774 + i * 3
        Return Color.FromArgb(daten(o) * 4, daten(o + 1) * 4, daten(o + 2) * 4)
    End Function

    Public Shared Function Palettendatei(spiel As Integer) As Byte()
        Return File.ReadAllBytes(Path.Combine(Repo(), "src", "My", "Resources", "XCOM" & spiel & "_PALETTES.dat"))
    End Function

    Private Shared Function Repo() As String
        Dim ordner As String = AppDomain.CurrentDomain.BaseDirectory
        Do Until Directory.Exists(Path.Combine(ordner, "stubs"))
            ordner = Path.GetDirectoryName(ordner)
        Loop
        Return ordner
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Formular("Form1") = Nothing
        Formular("Bild") = Nothing
        Directory.Delete(Wurzel, True)
    End Sub
End Class
