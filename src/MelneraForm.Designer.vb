Partial Class MelneraForm
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MelneraForm))
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CommonDialog1Open = New System.Windows.Forms.OpenFileDialog()
        Me._mnuFile_1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuNew = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuQuit = New System.Windows.Forms.ToolStripMenuItem()
        Me.ViewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuGraphiView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuView = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuProperties = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuUnits = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnukN = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuKg = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuHelp = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpProvider1 = New System.Windows.Forms.HelpProvider()
        Me.MainMenu1 = New System.Windows.Forms.MenuStrip()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmnuOpen = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuSet = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmKN = New System.Windows.Forms.ToolStripMenuItem()
        Me.tsmKg = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem()
        Me.TutorialsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuFile = New Microsoft.VisualBasic.Compatibility.VB6.ToolStripMenuItemArray(Me.components)
        Me.pnlMain = New System.Windows.Forms.Panel()
        Me.pnlBodySpec = New System.Windows.Forms.GroupBox()
        Me.PictureBox3 = New System.Windows.Forms.PictureBox()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.dgvBodySpec = New System.Windows.Forms.DataGridView()
        Me.SPIDDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BodyNameDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TWDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TLDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BLDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.USSlopeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DSSlopeDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OffsetDataGridViewTextBoxColumn = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Delete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.BodySpecBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Material = New SlopeAnaly.Material()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.btnBodySpecNext = New System.Windows.Forms.Button()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtTBL = New System.Windows.Forms.TextBox()
        Me.LevelsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtTWL = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.txtMDDL = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.txtFRL = New System.Windows.Forms.TextBox()
        Me.pnlMaterial = New System.Windows.Forms.Panel()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.btnMAtSpecBack = New System.Windows.Forms.Button()
        Me.btnRefresh = New System.Windows.Forms.Button()
        Me.MaterialsDataGridView = New System.Windows.Forms.DataGridView()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvcDensity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvcCee = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.dgvcPhi = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.MaterialsBindingSource = New System.Windows.Forms.BindingSource(Me.components)
        Me.btnMatSpecNext = New System.Windows.Forms.Button()
        Me.pnlInitialValues = New System.Windows.Forms.Panel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.btnIniValBack = New System.Windows.Forms.Button()
        Me.btnIniValNext = New System.Windows.Forms.Button()
        Me.txtNI = New System.Windows.Forms.TextBox()
        Me.txtEC = New System.Windows.Forms.TextBox()
        Me.Command1 = New System.Windows.Forms.Button()
        Me._Label1_8 = New System.Windows.Forms.Label()
        Me.txtLI = New System.Windows.Forms.TextBox()
        Me._Label1_1 = New System.Windows.Forms.Label()
        Me.txtLMY = New System.Windows.Forms.TextBox()
        Me._Label1_2 = New System.Windows.Forms.Label()
        Me.txtLMX = New System.Windows.Forms.TextBox()
        Me._Label1_3 = New System.Windows.Forms.Label()
        Me.txtSW = New System.Windows.Forms.TextBox()
        Me.txtIR = New System.Windows.Forms.TextBox()
        Me._Label1_7 = New System.Windows.Forms.Label()
        Me.txtRI = New System.Windows.Forms.TextBox()
        Me._Label1_6 = New System.Windows.Forms.Label()
        Me._Label1_4 = New System.Windows.Forms.Label()
        Me._Label1_5 = New System.Windows.Forms.Label()
        Me.pnlAnalyzer = New System.Windows.Forms.Panel()
        Me.PictureBox2 = New System.Windows.Forms.PictureBox()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.btnAnalyBack = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.chkAutoRun = New System.Windows.Forms.CheckBox()
        Me.btnAnalyze = New System.Windows.Forms.Button()
        Me.rbSteadySeepageEQ = New System.Windows.Forms.RadioButton()
        Me.rbSteadySeepageNormal = New System.Windows.Forms.RadioButton()
        Me.rbDrawDownEQ = New System.Windows.Forms.RadioButton()
        Me.rbDrawDownNormal = New System.Windows.Forms.RadioButton()
        Me.bgAutoCAD = New System.ComponentModel.BackgroundWorker()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.pbCADLoading = New System.Windows.Forms.PictureBox()
        Me.MainMenu1.SuspendLayout()
        CType(Me.mnuFile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        Me.pnlBodySpec.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.dgvBodySpec, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.BodySpecBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Material, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.LevelsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMaterial.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.MaterialsDataGridView, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.MaterialsBindingSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlInitialValues.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.pnlAnalyzer.SuspendLayout()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox6.SuspendLayout()
        CType(Me.pbCADLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        '_mnuFile_1
        '
        Me._mnuFile_1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuNew, Me.mnuOpen, Me.mnuQuit})
        Me._mnuFile_1.Name = "_mnuFile_1"
        Me._mnuFile_1.Size = New System.Drawing.Size(37, 20)
        Me._mnuFile_1.Text = "&File"
        '
        'mnuNew
        '
        Me.mnuNew.Image = My.Resources.Resources.NewDocumentHS
        Me.mnuNew.Name = "mnuNew"
        Me.mnuNew.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.mnuNew.Size = New System.Drawing.Size(146, 22)
        Me.mnuNew.Text = "&New"
        '
        'mnuOpen
        '
        Me.mnuOpen.Image = My.Resources.Resources.openfolderHS
        Me.mnuOpen.Name = "mnuOpen"
        Me.mnuOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.mnuOpen.Size = New System.Drawing.Size(146, 22)
        Me.mnuOpen.Text = "&Open"
        '
        'mnuQuit
        '
        Me.mnuQuit.Name = "mnuQuit"
        Me.mnuQuit.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.mnuQuit.Size = New System.Drawing.Size(146, 22)
        Me.mnuQuit.Text = "&Quit"
        '
        'ViewToolStripMenuItem
        '
        Me.ViewToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuGraphiView})
        Me.ViewToolStripMenuItem.Name = "ViewToolStripMenuItem"
        Me.ViewToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.ViewToolStripMenuItem.Text = "View"
        '
        'mnuGraphiView
        '
        Me.mnuGraphiView.Checked = True
        Me.mnuGraphiView.CheckState = System.Windows.Forms.CheckState.Checked
        Me.mnuGraphiView.Name = "mnuGraphiView"
        Me.mnuGraphiView.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.G), System.Windows.Forms.Keys)
        Me.mnuGraphiView.Size = New System.Drawing.Size(185, 22)
        Me.mnuGraphiView.Text = "Graphic View"
        '
        'mnuView
        '
        Me.mnuView.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuProperties, Me.mnuUnits})
        Me.mnuView.Enabled = False
        Me.mnuView.Name = "mnuView"
        Me.mnuView.Size = New System.Drawing.Size(35, 20)
        Me.mnuView.Text = "&Set"
        '
        'mnuProperties
        '
        Me.mnuProperties.Image = My.Resources.Resources.OptionsHS
        Me.mnuProperties.Name = "mnuProperties"
        Me.mnuProperties.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.mnuProperties.Size = New System.Drawing.Size(174, 22)
        Me.mnuProperties.Text = "&Parameters"
        '
        'mnuUnits
        '
        Me.mnuUnits.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnukN, Me.mnuKg})
        Me.mnuUnits.Image = My.Resources.Resources.RulerHS
        Me.mnuUnits.Name = "mnuUnits"
        Me.mnuUnits.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.mnuUnits.Size = New System.Drawing.Size(174, 22)
        Me.mnuUnits.Text = "&Units"
        '
        'mnukN
        '
        Me.mnukN.Name = "mnukN"
        Me.mnukN.Size = New System.Drawing.Size(67, 22)
        '
        'mnuKg
        '
        Me.mnuKg.Name = "mnuKg"
        Me.mnuKg.Size = New System.Drawing.Size(67, 22)
        '
        'mnuHelp
        '
        Me.mnuHelp.Name = "mnuHelp"
        Me.mnuHelp.Size = New System.Drawing.Size(44, 20)
        Me.mnuHelp.Text = "&Help"
        '
        'HelpProvider1
        '
        Me.HelpProvider1.HelpNamespace = "help.chm"
        Me.HelpProvider1.SetHelpKeyword(Me.MainMenu1, "MENUCOMMANDS.html")
        Me.HelpProvider1.SetHelpNavigator(Me.MainMenu1, System.Windows.Forms.HelpNavigator.Topic)
        '
        'MainMenu1
        '
        Me.MainMenu1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.mnuSet, Me.ToolStripMenuItem10})
        Me.MainMenu1.Location = New System.Drawing.Point(0, 0)
        Me.MainMenu1.Name = "MainMenu1"
        Me.HelpProvider1.SetShowHelp(Me.MainMenu1, True)
        Me.MainMenu1.ShowItemToolTips = True
        Me.MainMenu1.Size = New System.Drawing.Size(353, 24)
        Me.MainMenu1.TabIndex = 27
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmnuOpen, Me.ToolStripMenuItem4})
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(56, 20)
        Me.ToolStripMenuItem1.Text = "&Project"
        '
        'tsmnuOpen
        '
        Me.tsmnuOpen.Image = My.Resources.Resources.openfolderHS
        Me.tsmnuOpen.Name = "tsmnuOpen"
        Me.tsmnuOpen.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.tsmnuOpen.Size = New System.Drawing.Size(146, 22)
        Me.tsmnuOpen.Text = "&Open"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.Q), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(146, 22)
        Me.ToolStripMenuItem4.Text = "&Quit"
        '
        'mnuSet
        '
        Me.mnuSet.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem6, Me.ToolStripMenuItem7})
        Me.mnuSet.Enabled = False
        Me.mnuSet.Name = "mnuSet"
        Me.mnuSet.Size = New System.Drawing.Size(61, 20)
        Me.mnuSet.Text = "&Settings"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Image = My.Resources.Resources.OptionsHS
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(174, 22)
        Me.ToolStripMenuItem6.Text = "&Parameters"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.tsmKN, Me.tsmKg})
        Me.ToolStripMenuItem7.Image = My.Resources.Resources.RulerHS
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.U), System.Windows.Forms.Keys)
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(174, 22)
        Me.ToolStripMenuItem7.Text = "&Units"
        '
        'tsmKN
        '
        Me.tsmKN.Checked = True
        Me.tsmKN.CheckState = System.Windows.Forms.CheckState.Checked
        Me.tsmKN.Name = "tsmKN"
        Me.tsmKN.Size = New System.Drawing.Size(89, 22)
        Me.tsmKN.Text = "k&N"
        '
        'tsmKg
        '
        Me.tsmKg.Name = "tsmKg"
        Me.tsmKg.Size = New System.Drawing.Size(89, 22)
        Me.tsmKg.Text = "&Kg"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem11, Me.ToolStripMenuItem12, Me.TutorialsToolStripMenuItem})
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(44, 20)
        Me.ToolStripMenuItem10.Text = "&Help"
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Image = My.Resources.Resources.Book_angleHS
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.ShortcutKeys = System.Windows.Forms.Keys.F1
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(141, 22)
        Me.ToolStripMenuItem11.Text = "&Contents"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.Image = My.Resources.Resources.LOGO32
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.ShortcutKeys = System.Windows.Forms.Keys.F10
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(141, 22)
        Me.ToolStripMenuItem12.Text = "&About"
        '
        'TutorialsToolStripMenuItem
        '
        Me.TutorialsToolStripMenuItem.Name = "TutorialsToolStripMenuItem"
        Me.TutorialsToolStripMenuItem.Size = New System.Drawing.Size(141, 22)
        Me.TutorialsToolStripMenuItem.Text = "Tutorials"
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlBodySpec)
        Me.pnlMain.Controls.Add(Me.pnlMaterial)
        Me.pnlMain.Controls.Add(Me.pnlInitialValues)
        Me.pnlMain.Controls.Add(Me.pnlAnalyzer)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 24)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(353, 501)
        Me.pnlMain.TabIndex = 30
        '
        'pnlBodySpec
        '
        Me.pnlBodySpec.Controls.Add(Me.PictureBox3)
        Me.pnlBodySpec.Controls.Add(Me.GroupBox4)
        Me.pnlBodySpec.Controls.Add(Me.GroupBox5)
        Me.pnlBodySpec.Location = New System.Drawing.Point(0, 0)
        Me.pnlBodySpec.Name = "pnlBodySpec"
        Me.pnlBodySpec.Size = New System.Drawing.Size(352, 502)
        Me.pnlBodySpec.TabIndex = 34
        Me.pnlBodySpec.TabStop = False
        '
        'PictureBox3
        '
        Me.PictureBox3.Image = My.Resources.Resources.BODY_GEO
        Me.PictureBox3.Location = New System.Drawing.Point(6, 351)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(339, 147)
        Me.PictureBox3.TabIndex = 1
        Me.PictureBox3.TabStop = False
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.dgvBodySpec)
        Me.GroupBox4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox4.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox4.Location = New System.Drawing.Point(6, 121)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(341, 227)
        Me.GroupBox4.TabIndex = 7
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "Bank/Dam Body Geometry (all values are in meters)"
        '
        'dgvBodySpec
        '
        Me.dgvBodySpec.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgvBodySpec.AutoGenerateColumns = False
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.MenuHighlight
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBodySpec.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.dgvBodySpec.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dgvBodySpec.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SPIDDataGridViewTextBoxColumn, Me.BodyNameDataGridViewTextBoxColumn, Me.TWDataGridViewTextBoxColumn, Me.TLDataGridViewTextBoxColumn, Me.BLDataGridViewTextBoxColumn, Me.USSlopeDataGridViewTextBoxColumn, Me.DSSlopeDataGridViewTextBoxColumn, Me.OffsetDataGridViewTextBoxColumn, Me.Delete})
        Me.dgvBodySpec.DataSource = Me.BodySpecBindingSource
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle11.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle11.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle11.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBodySpec.DefaultCellStyle = DataGridViewCellStyle11
        Me.dgvBodySpec.Location = New System.Drawing.Point(3, 16)
        Me.dgvBodySpec.Name = "dgvBodySpec"
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dgvBodySpec.RowHeadersDefaultCellStyle = DataGridViewCellStyle12
        Me.dgvBodySpec.RowHeadersVisible = False
        Me.dgvBodySpec.RowHeadersWidth = 20
        Me.dgvBodySpec.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.dgvBodySpec.Size = New System.Drawing.Size(335, 205)
        Me.dgvBodySpec.TabIndex = 0
        '
        'SPIDDataGridViewTextBoxColumn
        '
        Me.SPIDDataGridViewTextBoxColumn.DataPropertyName = "SPID"
        Me.SPIDDataGridViewTextBoxColumn.HeaderText = "SPID"
        Me.SPIDDataGridViewTextBoxColumn.Name = "SPIDDataGridViewTextBoxColumn"
        Me.SPIDDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.SPIDDataGridViewTextBoxColumn.Visible = False
        '
        'BodyNameDataGridViewTextBoxColumn
        '
        Me.BodyNameDataGridViewTextBoxColumn.DataPropertyName = "BodyName"
        Me.BodyNameDataGridViewTextBoxColumn.HeaderText = "Name"
        Me.BodyNameDataGridViewTextBoxColumn.MinimumWidth = 50
        Me.BodyNameDataGridViewTextBoxColumn.Name = "BodyNameDataGridViewTextBoxColumn"
        Me.BodyNameDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.BodyNameDataGridViewTextBoxColumn.Width = 70
        '
        'TWDataGridViewTextBoxColumn
        '
        Me.TWDataGridViewTextBoxColumn.DataPropertyName = "TW"
        Me.TWDataGridViewTextBoxColumn.HeaderText = "Top Width"
        Me.TWDataGridViewTextBoxColumn.Name = "TWDataGridViewTextBoxColumn"
        Me.TWDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TWDataGridViewTextBoxColumn.Width = 35
        '
        'TLDataGridViewTextBoxColumn
        '
        Me.TLDataGridViewTextBoxColumn.DataPropertyName = "TL"
        Me.TLDataGridViewTextBoxColumn.HeaderText = "Top Level"
        Me.TLDataGridViewTextBoxColumn.Name = "TLDataGridViewTextBoxColumn"
        Me.TLDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.TLDataGridViewTextBoxColumn.Width = 35
        '
        'BLDataGridViewTextBoxColumn
        '
        Me.BLDataGridViewTextBoxColumn.DataPropertyName = "BL"
        Me.BLDataGridViewTextBoxColumn.HeaderText = "Bottom Level"
        Me.BLDataGridViewTextBoxColumn.Name = "BLDataGridViewTextBoxColumn"
        Me.BLDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.BLDataGridViewTextBoxColumn.Width = 42
        '
        'USSlopeDataGridViewTextBoxColumn
        '
        Me.USSlopeDataGridViewTextBoxColumn.DataPropertyName = "US_Slope"
        Me.USSlopeDataGridViewTextBoxColumn.HeaderText = "U/S Slope"
        Me.USSlopeDataGridViewTextBoxColumn.Name = "USSlopeDataGridViewTextBoxColumn"
        Me.USSlopeDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.USSlopeDataGridViewTextBoxColumn.Width = 35
        '
        'DSSlopeDataGridViewTextBoxColumn
        '
        Me.DSSlopeDataGridViewTextBoxColumn.DataPropertyName = "DS_Slope"
        Me.DSSlopeDataGridViewTextBoxColumn.HeaderText = "D/S Slope"
        Me.DSSlopeDataGridViewTextBoxColumn.Name = "DSSlopeDataGridViewTextBoxColumn"
        Me.DSSlopeDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.DSSlopeDataGridViewTextBoxColumn.Width = 35
        '
        'OffsetDataGridViewTextBoxColumn
        '
        Me.OffsetDataGridViewTextBoxColumn.DataPropertyName = "Offset"
        Me.OffsetDataGridViewTextBoxColumn.HeaderText = "Offset"
        Me.OffsetDataGridViewTextBoxColumn.Name = "OffsetDataGridViewTextBoxColumn"
        Me.OffsetDataGridViewTextBoxColumn.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        Me.OffsetDataGridViewTextBoxColumn.Width = 40
        '
        'Delete
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle10.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle10.NullValue = CType(resources.GetObject("DataGridViewCellStyle10.NullValue"), Object)
        DataGridViewCellStyle10.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle10.SelectionForeColor = System.Drawing.Color.White
        Me.Delete.DefaultCellStyle = DataGridViewCellStyle10
        Me.Delete.HeaderText = ""
        Me.Delete.Image = My.Resources.Resources.DeleteHS
        Me.Delete.Name = "Delete"
        Me.Delete.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Delete.ToolTipText = "Delete Geometry"
        Me.Delete.Width = 20
        '
        'BodySpecBindingSource
        '
        Me.BodySpecBindingSource.DataMember = "BodySpec"
        Me.BodySpecBindingSource.DataSource = Me.Material
        '
        'Material
        '
        Me.Material.DataSetName = "Material"
        Me.Material.SchemaSerializationMode = System.Data.SchemaSerializationMode.IncludeSchema
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.btnBodySpecNext)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Controls.Add(Me.txtTBL)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.txtTWL)
        Me.GroupBox5.Controls.Add(Me.Label5)
        Me.GroupBox5.Controls.Add(Me.txtMDDL)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.txtFRL)
        Me.GroupBox5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox5.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox5.Location = New System.Drawing.Point(6, 9)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(341, 110)
        Me.GroupBox5.TabIndex = 6
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Levels (all values are in meters)"
        '
        'btnBodySpecNext
        '
        Me.btnBodySpecNext.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btnBodySpecNext.ForeColor = System.Drawing.Color.Black
        Me.btnBodySpecNext.Location = New System.Drawing.Point(261, 82)
        Me.btnBodySpecNext.Name = "btnBodySpecNext"
        Me.btnBodySpecNext.Size = New System.Drawing.Size(75, 23)
        Me.btnBodySpecNext.TabIndex = 10
        Me.btnBodySpecNext.Text = "Ne&xt"
        Me.btnBodySpecNext.UseVisualStyleBackColor = True
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Location = New System.Drawing.Point(6, 17)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(104, 14)
        Me.Label7.TabIndex = 7
        Me.Label7.Text = "Bank/Dam Top Level"
        '
        'txtTBL
        '
        Me.txtTBL.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.LevelsBindingSource, "TBL", True))
        Me.txtTBL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTBL.ForeColor = System.Drawing.Color.Black
        Me.txtTBL.Location = New System.Drawing.Point(192, 14)
        Me.txtTBL.Name = "txtTBL"
        Me.txtTBL.Size = New System.Drawing.Size(45, 20)
        Me.txtTBL.TabIndex = 6
        Me.txtTBL.Text = "260"
        '
        'LevelsBindingSource
        '
        Me.LevelsBindingSource.DataMember = "Levels"
        Me.LevelsBindingSource.DataSource = Me.Material
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Location = New System.Drawing.Point(6, 86)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(83, 14)
        Me.Label4.TabIndex = 5
        Me.Label4.Text = "Tail Water Level"
        '
        'txtTWL
        '
        Me.txtTWL.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.LevelsBindingSource, "TWL", True))
        Me.txtTWL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtTWL.ForeColor = System.Drawing.Color.Black
        Me.txtTWL.Location = New System.Drawing.Point(192, 83)
        Me.txtTWL.Name = "txtTWL"
        Me.txtTWL.Size = New System.Drawing.Size(45, 20)
        Me.txtTWL.TabIndex = 4
        Me.txtTWL.Text = "250"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Black
        Me.Label5.Location = New System.Drawing.Point(6, 63)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(142, 14)
        Me.Label5.TabIndex = 3
        Me.Label5.Text = "Maximum Draw Down Level"
        '
        'txtMDDL
        '
        Me.txtMDDL.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.LevelsBindingSource, "MDDL", True))
        Me.txtMDDL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtMDDL.ForeColor = System.Drawing.Color.Black
        Me.txtMDDL.Location = New System.Drawing.Point(192, 60)
        Me.txtMDDL.Name = "txtMDDL"
        Me.txtMDDL.Size = New System.Drawing.Size(45, 20)
        Me.txtMDDL.TabIndex = 2
        Me.txtMDDL.Text = "251"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(6, 40)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(102, 14)
        Me.Label6.TabIndex = 1
        Me.Label6.Text = "Full Reservoir Level"
        '
        'txtFRL
        '
        Me.txtFRL.DataBindings.Add(New System.Windows.Forms.Binding("Text", Me.LevelsBindingSource, "FRL", True))
        Me.txtFRL.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtFRL.ForeColor = System.Drawing.Color.Black
        Me.txtFRL.Location = New System.Drawing.Point(192, 37)
        Me.txtFRL.Name = "txtFRL"
        Me.txtFRL.Size = New System.Drawing.Size(45, 20)
        Me.txtFRL.TabIndex = 0
        Me.txtFRL.Text = "257"
        '
        'pnlMaterial
        '
        Me.pnlMaterial.Controls.Add(Me.GroupBox1)
        Me.pnlMaterial.Location = New System.Drawing.Point(0, 0)
        Me.pnlMaterial.Name = "pnlMaterial"
        Me.pnlMaterial.Size = New System.Drawing.Size(349, 500)
        Me.pnlMaterial.TabIndex = 35
        Me.pnlMaterial.Visible = False
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.btnMAtSpecBack)
        Me.GroupBox1.Controls.Add(Me.btnRefresh)
        Me.GroupBox1.Controls.Add(Me.MaterialsDataGridView)
        Me.GroupBox1.Controls.Add(Me.btnMatSpecNext)
        Me.GroupBox1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(341, 493)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Material Specification"
        '
        'btnMAtSpecBack
        '
        Me.btnMAtSpecBack.BackColor = System.Drawing.SystemColors.Control
        Me.btnMAtSpecBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMAtSpecBack.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMAtSpecBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMAtSpecBack.Location = New System.Drawing.Point(177, 463)
        Me.btnMAtSpecBack.Name = "btnMAtSpecBack"
        Me.btnMAtSpecBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMAtSpecBack.Size = New System.Drawing.Size(78, 25)
        Me.btnMAtSpecBack.TabIndex = 36
        Me.btnMAtSpecBack.Text = "Back"
        Me.btnMAtSpecBack.UseVisualStyleBackColor = False
        '
        'btnRefresh
        '
        Me.btnRefresh.BackColor = System.Drawing.SystemColors.Control
        Me.btnRefresh.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnRefresh.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnRefresh.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnRefresh.Location = New System.Drawing.Point(96, 463)
        Me.btnRefresh.Name = "btnRefresh"
        Me.btnRefresh.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnRefresh.Size = New System.Drawing.Size(78, 25)
        Me.btnRefresh.TabIndex = 35
        Me.btnRefresh.Text = "Refresh"
        Me.btnRefresh.UseVisualStyleBackColor = False
        '
        'MaterialsDataGridView
        '
        Me.MaterialsDataGridView.AllowUserToAddRows = False
        Me.MaterialsDataGridView.AutoGenerateColumns = False
        Me.MaterialsDataGridView.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DataGridViewTextBoxColumn1, Me.DataGridViewTextBoxColumn2, Me.DataGridViewTextBoxColumn3, Me.dgvcDensity, Me.dgvcCee, Me.dgvcPhi})
        Me.MaterialsDataGridView.DataSource = Me.MaterialsBindingSource
        Me.MaterialsDataGridView.Location = New System.Drawing.Point(3, 15)
        Me.MaterialsDataGridView.Name = "MaterialsDataGridView"
        Me.MaterialsDataGridView.RowHeadersVisible = False
        Me.MaterialsDataGridView.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.MaterialsDataGridView.Size = New System.Drawing.Size(332, 442)
        Me.MaterialsDataGridView.TabIndex = 34
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "MID"
        Me.DataGridViewTextBoxColumn1.HeaderText = "MID"
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.Visible = False
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "Name"
        Me.DataGridViewTextBoxColumn2.HeaderText = "Bank Body Name"
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.Width = 150
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "handle"
        Me.DataGridViewTextBoxColumn3.HeaderText = "handle"
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.Visible = False
        '
        'dgvcDensity
        '
        Me.dgvcDensity.DataPropertyName = "Density"
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.dgvcDensity.DefaultCellStyle = DataGridViewCellStyle8
        Me.dgvcDensity.HeaderText = "Density"
        Me.dgvcDensity.Name = "dgvcDensity"
        Me.dgvcDensity.Width = 60
        '
        'dgvcCee
        '
        Me.dgvcCee.DataPropertyName = "Cee"
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle9.Format = "N2"
        Me.dgvcCee.DefaultCellStyle = DataGridViewCellStyle9
        Me.dgvcCee.HeaderText = "Cee"
        Me.dgvcCee.Name = "dgvcCee"
        Me.dgvcCee.Width = 60
        '
        'dgvcPhi
        '
        Me.dgvcPhi.DataPropertyName = "Phi"
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle7.Format = "N2"
        Me.dgvcPhi.DefaultCellStyle = DataGridViewCellStyle7
        Me.dgvcPhi.HeaderText = "Phi"
        Me.dgvcPhi.Name = "dgvcPhi"
        Me.dgvcPhi.Width = 40
        '
        'MaterialsBindingSource
        '
        Me.MaterialsBindingSource.DataMember = "Materials"
        Me.MaterialsBindingSource.DataSource = Me.Material
        '
        'btnMatSpecNext
        '
        Me.btnMatSpecNext.BackColor = System.Drawing.SystemColors.Control
        Me.btnMatSpecNext.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnMatSpecNext.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnMatSpecNext.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnMatSpecNext.Location = New System.Drawing.Point(257, 463)
        Me.btnMatSpecNext.Name = "btnMatSpecNext"
        Me.btnMatSpecNext.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnMatSpecNext.Size = New System.Drawing.Size(78, 25)
        Me.btnMatSpecNext.TabIndex = 33
        Me.btnMatSpecNext.Text = "Next"
        Me.btnMatSpecNext.UseVisualStyleBackColor = False
        '
        'pnlInitialValues
        '
        Me.pnlInitialValues.Controls.Add(Me.PictureBox1)
        Me.pnlInitialValues.Controls.Add(Me.GroupBox2)
        Me.pnlInitialValues.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlInitialValues.Location = New System.Drawing.Point(0, 0)
        Me.pnlInitialValues.Name = "pnlInitialValues"
        Me.pnlInitialValues.Size = New System.Drawing.Size(350, 501)
        Me.pnlInitialValues.TabIndex = 36
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.PictureBox1.Image = My.Resources.Resources.Slope1
        Me.PictureBox1.Location = New System.Drawing.Point(6, 234)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(339, 263)
        Me.PictureBox1.TabIndex = 31
        Me.PictureBox1.TabStop = False
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.btnIniValBack)
        Me.GroupBox2.Controls.Add(Me.btnIniValNext)
        Me.GroupBox2.Controls.Add(Me.txtNI)
        Me.GroupBox2.Controls.Add(Me.txtEC)
        Me.GroupBox2.Controls.Add(Me.Command1)
        Me.GroupBox2.Controls.Add(Me._Label1_8)
        Me.GroupBox2.Controls.Add(Me.txtLI)
        Me.GroupBox2.Controls.Add(Me._Label1_1)
        Me.GroupBox2.Controls.Add(Me.txtLMY)
        Me.GroupBox2.Controls.Add(Me._Label1_2)
        Me.GroupBox2.Controls.Add(Me.txtLMX)
        Me.GroupBox2.Controls.Add(Me._Label1_3)
        Me.GroupBox2.Controls.Add(Me.txtSW)
        Me.GroupBox2.Controls.Add(Me.txtIR)
        Me.GroupBox2.Controls.Add(Me._Label1_7)
        Me.GroupBox2.Controls.Add(Me.txtRI)
        Me.GroupBox2.Controls.Add(Me._Label1_6)
        Me.GroupBox2.Controls.Add(Me._Label1_4)
        Me.GroupBox2.Controls.Add(Me._Label1_5)
        Me.GroupBox2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox2.Location = New System.Drawing.Point(6, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(339, 230)
        Me.GroupBox2.TabIndex = 21
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Initial Values"
        '
        'btnIniValBack
        '
        Me.btnIniValBack.BackColor = System.Drawing.SystemColors.Control
        Me.btnIniValBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnIniValBack.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnIniValBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnIniValBack.Location = New System.Drawing.Point(152, 200)
        Me.btnIniValBack.Name = "btnIniValBack"
        Me.btnIniValBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnIniValBack.Size = New System.Drawing.Size(83, 23)
        Me.btnIniValBack.TabIndex = 37
        Me.btnIniValBack.Text = "Back"
        Me.btnIniValBack.UseVisualStyleBackColor = False
        '
        'btnIniValNext
        '
        Me.btnIniValNext.ForeColor = System.Drawing.Color.Black
        Me.btnIniValNext.Location = New System.Drawing.Point(238, 200)
        Me.btnIniValNext.Name = "btnIniValNext"
        Me.btnIniValNext.Size = New System.Drawing.Size(83, 23)
        Me.btnIniValNext.TabIndex = 32
        Me.btnIniValNext.Text = "Ne&xt"
        Me.btnIniValNext.UseVisualStyleBackColor = True
        '
        'txtNI
        '
        Me.txtNI.AcceptsReturn = True
        Me.txtNI.BackColor = System.Drawing.SystemColors.Window
        Me.txtNI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtNI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtNI.Location = New System.Drawing.Point(282, 59)
        Me.txtNI.MaxLength = 0
        Me.txtNI.Name = "txtNI"
        Me.txtNI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtNI.Size = New System.Drawing.Size(34, 20)
        Me.txtNI.TabIndex = 5
        Me.txtNI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtEC
        '
        Me.txtEC.AcceptsReturn = True
        Me.txtEC.BackColor = System.Drawing.SystemColors.Window
        Me.txtEC.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEC.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtEC.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEC.Location = New System.Drawing.Point(282, 169)
        Me.txtEC.MaxLength = 0
        Me.txtEC.Name = "txtEC"
        Me.txtEC.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtEC.Size = New System.Drawing.Size(34, 20)
        Me.txtEC.TabIndex = 10
        Me.txtEC.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Command1
        '
        Me.Command1.BackColor = System.Drawing.SystemColors.Control
        Me.Command1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Command1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Command1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Command1.Location = New System.Drawing.Point(66, 200)
        Me.Command1.Name = "Command1"
        Me.Command1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Command1.Size = New System.Drawing.Size(83, 23)
        Me.Command1.TabIndex = 2
        Me.Command1.Text = "&Save Settings"
        Me.Command1.UseVisualStyleBackColor = False
        '
        '_Label1_8
        '
        Me._Label1_8.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_8.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_8.Location = New System.Drawing.Point(7, 17)
        Me._Label1_8.Name = "_Label1_8"
        Me._Label1_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_8.Size = New System.Drawing.Size(164, 18)
        Me._Label1_8.TabIndex = 11
        Me._Label1_8.Text = "Slip Circle Radius (m)"
        Me._Label1_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLI
        '
        Me.txtLI.AcceptsReturn = True
        Me.txtLI.BackColor = System.Drawing.SystemColors.Window
        Me.txtLI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLI.Location = New System.Drawing.Point(282, 147)
        Me.txtLI.MaxLength = 0
        Me.txtLI.Name = "txtLI"
        Me.txtLI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLI.Size = New System.Drawing.Size(34, 20)
        Me.txtLI.TabIndex = 9
        Me.txtLI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Label1_1
        '
        Me._Label1_1.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_1.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_1.Location = New System.Drawing.Point(7, 39)
        Me._Label1_1.Name = "_Label1_1"
        Me._Label1_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_1.Size = New System.Drawing.Size(164, 17)
        Me._Label1_1.TabIndex = 12
        Me._Label1_1.Text = "Radius Increment (m)"
        Me._Label1_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLMY
        '
        Me.txtLMY.AcceptsReturn = True
        Me.txtLMY.BackColor = System.Drawing.SystemColors.Window
        Me.txtLMY.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLMY.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLMY.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLMY.Location = New System.Drawing.Point(282, 125)
        Me.txtLMY.MaxLength = 0
        Me.txtLMY.Name = "txtLMY"
        Me.txtLMY.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLMY.Size = New System.Drawing.Size(34, 20)
        Me.txtLMY.TabIndex = 8
        Me.txtLMY.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Label1_2
        '
        Me._Label1_2.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_2.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_2.Location = New System.Drawing.Point(7, 61)
        Me._Label1_2.Name = "_Label1_2"
        Me._Label1_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_2.Size = New System.Drawing.Size(164, 17)
        Me._Label1_2.TabIndex = 13
        Me._Label1_2.Text = "Number of Iterations"
        Me._Label1_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtLMX
        '
        Me.txtLMX.AcceptsReturn = True
        Me.txtLMX.BackColor = System.Drawing.SystemColors.Window
        Me.txtLMX.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtLMX.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtLMX.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtLMX.Location = New System.Drawing.Point(282, 103)
        Me.txtLMX.MaxLength = 0
        Me.txtLMX.Name = "txtLMX"
        Me.txtLMX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtLMX.Size = New System.Drawing.Size(34, 20)
        Me.txtLMX.TabIndex = 7
        Me.txtLMX.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Label1_3
        '
        Me._Label1_3.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_3.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_3.Location = New System.Drawing.Point(7, 83)
        Me._Label1_3.Name = "_Label1_3"
        Me._Label1_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_3.Size = New System.Drawing.Size(164, 17)
        Me._Label1_3.TabIndex = 14
        Me._Label1_3.Text = "Slice Width (m)"
        Me._Label1_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtSW
        '
        Me.txtSW.AcceptsReturn = True
        Me.txtSW.BackColor = System.Drawing.SystemColors.Window
        Me.txtSW.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSW.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtSW.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSW.Location = New System.Drawing.Point(282, 81)
        Me.txtSW.MaxLength = 0
        Me.txtSW.Name = "txtSW"
        Me.txtSW.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtSW.Size = New System.Drawing.Size(34, 20)
        Me.txtSW.TabIndex = 6
        Me.txtSW.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtIR
        '
        Me.txtIR.AcceptsReturn = True
        Me.txtIR.BackColor = System.Drawing.SystemColors.Window
        Me.txtIR.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtIR.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtIR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtIR.Location = New System.Drawing.Point(282, 15)
        Me.txtIR.MaxLength = 0
        Me.txtIR.Name = "txtIR"
        Me.txtIR.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtIR.Size = New System.Drawing.Size(34, 20)
        Me.txtIR.TabIndex = 3
        Me.txtIR.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Label1_7
        '
        Me._Label1_7.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_7.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_7.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_7.Location = New System.Drawing.Point(8, 171)
        Me._Label1_7.Name = "_Label1_7"
        Me._Label1_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_7.Size = New System.Drawing.Size(164, 17)
        Me._Label1_7.TabIndex = 18
        Me._Label1_7.Text = "EQ Coefft"
        Me._Label1_7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtRI
        '
        Me.txtRI.AcceptsReturn = True
        Me.txtRI.BackColor = System.Drawing.SystemColors.Window
        Me.txtRI.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtRI.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRI.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtRI.Location = New System.Drawing.Point(282, 37)
        Me.txtRI.MaxLength = 0
        Me.txtRI.Name = "txtRI"
        Me.txtRI.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtRI.Size = New System.Drawing.Size(34, 20)
        Me.txtRI.TabIndex = 4
        Me.txtRI.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_Label1_6
        '
        Me._Label1_6.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_6.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_6.Location = New System.Drawing.Point(8, 149)
        Me._Label1_6.Name = "_Label1_6"
        Me._Label1_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_6.Size = New System.Drawing.Size(164, 17)
        Me._Label1_6.TabIndex = 17
        Me._Label1_6.Text = "Locus Increment (m)"
        Me._Label1_6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label1_4
        '
        Me._Label1_4.AutoSize = True
        Me._Label1_4.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_4.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_4.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_4.Location = New System.Drawing.Point(7, 105)
        Me._Label1_4.Name = "_Label1_4"
        Me._Label1_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_4.Size = New System.Drawing.Size(213, 14)
        Me._Label1_4.TabIndex = 15
        Me._Label1_4.Text = "Nr of Locus Movement Steps in X Direction"
        Me._Label1_4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_Label1_5
        '
        Me._Label1_5.AutoSize = True
        Me._Label1_5.BackColor = System.Drawing.SystemColors.Control
        Me._Label1_5.Cursor = System.Windows.Forms.Cursors.Default
        Me._Label1_5.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me._Label1_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me._Label1_5.Location = New System.Drawing.Point(7, 127)
        Me._Label1_5.Name = "_Label1_5"
        Me._Label1_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._Label1_5.Size = New System.Drawing.Size(214, 14)
        Me._Label1_5.TabIndex = 16
        Me._Label1_5.Text = "Nr of Locus Movement Steps in Y Direction"
        Me._Label1_5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'pnlAnalyzer
        '
        Me.pnlAnalyzer.Controls.Add(Me.PictureBox2)
        Me.pnlAnalyzer.Controls.Add(Me.GroupBox6)
        Me.pnlAnalyzer.Location = New System.Drawing.Point(0, 0)
        Me.pnlAnalyzer.Name = "pnlAnalyzer"
        Me.pnlAnalyzer.Size = New System.Drawing.Size(352, 501)
        Me.pnlAnalyzer.TabIndex = 37
        '
        'PictureBox2
        '
        Me.PictureBox2.BackColor = System.Drawing.Color.FromArgb(CType(CType(156, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(29, Byte), Integer))
        Me.PictureBox2.Image = My.Resources.Resources.Slope1
        Me.PictureBox2.Location = New System.Drawing.Point(7, 234)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(338, 262)
        Me.PictureBox2.TabIndex = 31
        Me.PictureBox2.TabStop = False
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.btnAnalyBack)
        Me.GroupBox6.Controls.Add(Me.Label1)
        Me.GroupBox6.Controls.Add(Me.chkAutoRun)
        Me.GroupBox6.Controls.Add(Me.btnAnalyze)
        Me.GroupBox6.Controls.Add(Me.rbSteadySeepageEQ)
        Me.GroupBox6.Controls.Add(Me.rbSteadySeepageNormal)
        Me.GroupBox6.Controls.Add(Me.rbDrawDownEQ)
        Me.GroupBox6.Controls.Add(Me.rbDrawDownNormal)
        Me.GroupBox6.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox6.ForeColor = System.Drawing.Color.Navy
        Me.GroupBox6.Location = New System.Drawing.Point(4, 5)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(344, 221)
        Me.GroupBox6.TabIndex = 22
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Analyzing Conditions"
        '
        'btnAnalyBack
        '
        Me.btnAnalyBack.BackColor = System.Drawing.SystemColors.Control
        Me.btnAnalyBack.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnAnalyBack.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnalyBack.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAnalyBack.Location = New System.Drawing.Point(141, 190)
        Me.btnAnalyBack.Name = "btnAnalyBack"
        Me.btnAnalyBack.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnAnalyBack.Size = New System.Drawing.Size(98, 25)
        Me.btnAnalyBack.TabIndex = 7
        Me.btnAnalyBack.Text = "Back"
        Me.btnAnalyBack.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Arial", 7.0!)
        Me.Label1.Location = New System.Drawing.Point(8, 140)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(332, 46)
        Me.Label1.TabIndex = 6
        Me.Label1.Text = "(Auto Run mode assumes Locus point of slip circle one radius away from datum poin" & _
            "t in X-direction and half radius above the datum point in Y-direction)"
        '
        'chkAutoRun
        '
        Me.chkAutoRun.AutoSize = True
        Me.chkAutoRun.Location = New System.Drawing.Point(10, 120)
        Me.chkAutoRun.Name = "chkAutoRun"
        Me.chkAutoRun.Size = New System.Drawing.Size(76, 18)
        Me.chkAutoRun.TabIndex = 5
        Me.chkAutoRun.Text = "Auto Run"
        Me.chkAutoRun.UseVisualStyleBackColor = True
        '
        'btnAnalyze
        '
        Me.btnAnalyze.BackColor = System.Drawing.SystemColors.Control
        Me.btnAnalyze.Cursor = System.Windows.Forms.Cursors.Default
        Me.btnAnalyze.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAnalyze.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnAnalyze.Location = New System.Drawing.Point(243, 190)
        Me.btnAnalyze.Name = "btnAnalyze"
        Me.btnAnalyze.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.btnAnalyze.Size = New System.Drawing.Size(98, 25)
        Me.btnAnalyze.TabIndex = 4
        Me.btnAnalyze.Text = "&Analyze"
        Me.btnAnalyze.UseVisualStyleBackColor = False
        '
        'rbSteadySeepageEQ
        '
        Me.rbSteadySeepageEQ.AutoSize = True
        Me.rbSteadySeepageEQ.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSteadySeepageEQ.ForeColor = System.Drawing.Color.Black
        Me.rbSteadySeepageEQ.Location = New System.Drawing.Point(10, 85)
        Me.rbSteadySeepageEQ.Name = "rbSteadySeepageEQ"
        Me.rbSteadySeepageEQ.Size = New System.Drawing.Size(195, 18)
        Me.rbSteadySeepageEQ.TabIndex = 3
        Me.rbSteadySeepageEQ.Text = "Steady Seepage Earth &Quake (D/S)"
        Me.rbSteadySeepageEQ.UseVisualStyleBackColor = True
        '
        'rbSteadySeepageNormal
        '
        Me.rbSteadySeepageNormal.AutoSize = True
        Me.rbSteadySeepageNormal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbSteadySeepageNormal.ForeColor = System.Drawing.Color.Black
        Me.rbSteadySeepageNormal.Location = New System.Drawing.Point(10, 63)
        Me.rbSteadySeepageNormal.Name = "rbSteadySeepageNormal"
        Me.rbSteadySeepageNormal.Size = New System.Drawing.Size(169, 18)
        Me.rbSteadySeepageNormal.TabIndex = 2
        Me.rbSteadySeepageNormal.Text = "S&teady Seepage Normal (D/S)"
        Me.rbSteadySeepageNormal.UseVisualStyleBackColor = True
        '
        'rbDrawDownEQ
        '
        Me.rbDrawDownEQ.AutoSize = True
        Me.rbDrawDownEQ.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDrawDownEQ.ForeColor = System.Drawing.Color.Black
        Me.rbDrawDownEQ.Location = New System.Drawing.Point(10, 41)
        Me.rbDrawDownEQ.Name = "rbDrawDownEQ"
        Me.rbDrawDownEQ.Size = New System.Drawing.Size(174, 18)
        Me.rbDrawDownEQ.TabIndex = 1
        Me.rbDrawDownEQ.Text = "Draw Down &Earth Quake (U/S)"
        Me.rbDrawDownEQ.UseVisualStyleBackColor = True
        '
        'rbDrawDownNormal
        '
        Me.rbDrawDownNormal.AutoSize = True
        Me.rbDrawDownNormal.Checked = True
        Me.rbDrawDownNormal.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.rbDrawDownNormal.ForeColor = System.Drawing.Color.Black
        Me.rbDrawDownNormal.Location = New System.Drawing.Point(10, 19)
        Me.rbDrawDownNormal.Name = "rbDrawDownNormal"
        Me.rbDrawDownNormal.Size = New System.Drawing.Size(148, 18)
        Me.rbDrawDownNormal.TabIndex = 0
        Me.rbDrawDownNormal.TabStop = True
        Me.rbDrawDownNormal.Text = "&Draw Down Normal (U/S)"
        Me.rbDrawDownNormal.UseVisualStyleBackColor = True
        '
        'DataGridViewImageColumn1
        '
        DataGridViewCellStyle16.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle16.BackColor = System.Drawing.Color.White
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle16.NullValue = CType(resources.GetObject("DataGridViewCellStyle16.NullValue"), Object)
        DataGridViewCellStyle16.SelectionBackColor = System.Drawing.Color.White
        DataGridViewCellStyle16.SelectionForeColor = System.Drawing.Color.White
        Me.DataGridViewImageColumn1.DefaultCellStyle = DataGridViewCellStyle16
        Me.DataGridViewImageColumn1.HeaderText = "Del"
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.DeleteHS
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        Me.DataGridViewImageColumn1.ToolTipText = "Delete Geometry"
        Me.DataGridViewImageColumn1.Width = 20
        '
        'pbCADLoading
        '
        Me.pbCADLoading.BackColor = System.Drawing.Color.Transparent
        Me.pbCADLoading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pbCADLoading.Image = My.Resources.Resources.AutoCAD_Ani
        Me.pbCADLoading.Location = New System.Drawing.Point(0, 0)
        Me.pbCADLoading.Name = "pbCADLoading"
        Me.pbCADLoading.Size = New System.Drawing.Size(353, 525)
        Me.pbCADLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbCADLoading.TabIndex = 31
        Me.pbCADLoading.TabStop = False
        '
        'MelneraForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(353, 525)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.MainMenu1)
        Me.Controls.Add(Me.pbCADLoading)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.Font = New System.Drawing.Font("Arial", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ForeColor = System.Drawing.SystemColors.Desktop
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(10, 48)
        Me.MaximizeBox = False
        Me.MaximumSize = New System.Drawing.Size(704, 553)
        Me.MinimumSize = New System.Drawing.Size(225, 300)
        Me.Name = "MelneraForm"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Text = "AEC Slope"
        Me.TopMost = True
        Me.MainMenu1.ResumeLayout(False)
        Me.MainMenu1.PerformLayout()
        CType(Me.mnuFile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlBodySpec.ResumeLayout(False)
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        CType(Me.dgvBodySpec, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.BodySpecBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Material, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.LevelsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMaterial.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        CType(Me.MaterialsDataGridView, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.MaterialsBindingSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlInitialValues.ResumeLayout(False)
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.pnlAnalyzer.ResumeLayout(False)
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.pbCADLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
