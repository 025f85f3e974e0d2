' Holds the main form's designer-declared controls and the class-level state the form keeps
' between calls: the settings file location, file lists and extension filters for searches, tool
' and output folder paths, palette choice, and flags that remember answers to repeated questions.
' Dispose releases the designer's component container before handing off to the base form. The
' constructor calls InitializeComponent, so the control fields are set before any other code on
' the form can use them.
Imports System.IO
Imports System.IO.Path
Imports System.Diagnostics
Imports System.Diagnostics.Process
Imports System.Drawing.Imaging
Imports System.Runtime.InteropServices

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Form1
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's Dispose run even if disposing the component container
        ' throws.
        Try
            ' When disposing is False the call comes from the finalizer, so managed objects are
            ' left alone. The container can also be Nothing if no component needed one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Passes the same disposing flag on, so the base class takes the same managed or
            ' finalizer path.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents RadioButton_toSPK As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_toSCR As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButton_toBDY As System.Windows.Forms.RadioButton
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox_select_palette As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_select_palette As System.Windows.Forms.ComboBox
    Friend WithEvents CheckBox_ignorepal As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_largetab As System.Windows.Forms.CheckBox
    Friend WithEvents SelectFolderToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Button_start_backtogame As System.Windows.Forms.Button
    Friend WithEvents OpenFileDialog2 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents DataGridView_backtogame As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn

#Region "Dim-bereich"

    ''' <summary>
    ''' Built from the application directory rather than the current working directory, so the same
    ''' settings.ini is found wherever the program is started from. Combine inserts the separator
    ''' between folder and file name.
    ''' </summary>
    Dim pfad_settings As String = Combine(My.Application.Info.DirectoryPath, "settings.ini") 'Pfad der settings.ini aus da Anwendungsverzeichnis

    Dim Dateiliste_folder As New List(Of String) 'Für die Suche nach Dateien für das start_VS_folder-subraum
    Dim gewählte_extension_folder As New List(Of String) 'Für die Suche nach Dateien für das start_VS_folder-subraum
    ''' <summary>
    ''' Starts True, so a file search includes subfolders unless something turns this off.
    ''' </summary>
    Dim Search_Subfolder As Boolean = True ' Soll die Dateisuche im start_VS_folder-subraum Unterordner mit einschließen

    ''' <summary>
    ''' A VB array declared with upper bound 0 has exactly one slot, and that slot holds Nothing
    ''' until an instance is assigned.
    ''' </summary>
    Dim java_anwendung(0) As Klasse_java_anwendung
    Dim Einzelbild_geladen As Boolean = False
    Dim formload As Boolean = True
    Dim multibild_geladen As Boolean = False

    Dim erzwungener_converter As String = String.Empty
    Dim Shownext As Boolean = True

    Dim pfad_source As String = String.Empty

    Dim pfad_letztes_verzeichnis_backtogamefolder As String = ""

    Dim pfad_bilder_ordner As String = String.Empty
    Dim Pfad_SpecialFiles_geodata As String = String.Empty    'Pfad zum Ausgabeordner der Geodata-Dateien
    Dim Pfad_SpecialFiles_geograph As String = String.Empty
    Dim Pfad_SpecialFiles_ufograph As String = String.Empty
    Dim Pfad_SpecialFiles_ausgabe_loftemps As String = String.Empty
    Dim Pfad_SpecialFiles_terrain As String = String.Empty
    Dim Pfad_bbtoolkit_ordner As String = String.Empty


    Dim pfad_palette As String = String.Empty
    Dim pfad_letzte_datei As String = String.Empty
    ''' <summary>
    ''' Created empty at construction, so code can add to it without checking for Nothing first.
    ''' </summary>
    Dim pfad_letzte_datei_multiple As New List(Of String)
    Dim pfad_letzte_datei_backtogamefiles As String = ""


    Dim DateiListe_backtogamefile As New List(Of String)
    Dim pfad_pck2gif As String = String.Empty
    Dim pfad_scr2gif As String = String.Empty
    Dim pfad_spk2gif As String = String.Empty
    Dim pfad_bdy2gif As String = String.Empty
    Dim pfad_loftemps2gif As String = String.Empty
    Dim pfad_loftemps2bmp As String = String.Empty
    Dim pfad_convmisc As String = String.Empty
    Dim pfad_gif2pck As String = String.Empty
    Dim pfad_gif2bdy As String = String.Empty
    Dim pfad_gif2scr As String = String.Empty
    Dim pfad_gif2spk As String = String.Empty
    Dim pfad_gif2loftemps As String = String.Empty
    Dim protokoll As String = String.Empty
    ''' <summary>
    ''' Declared Public, unlike most fields here, so code outside the form can read or set these
    ''' paired flags directly.
    ''' </summary>
    Public dont_ask_try_extract_pck As Boolean = False
    Public try_extract_pck As Boolean = False
    Public dont_ask_try_kill_java As Boolean = False
    Public try_kill_java As Boolean = False
    Public dont_ask_not_a_spk_file As Boolean = False
    Public dont_ask_not_supported_dat_file As Boolean = False
    Public dont_ask_cannot_create_geograph_ufograph As Boolean = False 'Wenn man einsteigt, wird man 1x gefragt, ob mit einer EXE-Datei eine *.geograph oder *.ufograph erstellt werden soll. Läuft dann ein Programm durch, dass sich davon diverse erstellt, erscheint die fenstermeldun nur 1x,damit sich das nicht wiederholt.


    Dim fileextension As String = String.Empty
    ''' <summary>
    ''' Starts at 0, the first index of a zero-based list.
    ''' </summary>
    Dim palette_index As Integer = 0

    Public INFO_nicht_mehr_anzeigen As Boolean = False
    Private form_gesperrt As Boolean = False
    Dim liste_not_a_spk_file As New List(Of String)


    ' ## Extra Dateien
    Dim SpecialFile As String = String.Empty
    Dim SpecialFileFolder As String = String.Empty

    ' ## Internetlink
    Public Internetlink As String = "http://openxcom.org/forum/index.php/topic,4166.0.html"
    ''' <summary>
    ''' These link strings are Public fields, so any code holding the form can read or replace them.
    ''' </summary>
    Public ModLink As String = "http://www.openxcom.com/mod/xcom-image-extractor"
    Public JAVALink As String = "http://www.oracle.com/technetwork/java/javase/downloads/jre8-downloads-2133155.html"
    Public BBToolkitLink As String = "http://www.strategycore.co.uk/files/bbs-toolkit/"

    Dim alternative_naming_single As Boolean = False
    Dim alternative_naming_multiple As Boolean = False
    Dim alternative_naming_folder As Boolean = False
    Dim selected_palette As String = String.Empty
    Dim Aktuelle_Datei As String = ""

    ''' <summary>
    ''' Starts as "File" until something assigns a different value.
    ''' </summary>
    Dim File_or_Folder As String = "File"
    Dim BacktoGameConverterExtension As String = ""

    ''' <summary>
    ''' Like the array above, this holds one empty slot when the form is created.
    ''' </summary>
    Public Einzelprotokoll(0) As Klasse_EinzelProtokoll
    Dim bbtools(0) As Klasse_BBtools

#End Region

    ''' <summary>
    ''' InitializeComponent must run before any WithEvents control field is touched, because the
    ''' fields stay Nothing until it assigns them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

End Class
