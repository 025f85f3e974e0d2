Partial Class Form1
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.Button_outputfolder_select = New System.Windows.Forms.Button()
        Me.DataGridView_outputfolder = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip()
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripDropDownButton()
        Me.AboutXCOMIMAGEXTRACTORToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.BombBlokesXComToolkitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.GoToXCOMImageExtractorForumToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.VisitModToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ChangelogToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox_select_converter = New System.Windows.Forms.GroupBox()
        Me.ComboBox_select_converter = New System.Windows.Forms.ComboBox()
        Me.CheckBox_automatic_selection = New System.Windows.Forms.CheckBox()
        Me.GroupBox_select_palette_single = New System.Windows.Forms.GroupBox()
        Me.ComboBox_naming_single = New System.Windows.Forms.ComboBox()
        Me.CheckBox_naming_single = New System.Windows.Forms.CheckBox()
        Me.Label_naming_single = New System.Windows.Forms.Label()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.OpenFileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox_select_palette_multiple = New System.Windows.Forms.GroupBox()
        Me.ComboBox_naming_multiple = New System.Windows.Forms.ComboBox()
        Me.CheckBox_naming_multiple = New System.Windows.Forms.CheckBox()
        Me.Label_naming_multiple = New System.Windows.Forms.Label()
        Me.MenuStrip2 = New System.Windows.Forms.MenuStrip()
        Me.OpenFilesToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.CheckBox_include_subfolders = New System.Windows.Forms.CheckBox()
        Me.CheckBox_dat = New System.Windows.Forms.CheckBox()
        Me.CheckBox_pck = New System.Windows.Forms.CheckBox()
        Me.CheckBox_scr = New System.Windows.Forms.CheckBox()
        Me.Button_start_extract_folder = New System.Windows.Forms.Button()
        Me.CheckBox_spk = New System.Windows.Forms.CheckBox()
        Me.CheckBox_bdy = New System.Windows.Forms.CheckBox()
        Me.Label_sourcefolder = New System.Windows.Forms.Label()
        Me.Button_sourcefolder_select = New System.Windows.Forms.Button()
        Me.DataGridView_sourcefolder = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox_select_palette_folder = New System.Windows.Forms.GroupBox()
        Me.ComboBox_naming_folder = New System.Windows.Forms.ComboBox()
        Me.CheckBox_naming_folder = New System.Windows.Forms.CheckBox()
        Me.Label_naming_folder = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.DataGridView_backtogame = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Button_start_backtogame = New System.Windows.Forms.Button()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.CheckBox_ignorepal = New System.Windows.Forms.CheckBox()
        Me.CheckBox_largetab = New System.Windows.Forms.CheckBox()
        Me.GroupBox_select_palette = New System.Windows.Forms.GroupBox()
        Me.ComboBox_select_palette = New System.Windows.Forms.ComboBox()
        Me.RadioButton_toPCK = New System.Windows.Forms.RadioButton()
        Me.RadioButton_toSPK = New System.Windows.Forms.RadioButton()
        Me.RadioButton_toBDY = New System.Windows.Forms.RadioButton()
        Me.RadioButton_toSCR = New System.Windows.Forms.RadioButton()
        Me.MenuStrip3 = New System.Windows.Forms.MenuStrip()
        Me.SelectFile = New System.Windows.Forms.ToolStripMenuItem()
        Me.SelectFolderToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CheckBox_tooltips = New System.Windows.Forms.CheckBox()
        Me.OpenFileDialog2 = New System.Windows.Forms.OpenFileDialog()
        CType(Me.DataGridView_outputfolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox_select_converter.SuspendLayout()
        Me.GroupBox_select_palette_single.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox_select_palette_multiple.SuspendLayout()
        Me.MenuStrip2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DataGridView_sourcefolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox_select_palette_folder.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        CType(Me.DataGridView_backtogame, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox_select_palette.SuspendLayout()
        Me.MenuStrip3.SuspendLayout()
        Me.SuspendLayout()
        '
        'Button_outputfolder_select
        '
        Me.Button_outputfolder_select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_outputfolder_select.Location = New System.Drawing.Point(500, 18)
        Me.Button_outputfolder_select.Name = "Button_outputfolder_select"
        Me.Button_outputfolder_select.Size = New System.Drawing.Size(24, 23)
        Me.Button_outputfolder_select.TabIndex = 5
        Me.Button_outputfolder_select.Text = "..."
        Me.Button_outputfolder_select.UseVisualStyleBackColor = True
        '
        'DataGridView_outputfolder
        '
        Me.DataGridView_outputfolder.AllowUserToAddRows = False
        Me.DataGridView_outputfolder.AllowUserToDeleteRows = False
        Me.DataGridView_outputfolder.AllowUserToOrderColumns = True
        Me.DataGridView_outputfolder.AllowUserToResizeColumns = False
        Me.DataGridView_outputfolder.AllowUserToResizeRows = False
        Me.DataGridView_outputfolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView_outputfolder.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_outputfolder.ColumnHeadersVisible = False
        Me.DataGridView_outputfolder.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1})
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_outputfolder.DefaultCellStyle = DataGridViewCellStyle1
        Me.DataGridView_outputfolder.Location = New System.Drawing.Point(12, 19)
        Me.DataGridView_outputfolder.Name = "DataGridView_outputfolder"
        Me.DataGridView_outputfolder.ReadOnly = True
        Me.DataGridView_outputfolder.RowHeadersVisible = False
        Me.DataGridView_outputfolder.Size = New System.Drawing.Size(482, 21)
        Me.DataGridView_outputfolder.TabIndex = 4
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn1.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.DataGridView_outputfolder)
        Me.GroupBox1.Controls.Add(Me.Button_outputfolder_select)
        Me.GroupBox1.Location = New System.Drawing.Point(13, 29)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(531, 54)
        Me.GroupBox1.TabIndex = 17
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Output folder"
        '
        'ToolStrip1
        '
        Me.ToolStrip1.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripButton2, Me.ToolStripButton1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 0)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(555, 25)
        Me.ToolStrip1.TabIndex = 19
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton2.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutXCOMIMAGEXTRACTORToolStripMenuItem, Me.BombBlokesXComToolkitToolStripMenuItem, Me.GoToXCOMImageExtractorForumToolStripMenuItem, Me.VisitModToolStripMenuItem, Me.ChangelogToolStripMenuItem})
        Me.ToolStripButton2.Image = CType(resources.GetObject("ToolStripButton2.Image"), System.Drawing.Image)
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(41, 22)
        Me.ToolStripButton2.Text = "Info"
        '
        'AboutXCOMIMAGEXTRACTORToolStripMenuItem
        '
        Me.AboutXCOMIMAGEXTRACTORToolStripMenuItem.Name = "AboutXCOMIMAGEXTRACTORToolStripMenuItem"
        Me.AboutXCOMIMAGEXTRACTORToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.AboutXCOMIMAGEXTRACTORToolStripMenuItem.Text = "XCOM Image Extractor"
        '
        'BombBlokesXComToolkitToolStripMenuItem
        '
        Me.BombBlokesXComToolkitToolStripMenuItem.Name = "BombBlokesXComToolkitToolStripMenuItem"
        Me.BombBlokesXComToolkitToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.BombBlokesXComToolkitToolStripMenuItem.Text = "Toolsmiths X-Com toolkit"
        '
        'GoToXCOMImageExtractorForumToolStripMenuItem
        '
        Me.GoToXCOMImageExtractorForumToolStripMenuItem.Name = "GoToXCOMImageExtractorForumToolStripMenuItem"
        Me.GoToXCOMImageExtractorForumToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.GoToXCOMImageExtractorForumToolStripMenuItem.Text = "Visit Forum"
        '
        'VisitModToolStripMenuItem
        '
        Me.VisitModToolStripMenuItem.Name = "VisitModToolStripMenuItem"
        Me.VisitModToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.VisitModToolStripMenuItem.Text = "Visit Mod"
        '
        'ChangelogToolStripMenuItem
        '
        Me.ChangelogToolStripMenuItem.Name = "ChangelogToolStripMenuItem"
        Me.ChangelogToolStripMenuItem.Size = New System.Drawing.Size(221, 22)
        Me.ChangelogToolStripMenuItem.Text = "Changelog"
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.DisplayStyle = System.Windows.Forms.ToolStripItemDisplayStyle.Text
        Me.ToolStripButton1.Image = CType(resources.GetObject("ToolStripButton1.Image"), System.Drawing.Image)
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(56, 22)
        Me.ToolStripButton1.Text = "View log"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.TabControl1)
        Me.GroupBox3.Location = New System.Drawing.Point(13, 89)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(531, 257)
        Me.GroupBox3.TabIndex = 21
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "File selection"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(12, 20)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.ShowToolTips = True
        Me.TabControl1.Size = New System.Drawing.Size(512, 231)
        Me.TabControl1.TabIndex = 21
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.DimGray
        Me.TabPage1.Controls.Add(Me.GroupBox_select_converter)
        Me.TabPage1.Controls.Add(Me.GroupBox_select_palette_single)
        Me.TabPage1.Controls.Add(Me.MenuStrip1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(504, 205)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Single file"
        '
        'GroupBox_select_converter
        '
        Me.GroupBox_select_converter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_select_converter.Controls.Add(Me.ComboBox_select_converter)
        Me.GroupBox_select_converter.Controls.Add(Me.CheckBox_automatic_selection)
        Me.GroupBox_select_converter.Location = New System.Drawing.Point(9, 51)
        Me.GroupBox_select_converter.Name = "GroupBox_select_converter"
        Me.GroupBox_select_converter.Size = New System.Drawing.Size(489, 68)
        Me.GroupBox_select_converter.TabIndex = 23
        Me.GroupBox_select_converter.TabStop = False
        Me.GroupBox_select_converter.Text = "Select converter"
        Me.GroupBox_select_converter.Visible = False
        '
        'ComboBox_select_converter
        '
        Me.ComboBox_select_converter.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_select_converter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_select_converter.FormattingEnabled = True
        Me.ComboBox_select_converter.Location = New System.Drawing.Point(6, 18)
        Me.ComboBox_select_converter.Name = "ComboBox_select_converter"
        Me.ComboBox_select_converter.Size = New System.Drawing.Size(476, 21)
        Me.ComboBox_select_converter.TabIndex = 18
        '
        'CheckBox_automatic_selection
        '
        Me.CheckBox_automatic_selection.AutoSize = True
        Me.CheckBox_automatic_selection.Checked = True
        Me.CheckBox_automatic_selection.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_automatic_selection.Location = New System.Drawing.Point(6, 45)
        Me.CheckBox_automatic_selection.Name = "CheckBox_automatic_selection"
        Me.CheckBox_automatic_selection.Size = New System.Drawing.Size(118, 17)
        Me.CheckBox_automatic_selection.TabIndex = 18
        Me.CheckBox_automatic_selection.Text = "Automatic selection"
        Me.CheckBox_automatic_selection.UseVisualStyleBackColor = True
        '
        'GroupBox_select_palette_single
        '
        Me.GroupBox_select_palette_single.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_select_palette_single.Controls.Add(Me.ComboBox_naming_single)
        Me.GroupBox_select_palette_single.Controls.Add(Me.CheckBox_naming_single)
        Me.GroupBox_select_palette_single.Controls.Add(Me.Label_naming_single)
        Me.GroupBox_select_palette_single.Location = New System.Drawing.Point(9, 125)
        Me.GroupBox_select_palette_single.Name = "GroupBox_select_palette_single"
        Me.GroupBox_select_palette_single.Size = New System.Drawing.Size(489, 74)
        Me.GroupBox_select_palette_single.TabIndex = 22
        Me.GroupBox_select_palette_single.TabStop = False
        Me.GroupBox_select_palette_single.Text = "Select palette"
        '
        'ComboBox_naming_single
        '
        Me.ComboBox_naming_single.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_naming_single.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_naming_single.FormattingEnabled = True
        Me.ComboBox_naming_single.Items.AddRange(New Object() {"XCOM1 GEOSCAPE", "XCOM1 BASE", "XCOM1 GRAPHS", "XCOM1 RESEARCH", "XCOM1 TACTICAL", "XCOM2 GEOSCAPE", "XCOM2 UNKNOWN", "XCOM2 GRAPHS", "XCOM2 TACTICAL"})
        Me.ComboBox_naming_single.Location = New System.Drawing.Point(6, 19)
        Me.ComboBox_naming_single.Name = "ComboBox_naming_single"
        Me.ComboBox_naming_single.Size = New System.Drawing.Size(476, 21)
        Me.ComboBox_naming_single.TabIndex = 17
        '
        'CheckBox_naming_single
        '
        Me.CheckBox_naming_single.AutoSize = True
        Me.CheckBox_naming_single.Location = New System.Drawing.Point(6, 49)
        Me.CheckBox_naming_single.Name = "CheckBox_naming_single"
        Me.CheckBox_naming_single.Size = New System.Drawing.Size(132, 17)
        Me.CheckBox_naming_single.TabIndex = 15
        Me.CheckBox_naming_single.Text = "Alternative file naming:"
        Me.CheckBox_naming_single.UseVisualStyleBackColor = True
        '
        'Label_naming_single
        '
        Me.Label_naming_single.AutoSize = True
        Me.Label_naming_single.Location = New System.Drawing.Point(144, 50)
        Me.Label_naming_single.Name = "Label_naming_single"
        Me.Label_naming_single.Size = New System.Drawing.Size(316, 13)
        Me.Label_naming_single.TabIndex = 16
        Me.Label_naming_single.Text = "Example: MAN_3.gif --> MAN_3 (PALETTE XCOM1 GRAPHS).gif"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFileToolStripMenuItem1})
        Me.MenuStrip1.Location = New System.Drawing.Point(3, 3)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(498, 24)
        Me.MenuStrip1.TabIndex = 21
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'OpenFileToolStripMenuItem1
        '
        Me.OpenFileToolStripMenuItem1.Name = "OpenFileToolStripMenuItem1"
        Me.OpenFileToolStripMenuItem1.Size = New System.Drawing.Size(67, 20)
        Me.OpenFileToolStripMenuItem1.Text = "Open file"
        Me.OpenFileToolStripMenuItem1.ToolTipText = "Here you can choose 1 file to convert to a image file"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.DimGray
        Me.TabPage2.Controls.Add(Me.GroupBox_select_palette_multiple)
        Me.TabPage2.Controls.Add(Me.MenuStrip2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(504, 205)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Extract file(s)"
        '
        'GroupBox_select_palette_multiple
        '
        Me.GroupBox_select_palette_multiple.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_select_palette_multiple.Controls.Add(Me.ComboBox_naming_multiple)
        Me.GroupBox_select_palette_multiple.Controls.Add(Me.CheckBox_naming_multiple)
        Me.GroupBox_select_palette_multiple.Controls.Add(Me.Label_naming_multiple)
        Me.GroupBox_select_palette_multiple.Location = New System.Drawing.Point(9, 125)
        Me.GroupBox_select_palette_multiple.Name = "GroupBox_select_palette_multiple"
        Me.GroupBox_select_palette_multiple.Size = New System.Drawing.Size(489, 74)
        Me.GroupBox_select_palette_multiple.TabIndex = 18
        Me.GroupBox_select_palette_multiple.TabStop = False
        Me.GroupBox_select_palette_multiple.Text = "Select palette"
        '
        'ComboBox_naming_multiple
        '
        Me.ComboBox_naming_multiple.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_naming_multiple.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_naming_multiple.FormattingEnabled = True
        Me.ComboBox_naming_multiple.Items.AddRange(New Object() {"Use all palettes", "Use all XCOM1 palettes", "Use all XCOM2 palettes", "XCOM1 GEOSCAPE", "XCOM1 BASE", "XCOM1 GRAPHS", "XCOM1 RESEARCH", "XCOM1 TACTICAL", "XCOM2 GEOSCAPE", "XCOM2 UNKNOWN", "XCOM2 GRAPHS", "XCOM2 TACTICAL"})
        Me.ComboBox_naming_multiple.Location = New System.Drawing.Point(6, 19)
        Me.ComboBox_naming_multiple.Name = "ComboBox_naming_multiple"
        Me.ComboBox_naming_multiple.Size = New System.Drawing.Size(476, 21)
        Me.ComboBox_naming_multiple.TabIndex = 17
        '
        'CheckBox_naming_multiple
        '
        Me.CheckBox_naming_multiple.AutoSize = True
        Me.CheckBox_naming_multiple.Location = New System.Drawing.Point(6, 49)
        Me.CheckBox_naming_multiple.Name = "CheckBox_naming_multiple"
        Me.CheckBox_naming_multiple.Size = New System.Drawing.Size(132, 17)
        Me.CheckBox_naming_multiple.TabIndex = 15
        Me.CheckBox_naming_multiple.Text = "Alternative file naming:"
        Me.CheckBox_naming_multiple.UseVisualStyleBackColor = True
        '
        'Label_naming_multiple
        '
        Me.Label_naming_multiple.AutoSize = True
        Me.Label_naming_multiple.Location = New System.Drawing.Point(144, 50)
        Me.Label_naming_multiple.Name = "Label_naming_multiple"
        Me.Label_naming_multiple.Size = New System.Drawing.Size(316, 13)
        Me.Label_naming_multiple.TabIndex = 16
        Me.Label_naming_multiple.Text = "Example: MAN_3.gif --> MAN_3 (PALETTE XCOM1 GRAPHS).gif"
        '
        'MenuStrip2
        '
        Me.MenuStrip2.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.MenuStrip2.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.OpenFilesToolStripMenuItem})
        Me.MenuStrip2.Location = New System.Drawing.Point(3, 3)
        Me.MenuStrip2.Name = "MenuStrip2"
        Me.MenuStrip2.ShowItemToolTips = True
        Me.MenuStrip2.Size = New System.Drawing.Size(498, 24)
        Me.MenuStrip2.TabIndex = 19
        Me.MenuStrip2.Text = "MenuStrip2"
        '
        'OpenFilesToolStripMenuItem
        '
        Me.OpenFilesToolStripMenuItem.Name = "OpenFilesToolStripMenuItem"
        Me.OpenFilesToolStripMenuItem.Size = New System.Drawing.Size(80, 20)
        Me.OpenFilesToolStripMenuItem.Text = "Open file(s)"
        Me.OpenFilesToolStripMenuItem.ToolTipText = "Here you can choose one or more files to convert it to image file(s)"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.DimGray
        Me.TabPage3.Controls.Add(Me.CheckBox_include_subfolders)
        Me.TabPage3.Controls.Add(Me.CheckBox_dat)
        Me.TabPage3.Controls.Add(Me.CheckBox_pck)
        Me.TabPage3.Controls.Add(Me.CheckBox_scr)
        Me.TabPage3.Controls.Add(Me.Button_start_extract_folder)
        Me.TabPage3.Controls.Add(Me.CheckBox_spk)
        Me.TabPage3.Controls.Add(Me.CheckBox_bdy)
        Me.TabPage3.Controls.Add(Me.Label_sourcefolder)
        Me.TabPage3.Controls.Add(Me.Button_sourcefolder_select)
        Me.TabPage3.Controls.Add(Me.DataGridView_sourcefolder)
        Me.TabPage3.Controls.Add(Me.GroupBox_select_palette_folder)
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(504, 205)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "Extract all files from folder"
        '
        'CheckBox_include_subfolders
        '
        Me.CheckBox_include_subfolders.AutoSize = True
        Me.CheckBox_include_subfolders.Checked = True
        Me.CheckBox_include_subfolders.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_include_subfolders.Location = New System.Drawing.Point(382, 73)
        Me.CheckBox_include_subfolders.Name = "CheckBox_include_subfolders"
        Me.CheckBox_include_subfolders.Size = New System.Drawing.Size(112, 17)
        Me.CheckBox_include_subfolders.TabIndex = 29
        Me.CheckBox_include_subfolders.Text = "Include subfolders"
        Me.CheckBox_include_subfolders.UseVisualStyleBackColor = True
        '
        'CheckBox_dat
        '
        Me.CheckBox_dat.AutoSize = True
        Me.CheckBox_dat.Checked = True
        Me.CheckBox_dat.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_dat.Location = New System.Drawing.Point(15, 73)
        Me.CheckBox_dat.Name = "CheckBox_dat"
        Me.CheckBox_dat.Size = New System.Drawing.Size(115, 17)
        Me.CheckBox_dat.TabIndex = 28
        Me.CheckBox_dat.Text = "Convert all dat-files"
        Me.CheckBox_dat.UseVisualStyleBackColor = True
        '
        'CheckBox_pck
        '
        Me.CheckBox_pck.AutoSize = True
        Me.CheckBox_pck.Checked = True
        Me.CheckBox_pck.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_pck.Location = New System.Drawing.Point(15, 50)
        Me.CheckBox_pck.Name = "CheckBox_pck"
        Me.CheckBox_pck.Size = New System.Drawing.Size(118, 17)
        Me.CheckBox_pck.TabIndex = 24
        Me.CheckBox_pck.Text = "Convert all pck-files"
        Me.CheckBox_pck.UseVisualStyleBackColor = True
        '
        'CheckBox_scr
        '
        Me.CheckBox_scr.AutoSize = True
        Me.CheckBox_scr.Checked = True
        Me.CheckBox_scr.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_scr.Location = New System.Drawing.Point(139, 50)
        Me.CheckBox_scr.Name = "CheckBox_scr"
        Me.CheckBox_scr.Size = New System.Drawing.Size(114, 17)
        Me.CheckBox_scr.TabIndex = 23
        Me.CheckBox_scr.Text = "Convert all scr-files"
        Me.CheckBox_scr.UseVisualStyleBackColor = True
        '
        'Button_start_extract_folder
        '
        Me.Button_start_extract_folder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_start_extract_folder.Location = New System.Drawing.Point(15, 96)
        Me.Button_start_extract_folder.Name = "Button_start_extract_folder"
        Me.Button_start_extract_folder.Size = New System.Drawing.Size(476, 23)
        Me.Button_start_extract_folder.TabIndex = 27
        Me.Button_start_extract_folder.Text = "START"
        Me.Button_start_extract_folder.UseVisualStyleBackColor = True
        '
        'CheckBox_spk
        '
        Me.CheckBox_spk.AutoSize = True
        Me.CheckBox_spk.Checked = True
        Me.CheckBox_spk.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_spk.Location = New System.Drawing.Point(259, 50)
        Me.CheckBox_spk.Name = "CheckBox_spk"
        Me.CheckBox_spk.Size = New System.Drawing.Size(117, 17)
        Me.CheckBox_spk.TabIndex = 25
        Me.CheckBox_spk.Text = "Convert all spk-files"
        Me.CheckBox_spk.UseVisualStyleBackColor = True
        '
        'CheckBox_bdy
        '
        Me.CheckBox_bdy.AutoSize = True
        Me.CheckBox_bdy.Checked = True
        Me.CheckBox_bdy.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_bdy.Location = New System.Drawing.Point(382, 50)
        Me.CheckBox_bdy.Name = "CheckBox_bdy"
        Me.CheckBox_bdy.Size = New System.Drawing.Size(117, 17)
        Me.CheckBox_bdy.TabIndex = 26
        Me.CheckBox_bdy.Text = "Convert all bdy-files"
        Me.CheckBox_bdy.UseVisualStyleBackColor = True
        '
        'Label_sourcefolder
        '
        Me.Label_sourcefolder.AutoSize = True
        Me.Label_sourcefolder.Location = New System.Drawing.Point(17, 17)
        Me.Label_sourcefolder.Name = "Label_sourcefolder"
        Me.Label_sourcefolder.Size = New System.Drawing.Size(73, 13)
        Me.Label_sourcefolder.TabIndex = 20
        Me.Label_sourcefolder.Text = "Source folder:"
        '
        'Button_sourcefolder_select
        '
        Me.Button_sourcefolder_select.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_sourcefolder_select.Location = New System.Drawing.Point(467, 12)
        Me.Button_sourcefolder_select.Name = "Button_sourcefolder_select"
        Me.Button_sourcefolder_select.Size = New System.Drawing.Size(24, 23)
        Me.Button_sourcefolder_select.TabIndex = 22
        Me.Button_sourcefolder_select.Text = "..."
        Me.Button_sourcefolder_select.UseVisualStyleBackColor = True
        '
        'DataGridView_sourcefolder
        '
        Me.DataGridView_sourcefolder.AllowUserToAddRows = False
        Me.DataGridView_sourcefolder.AllowUserToDeleteRows = False
        Me.DataGridView_sourcefolder.AllowUserToOrderColumns = True
        Me.DataGridView_sourcefolder.AllowUserToResizeColumns = False
        Me.DataGridView_sourcefolder.AllowUserToResizeRows = False
        Me.DataGridView_sourcefolder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView_sourcefolder.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_sourcefolder.ColumnHeadersVisible = False
        Me.DataGridView_sourcefolder.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn2})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_sourcefolder.DefaultCellStyle = DataGridViewCellStyle2
        Me.DataGridView_sourcefolder.Location = New System.Drawing.Point(111, 13)
        Me.DataGridView_sourcefolder.Name = "DataGridView_sourcefolder"
        Me.DataGridView_sourcefolder.ReadOnly = True
        Me.DataGridView_sourcefolder.RowHeadersVisible = False
        Me.DataGridView_sourcefolder.Size = New System.Drawing.Size(350, 21)
        Me.DataGridView_sourcefolder.TabIndex = 21
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn2.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'GroupBox_select_palette_folder
        '
        Me.GroupBox_select_palette_folder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_select_palette_folder.Controls.Add(Me.ComboBox_naming_folder)
        Me.GroupBox_select_palette_folder.Controls.Add(Me.CheckBox_naming_folder)
        Me.GroupBox_select_palette_folder.Controls.Add(Me.Label_naming_folder)
        Me.GroupBox_select_palette_folder.Location = New System.Drawing.Point(9, 125)
        Me.GroupBox_select_palette_folder.Name = "GroupBox_select_palette_folder"
        Me.GroupBox_select_palette_folder.Size = New System.Drawing.Size(489, 74)
        Me.GroupBox_select_palette_folder.TabIndex = 19
        Me.GroupBox_select_palette_folder.TabStop = False
        Me.GroupBox_select_palette_folder.Text = "Select palette"
        '
        'ComboBox_naming_folder
        '
        Me.ComboBox_naming_folder.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_naming_folder.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_naming_folder.FormattingEnabled = True
        Me.ComboBox_naming_folder.Items.AddRange(New Object() {"Use all palettes", "Use all XCOM1 palettes", "Use all XCOM2 palettes", "XCOM1 GEOSCAPE", "XCOM1 BASE", "XCOM1 GRAPHS", "XCOM1 RESEARCH", "XCOM1 TACTICAL", "XCOM2 GEOSCAPE", "XCOM2 UNKNOWN", "XCOM2 GRAPHS", "XCOM2 TACTICAL"})
        Me.ComboBox_naming_folder.Location = New System.Drawing.Point(6, 19)
        Me.ComboBox_naming_folder.Name = "ComboBox_naming_folder"
        Me.ComboBox_naming_folder.Size = New System.Drawing.Size(476, 21)
        Me.ComboBox_naming_folder.TabIndex = 17
        '
        'CheckBox_naming_folder
        '
        Me.CheckBox_naming_folder.AutoSize = True
        Me.CheckBox_naming_folder.Location = New System.Drawing.Point(6, 49)
        Me.CheckBox_naming_folder.Name = "CheckBox_naming_folder"
        Me.CheckBox_naming_folder.Size = New System.Drawing.Size(132, 17)
        Me.CheckBox_naming_folder.TabIndex = 15
        Me.CheckBox_naming_folder.Text = "Alternative file naming:"
        Me.CheckBox_naming_folder.UseVisualStyleBackColor = True
        '
        'Label_naming_folder
        '
        Me.Label_naming_folder.AutoSize = True
        Me.Label_naming_folder.Location = New System.Drawing.Point(144, 50)
        Me.Label_naming_folder.Name = "Label_naming_folder"
        Me.Label_naming_folder.Size = New System.Drawing.Size(316, 13)
        Me.Label_naming_folder.TabIndex = 16
        Me.Label_naming_folder.Text = "Example: MAN_3.gif --> MAN_3 (PALETTE XCOM1 GRAPHS).gif"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.TabPage4.Controls.Add(Me.DataGridView_backtogame)
        Me.TabPage4.Controls.Add(Me.Button_start_backtogame)
        Me.TabPage4.Controls.Add(Me.GroupBox2)
        Me.TabPage4.Controls.Add(Me.MenuStrip3)
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(504, 205)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "Convert to gamefile"
        '
        'DataGridView_backtogame
        '
        Me.DataGridView_backtogame.AllowUserToAddRows = False
        Me.DataGridView_backtogame.AllowUserToDeleteRows = False
        Me.DataGridView_backtogame.AllowUserToOrderColumns = True
        Me.DataGridView_backtogame.AllowUserToResizeColumns = False
        Me.DataGridView_backtogame.AllowUserToResizeRows = False
        Me.DataGridView_backtogame.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DataGridView_backtogame.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView_backtogame.ColumnHeadersVisible = False
        Me.DataGridView_backtogame.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn3})
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DataGridView_backtogame.DefaultCellStyle = DataGridViewCellStyle3
        Me.DataGridView_backtogame.Location = New System.Drawing.Point(14, 143)
        Me.DataGridView_backtogame.Name = "DataGridView_backtogame"
        Me.DataGridView_backtogame.ReadOnly = True
        Me.DataGridView_backtogame.RowHeadersVisible = False
        Me.DataGridView_backtogame.Size = New System.Drawing.Size(477, 21)
        Me.DataGridView_backtogame.TabIndex = 6
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.AutoSizeMode = System.Windows.Forms.DataGridViewAutoSizeColumnMode.Fill
        Me.DataGridViewTextBoxColumn3.HeaderText = "Column1"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        '
        'Button_start_backtogame
        '
        Me.Button_start_backtogame.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_start_backtogame.Location = New System.Drawing.Point(13, 169)
        Me.Button_start_backtogame.Name = "Button_start_backtogame"
        Me.Button_start_backtogame.Size = New System.Drawing.Size(479, 23)
        Me.Button_start_backtogame.TabIndex = 28
        Me.Button_start_backtogame.Text = "START"
        Me.Button_start_backtogame.UseVisualStyleBackColor = True
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.CheckBox_ignorepal)
        Me.GroupBox2.Controls.Add(Me.CheckBox_largetab)
        Me.GroupBox2.Controls.Add(Me.GroupBox_select_palette)
        Me.GroupBox2.Controls.Add(Me.RadioButton_toPCK)
        Me.GroupBox2.Controls.Add(Me.RadioButton_toSPK)
        Me.GroupBox2.Controls.Add(Me.RadioButton_toBDY)
        Me.GroupBox2.Controls.Add(Me.RadioButton_toSCR)
        Me.GroupBox2.Location = New System.Drawing.Point(14, 36)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(477, 101)
        Me.GroupBox2.TabIndex = 25
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Select converter and options"
        '
        'CheckBox_ignorepal
        '
        Me.CheckBox_ignorepal.AutoSize = True
        Me.CheckBox_ignorepal.Location = New System.Drawing.Point(9, 70)
        Me.CheckBox_ignorepal.Name = "CheckBox_ignorepal"
        Me.CheckBox_ignorepal.Size = New System.Drawing.Size(69, 17)
        Me.CheckBox_ignorepal.TabIndex = 27
        Me.CheckBox_ignorepal.Text = "ignorepal"
        Me.CheckBox_ignorepal.UseVisualStyleBackColor = True
        '
        'CheckBox_largetab
        '
        Me.CheckBox_largetab.AutoSize = True
        Me.CheckBox_largetab.Location = New System.Drawing.Point(9, 47)
        Me.CheckBox_largetab.Name = "CheckBox_largetab"
        Me.CheckBox_largetab.Size = New System.Drawing.Size(64, 17)
        Me.CheckBox_largetab.TabIndex = 26
        Me.CheckBox_largetab.Text = "largetab"
        Me.CheckBox_largetab.UseVisualStyleBackColor = True
        '
        'GroupBox_select_palette
        '
        Me.GroupBox_select_palette.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox_select_palette.Controls.Add(Me.ComboBox_select_palette)
        Me.GroupBox_select_palette.Location = New System.Drawing.Point(6, 40)
        Me.GroupBox_select_palette.Name = "GroupBox_select_palette"
        Me.GroupBox_select_palette.Size = New System.Drawing.Size(465, 51)
        Me.GroupBox_select_palette.TabIndex = 25
        Me.GroupBox_select_palette.TabStop = False
        Me.GroupBox_select_palette.Text = "Select palette"
        Me.GroupBox_select_palette.Visible = False
        '
        'ComboBox_select_palette
        '
        Me.ComboBox_select_palette.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_select_palette.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.ComboBox_select_palette.FormattingEnabled = True
        Me.ComboBox_select_palette.Items.AddRange(New Object() {"XCOM1 GEOSCAPE", "XCOM1 BASE", "XCOM1 GRAPHS", "XCOM1 RESEARCH", "XCOM1 TACTICAL", "XCOM2 GEOSCAPE", "XCOM2 UNKNOWN", "XCOM2 GRAPHS", "XCOM2 TACTICAL"})
        Me.ComboBox_select_palette.Location = New System.Drawing.Point(6, 19)
        Me.ComboBox_select_palette.Name = "ComboBox_select_palette"
        Me.ComboBox_select_palette.Size = New System.Drawing.Size(452, 21)
        Me.ComboBox_select_palette.TabIndex = 17
        '
        'RadioButton_toPCK
        '
        Me.RadioButton_toPCK.AutoSize = True
        Me.RadioButton_toPCK.Checked = True
        Me.RadioButton_toPCK.Location = New System.Drawing.Point(9, 19)
        Me.RadioButton_toPCK.Name = "RadioButton_toPCK"
        Me.RadioButton_toPCK.Size = New System.Drawing.Size(69, 17)
        Me.RadioButton_toPCK.TabIndex = 21
        Me.RadioButton_toPCK.TabStop = True
        Me.RadioButton_toPCK.Text = "GIF2PCK"
        Me.RadioButton_toPCK.UseVisualStyleBackColor = True
        '
        'RadioButton_toSPK
        '
        Me.RadioButton_toSPK.AutoSize = True
        Me.RadioButton_toSPK.Location = New System.Drawing.Point(296, 19)
        Me.RadioButton_toSPK.Name = "RadioButton_toSPK"
        Me.RadioButton_toSPK.Size = New System.Drawing.Size(69, 17)
        Me.RadioButton_toSPK.TabIndex = 24
        Me.RadioButton_toSPK.Text = "GIF2SPK"
        Me.RadioButton_toSPK.UseVisualStyleBackColor = True
        '
        'RadioButton_toBDY
        '
        Me.RadioButton_toBDY.AutoSize = True
        Me.RadioButton_toBDY.Location = New System.Drawing.Point(104, 19)
        Me.RadioButton_toBDY.Name = "RadioButton_toBDY"
        Me.RadioButton_toBDY.Size = New System.Drawing.Size(70, 17)
        Me.RadioButton_toBDY.TabIndex = 22
        Me.RadioButton_toBDY.Text = "GIF2BDY"
        Me.RadioButton_toBDY.UseVisualStyleBackColor = True
        '
        'RadioButton_toSCR
        '
        Me.RadioButton_toSCR.AutoSize = True
        Me.RadioButton_toSCR.Location = New System.Drawing.Point(200, 19)
        Me.RadioButton_toSCR.Name = "RadioButton_toSCR"
        Me.RadioButton_toSCR.Size = New System.Drawing.Size(70, 17)
        Me.RadioButton_toSCR.TabIndex = 23
        Me.RadioButton_toSCR.Text = "GIF2SCR"
        Me.RadioButton_toSCR.UseVisualStyleBackColor = True
        '
        'MenuStrip3
        '
        Me.MenuStrip3.BackColor = System.Drawing.SystemColors.ButtonShadow
        Me.MenuStrip3.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.SelectFile, Me.SelectFolderToolStripMenuItem})
        Me.MenuStrip3.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip3.Name = "MenuStrip3"
        Me.MenuStrip3.ShowItemToolTips = True
        Me.MenuStrip3.Size = New System.Drawing.Size(504, 24)
        Me.MenuStrip3.TabIndex = 20
        Me.MenuStrip3.Text = "MenuStrip3"
        '
        'SelectFile
        '
        Me.SelectFile.Name = "SelectFile"
        Me.SelectFile.Size = New System.Drawing.Size(82, 20)
        Me.SelectFile.Text = "Select file(s)"
        Me.SelectFile.ToolTipText = "The selected file(s) will be treated as a sprite-sheet" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "(which must" & _
    " use the layout created by PCK2GIF)."
        '
        'SelectFolderToolStripMenuItem
        '
        Me.SelectFolderToolStripMenuItem.Name = "SelectFolderToolStripMenuItem"
        Me.SelectFolderToolStripMenuItem.Size = New System.Drawing.Size(86, 20)
        Me.SelectFolderToolStripMenuItem.Text = "Select Folder"
        Me.SelectFolderToolStripMenuItem.ToolTipText = "Any GIFs/BMPs located inside the selected folder are read and combined into a sin" & _
    "gle PCK archive within the parent folder."
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(202, 1)
        Me.ProgressBar1.Maximum = 2
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(342, 22)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Marquee
        Me.ProgressBar1.TabIndex = 22
        Me.ProgressBar1.Value = 2
        Me.ProgressBar1.Visible = False
        '
        'ToolTip1
        '
        Me.ToolTip1.AutoPopDelay = 10000
        Me.ToolTip1.BackColor = System.Drawing.SystemColors.GrayText
        Me.ToolTip1.InitialDelay = 500
        Me.ToolTip1.IsBalloon = True
        Me.ToolTip1.ReshowDelay = 100
        Me.ToolTip1.ShowAlways = True
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        Me.ToolTip1.ToolTipTitle = "Information"
        '
        'CheckBox_tooltips
        '
        Me.CheckBox_tooltips.AutoSize = True
        Me.CheckBox_tooltips.BackColor = System.Drawing.SystemColors.ControlDark
        Me.CheckBox_tooltips.Checked = True
        Me.CheckBox_tooltips.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_tooltips.Location = New System.Drawing.Point(113, 5)
        Me.CheckBox_tooltips.Name = "CheckBox_tooltips"
        Me.CheckBox_tooltips.Size = New System.Drawing.Size(63, 17)
        Me.CheckBox_tooltips.TabIndex = 23
        Me.CheckBox_tooltips.Text = "Tooltips"
        Me.ToolTip1.SetToolTip(Me.CheckBox_tooltips, "Here you can turn on / off the tooltips")
        Me.CheckBox_tooltips.UseVisualStyleBackColor = False
        '
        'OpenFileDialog2
        '
        Me.OpenFileDialog2.FileName = "OpenFileDialog1"
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.ClientSize = New System.Drawing.Size(555, 358)
        Me.Controls.Add(Me.CheckBox_tooltips)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.GroupBox3)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.GroupBox1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximumSize = New System.Drawing.Size(571, 397)
        Me.MinimumSize = New System.Drawing.Size(571, 397)
        Me.Name = "Form1"
        Me.Text = "XCOM Image Extractor"
        CType(Me.DataGridView_outputfolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.GroupBox_select_converter.ResumeLayout(False)
        Me.GroupBox_select_converter.PerformLayout()
        Me.GroupBox_select_palette_single.ResumeLayout(False)
        Me.GroupBox_select_palette_single.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.GroupBox_select_palette_multiple.ResumeLayout(False)
        Me.GroupBox_select_palette_multiple.PerformLayout()
        Me.MenuStrip2.ResumeLayout(False)
        Me.MenuStrip2.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DataGridView_sourcefolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox_select_palette_folder.ResumeLayout(False)
        Me.GroupBox_select_palette_folder.PerformLayout()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        CType(Me.DataGridView_backtogame, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox_select_palette.ResumeLayout(False)
        Me.MenuStrip3.ResumeLayout(False)
        Me.MenuStrip3.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
