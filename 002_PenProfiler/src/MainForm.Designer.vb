Partial Class MainForm
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.Lstatus = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdSpa = New Glass.GlassButton
        Me.cmdGer = New Glass.GlassButton
        Me.cmdEng = New Glass.GlassButton
        Me.cmdFra = New Glass.GlassButton
        Me.cmdIta = New Glass.GlassButton
        Me.TimerPhase = New System.Windows.Forms.Timer(Me.components)
        Me.LprogId = New System.Windows.Forms.Label
        Me.LconfigName = New System.Windows.Forms.Label
        Me.TimerRefreshFlow1 = New System.Windows.Forms.Timer(Me.components)
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Lver = New System.Windows.Forms.Label
        Me.statusStripPanel = New System.Windows.Forms.Panel
        Me.toolStripPanel = New System.Windows.Forms.Panel
        Me.LadditionalInfo = New System.Windows.Forms.Label
        Me.saveConfigButton = New LordalorButton
        Me.quanorexTab5 = New LordalorButton
        Me.quanorexTab4 = New LordalorButton
        Me.quanorexTab3 = New LordalorButton
        Me.quanorexTab2 = New LordalorButton
        Me.quanorexTab1 = New LordalorButton
        Me.toolstripLordalorButton = New LordalorButton
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.TabControl1 = New CForms.CTabControl
        Me.languageTabPage = New System.Windows.Forms.TabPage
        Me.cmdSearch = New LordalorButton
        Me.PanelLanguage = New System.Windows.Forms.Panel
        Me.selectModeTabPage = New System.Windows.Forms.TabPage
        Me.Label9 = New System.Windows.Forms.Label
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.penButton = New System.Windows.Forms.Button
        Me.standardModeButton = New System.Windows.Forms.Button
        Me.cloModeButton = New System.Windows.Forms.Button
        Me.cloMenuTabPage = New System.Windows.Forms.TabPage
        Me.cloMenuWebLabel = New System.Windows.Forms.Label
        Me.cloMenuWebButton = New System.Windows.Forms.Button
        Me.cloMenuPCLabel = New System.Windows.Forms.Label
        Me.cloMenuNewLabel = New System.Windows.Forms.Label
        Me.cloMenuNewButton = New System.Windows.Forms.Button
        Me.cloMenuPCButton = New System.Windows.Forms.Button
        Me.dimProfilesTabPage = New System.Windows.Forms.TabPage
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.dimProfilesTabControl = New CForms.CTabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.dimHelpLabel1 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Mtrackbar61 = New MultiTrackbar.Mtrackbar6
        Me.Flow1 = New System.Windows.Forms.FlowLayoutPanel
        Me.DimPanel1 = New DimPanel
        Me.midnightCheckBox1 = New System.Windows.Forms.CheckBox
        Me.TabPage1b = New System.Windows.Forms.TabPage
        Me.dimHelpLabel2 = New System.Windows.Forms.Label
        Me.Label_1b = New System.Windows.Forms.Label
        Me.addDx1b = New Glass.GlassButton
        Me.AddSx1b = New Glass.GlassButton
        Me.FlowDX1b = New System.Windows.Forms.FlowLayoutPanel
        Me.DimPanelEdit2_1b = New DimPanelEdit
        Me.FlowSX1b = New System.Windows.Forms.FlowLayoutPanel
        Me.DimPanelEdit1_1b = New DimPanelEdit
        Me.PictureBox6 = New System.Windows.Forms.PictureBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.Flow2 = New System.Windows.Forms.FlowLayoutPanel
        Me.DimPanel2 = New DimPanel
        Me.Mtrackbar62 = New MultiTrackbar.Mtrackbar6
        Me.midnightCheckBox2 = New System.Windows.Forms.CheckBox
        Me.TabPage2b = New System.Windows.Forms.TabPage
        Me.Label_2b = New System.Windows.Forms.Label
        Me.AddDx2b = New Glass.GlassButton
        Me.AddSx2b = New Glass.GlassButton
        Me.FlowDX2b = New System.Windows.Forms.FlowLayoutPanel
        Me.DimPanelEdit2_2b = New DimPanelEdit
        Me.FlowSX2b = New System.Windows.Forms.FlowLayoutPanel
        Me.DimPanelEdit1_2b = New DimPanelEdit
        Me.PictureBox5 = New System.Windows.Forms.PictureBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.Mtrackbar63 = New MultiTrackbar.Mtrackbar6
        Me.Flow3 = New System.Windows.Forms.FlowLayoutPanel
        Me.DimPanel3 = New DimPanel
        Me.midnightCheckBox3 = New System.Windows.Forms.CheckBox
        Me.TabPage3b = New System.Windows.Forms.TabPage
        Me.Label_3b = New System.Windows.Forms.Label
        Me.AddDx3b = New Glass.GlassButton
        Me.AddSx3b = New Glass.GlassButton
        Me.FlowDX3b = New System.Windows.Forms.FlowLayoutPanel
        Me.DimPanelEdit2_3b = New DimPanelEdit
        Me.FlowSX3b = New System.Windows.Forms.FlowLayoutPanel
        Me.DimPanelEdit1_3b = New DimPanelEdit
        Me.PictureBox4 = New System.Windows.Forms.PictureBox
        Me.TabPage4 = New System.Windows.Forms.TabPage
        Me.midnightCheckBox4 = New System.Windows.Forms.CheckBox
        Me.Mtrackbar64 = New MultiTrackbar.Mtrackbar6
        Me.Flow4 = New System.Windows.Forms.FlowLayoutPanel
        Me.DimPanel4 = New DimPanel
        Me.TabPage4b = New System.Windows.Forms.TabPage
        Me.Label_4b = New System.Windows.Forms.Label
        Me.AddDx4b = New Glass.GlassButton
        Me.AddSx4b = New Glass.GlassButton
        Me.FlowDx4b = New System.Windows.Forms.FlowLayoutPanel
        Me.DimPanelEdit1 = New DimPanelEdit
        Me.FlowSX4b = New System.Windows.Forms.FlowLayoutPanel
        Me.DimPanelEdit2 = New DimPanelEdit
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.TabPage5 = New System.Windows.Forms.TabPage
        Me.cmdCity = New Glass.GlassButton
        Me.PictureBox3 = New System.Windows.Forms.PictureBox
        Me.PictureBox2 = New System.Windows.Forms.PictureBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Lhours = New System.Windows.Forms.Label
        Me.Lminutes = New System.Windows.Forms.Label
        Me.Ldegree = New System.Windows.Forms.Label
        Me.Toffset = New System.Windows.Forms.NumericUpDown
        Me.Tlong_minutes = New System.Windows.Forms.NumericUpDown
        Me.Tlong_degree = New System.Windows.Forms.NumericUpDown
        Me.Tlat_minutes = New System.Windows.Forms.NumericUpDown
        Me.Tlat_degree = New System.Windows.Forms.NumericUpDown
        Me.Loffset = New System.Windows.Forms.Label
        Me.Llong = New System.Windows.Forms.Label
        Me.Llat = New System.Windows.Forms.Label
        Me.cmdUpdate = New LordalorButton
        Me.cmdArchivio = New LordalorButton
        Me.cmdSave = New LordalorButton
        Me.cmdBack = New LordalorButton
        Me.importConfigTabPage = New System.Windows.Forms.TabPage
        Me.dataGrid1 = New System.Windows.Forms.DataGridView
        Me.Column1 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Tipo = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column2 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column3 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Column4 = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.cloInputParamsTabPage = New System.Windows.Forms.TabPage
        Me.cloParamsEraseButton = New LordalorButton
        Me.cloParamsOkButton = New LordalorButton
        Me.cloParamsTable = New CloParametersPanel
        Me.Label2 = New System.Windows.Forms.Label
        Me.cloResultsTabPage = New System.Windows.Forms.TabPage
        Me.cloResultsTable = New CloResultsTable
        Me.productSelectionTabPage = New System.Windows.Forms.TabPage
        Me.noProductCodeLabel = New System.Windows.Forms.Label
        Me.withProductCodeLabel = New System.Windows.Forms.Label
        Me.withProductCodeButton = New System.Windows.Forms.Button
        Me.noProductCodeButton = New System.Windows.Forms.Button
        Me.newConfigurationHeaderLabel = New System.Windows.Forms.Label
        Me.versionLabel = New System.Windows.Forms.Label
        Me.LordalorHelp1 = New LordalorHelp
        Me.cmdMin = New LordalorMinimize
        Me.cmdQuit = New LordalorRound
        Me.statusStripPanel.SuspendLayout()
        Me.toolStripPanel.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.languageTabPage.SuspendLayout()
        Me.PanelLanguage.SuspendLayout()
        Me.selectModeTabPage.SuspendLayout()
        Me.cloMenuTabPage.SuspendLayout()
        Me.dimProfilesTabPage.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.dimProfilesTabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Flow1.SuspendLayout()
        Me.TabPage1b.SuspendLayout()
        Me.FlowDX1b.SuspendLayout()
        Me.FlowSX1b.SuspendLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Flow2.SuspendLayout()
        Me.TabPage2b.SuspendLayout()
        Me.FlowDX2b.SuspendLayout()
        Me.FlowSX2b.SuspendLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.Flow3.SuspendLayout()
        Me.TabPage3b.SuspendLayout()
        Me.FlowDX3b.SuspendLayout()
        Me.FlowSX3b.SuspendLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.Flow4.SuspendLayout()
        Me.TabPage4b.SuspendLayout()
        Me.FlowDx4b.SuspendLayout()
        Me.FlowSX4b.SuspendLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Toffset, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tlong_minutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tlong_degree, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tlat_minutes, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Tlat_degree, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.importConfigTabPage.SuspendLayout()
        CType(Me.dataGrid1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cloInputParamsTabPage.SuspendLayout()
        Me.cloResultsTabPage.SuspendLayout()
        Me.productSelectionTabPage.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lstatus
        '
        Me.Lstatus.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lstatus.AutoEllipsis = True
        Me.Lstatus.BackColor = System.Drawing.Color.Transparent
        Me.Lstatus.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lstatus.ForeColor = System.Drawing.Color.DimGray
        Me.Lstatus.Location = New System.Drawing.Point(0, 8)
        Me.Lstatus.Name = "Lstatus"
        Me.Lstatus.Size = New System.Drawing.Size(1100, 31)
        Me.Lstatus.TabIndex = 26
        Me.Lstatus.Text = "Individuazione dispositivo"
        Me.Lstatus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdSpa
        '
        Me.cmdSpa.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSpa.BackColor = System.Drawing.Color.LightGray
        Me.cmdSpa.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.cmdSpa.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdSpa.Font = New System.Drawing.Font("Mistral", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSpa.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.cmdSpa.Image = My.Resources.Resources.Spain
        Me.cmdSpa.InnerBorderColor = System.Drawing.Color.Transparent
        Me.cmdSpa.Location = New System.Drawing.Point(171, 3)
        Me.cmdSpa.Name = "cmdSpa"
        Me.cmdSpa.OuterBorderColor = System.Drawing.Color.Transparent
        Me.cmdSpa.ShineColor = System.Drawing.Color.Transparent
        Me.cmdSpa.Size = New System.Drawing.Size(39, 41)
        Me.cmdSpa.TabIndex = 4
        Me.cmdSpa.TabStop = False
        Me.cmdSpa.Tag = "4"
        Me.ToolTip1.SetToolTip(Me.cmdSpa, "Espanyol")
        '
        'cmdGer
        '
        Me.cmdGer.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdGer.BackColor = System.Drawing.Color.LightGray
        Me.cmdGer.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdGer.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdGer.Font = New System.Drawing.Font("Mistral", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdGer.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.cmdGer.Image = My.Resources.Resources.Germany
        Me.cmdGer.InnerBorderColor = System.Drawing.Color.Transparent
        Me.cmdGer.Location = New System.Drawing.Point(130, 3)
        Me.cmdGer.Name = "cmdGer"
        Me.cmdGer.OuterBorderColor = System.Drawing.Color.Transparent
        Me.cmdGer.ShineColor = System.Drawing.Color.Transparent
        Me.cmdGer.Size = New System.Drawing.Size(39, 41)
        Me.cmdGer.TabIndex = 3
        Me.cmdGer.TabStop = False
        Me.cmdGer.Tag = "3"
        Me.ToolTip1.SetToolTip(Me.cmdGer, "Deutsch")
        '
        'cmdEng
        '
        Me.cmdEng.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdEng.BackColor = System.Drawing.Color.LightGray
        Me.cmdEng.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdEng.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdEng.Font = New System.Drawing.Font("Mistral", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdEng.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.cmdEng.Image = My.Resources.Resources.UnitedKingdom
        Me.cmdEng.InnerBorderColor = System.Drawing.Color.Transparent
        Me.cmdEng.Location = New System.Drawing.Point(89, 3)
        Me.cmdEng.Name = "cmdEng"
        Me.cmdEng.OuterBorderColor = System.Drawing.Color.Transparent
        Me.cmdEng.ShineColor = System.Drawing.Color.Transparent
        Me.cmdEng.Size = New System.Drawing.Size(39, 41)
        Me.cmdEng.TabIndex = 2
        Me.cmdEng.TabStop = False
        Me.cmdEng.Tag = "2"
        Me.ToolTip1.SetToolTip(Me.cmdEng, "English")
        '
        'cmdFra
        '
        Me.cmdFra.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdFra.BackColor = System.Drawing.Color.LightGray
        Me.cmdFra.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdFra.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdFra.Font = New System.Drawing.Font("Mistral", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdFra.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.cmdFra.Image = My.Resources.Resources.France
        Me.cmdFra.InnerBorderColor = System.Drawing.Color.Transparent
        Me.cmdFra.Location = New System.Drawing.Point(48, 3)
        Me.cmdFra.Name = "cmdFra"
        Me.cmdFra.OuterBorderColor = System.Drawing.Color.Transparent
        Me.cmdFra.ShineColor = System.Drawing.Color.Transparent
        Me.cmdFra.Size = New System.Drawing.Size(39, 41)
        Me.cmdFra.TabIndex = 1
        Me.cmdFra.TabStop = False
        Me.cmdFra.Tag = "1"
        Me.ToolTip1.SetToolTip(Me.cmdFra, "Français")
        '
        'cmdIta
        '
        Me.cmdIta.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdIta.BackColor = System.Drawing.Color.LightGray
        Me.cmdIta.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.cmdIta.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdIta.Font = New System.Drawing.Font("Mistral", 24.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdIta.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.cmdIta.Image = My.Resources.Resources.Italy
        Me.cmdIta.InnerBorderColor = System.Drawing.Color.Silver
        Me.cmdIta.Location = New System.Drawing.Point(7, 3)
        Me.cmdIta.Name = "cmdIta"
        Me.cmdIta.OuterBorderColor = System.Drawing.Color.DarkGray
        Me.cmdIta.ShineColor = System.Drawing.Color.Transparent
        Me.cmdIta.Size = New System.Drawing.Size(39, 41)
        Me.cmdIta.TabIndex = 0
        Me.cmdIta.TabStop = False
        Me.cmdIta.Tag = "0"
        Me.ToolTip1.SetToolTip(Me.cmdIta, "Italiano")
        '
        'TimerPhase
        '
        '
        'LprogId
        '
        Me.LprogId.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LprogId.BackColor = System.Drawing.Color.Transparent
        Me.LprogId.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LprogId.Location = New System.Drawing.Point(679, 24)
        Me.LprogId.Name = "LprogId"
        Me.LprogId.Size = New System.Drawing.Size(170, 28)
        Me.LprogId.TabIndex = 29
        Me.LprogId.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LconfigName
        '
        Me.LconfigName.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LconfigName.BackColor = System.Drawing.Color.Transparent
        Me.LconfigName.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LconfigName.Location = New System.Drawing.Point(661, 47)
        Me.LconfigName.Name = "LconfigName"
        Me.LconfigName.Size = New System.Drawing.Size(205, 21)
        Me.LconfigName.TabIndex = 30
        Me.LconfigName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimerRefreshFlow1
        '
        Me.TimerRefreshFlow1.Interval = 1000
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.DefaultExt = "*.xml"
        Me.OpenFileDialog1.FileName = "*.xml"
        Me.OpenFileDialog1.Filter = "config file|*.xml"
        '
        'Lver
        '
        Me.Lver.AutoSize = True
        Me.Lver.BackColor = System.Drawing.Color.Transparent
        Me.Lver.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lver.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lver.ForeColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.Lver.Location = New System.Drawing.Point(300, 25)
        Me.Lver.Name = "Lver"
        Me.Lver.Size = New System.Drawing.Size(40, 24)
        Me.Lver.TabIndex = 39
        Me.Lver.Text = "2.0"
        '
        'statusStripPanel
        '
        Me.statusStripPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.statusStripPanel.Controls.Add(Me.Lstatus)
        Me.statusStripPanel.Location = New System.Drawing.Point(1, 612)
        Me.statusStripPanel.Name = "statusStripPanel"
        Me.statusStripPanel.Size = New System.Drawing.Size(1098, 36)
        Me.statusStripPanel.TabIndex = 40
        '
        'toolStripPanel
        '
        Me.toolStripPanel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.toolStripPanel.Controls.Add(Me.LadditionalInfo)
        Me.toolStripPanel.Controls.Add(Me.saveConfigButton)
        Me.toolStripPanel.Controls.Add(Me.quanorexTab5)
        Me.toolStripPanel.Controls.Add(Me.quanorexTab4)
        Me.toolStripPanel.Controls.Add(Me.quanorexTab3)
        Me.toolStripPanel.Controls.Add(Me.quanorexTab2)
        Me.toolStripPanel.Controls.Add(Me.quanorexTab1)
        Me.toolStripPanel.Controls.Add(Me.toolstripLordalorButton)
        Me.toolStripPanel.Location = New System.Drawing.Point(1, 91)
        Me.toolStripPanel.Name = "toolStripPanel"
        Me.toolStripPanel.Size = New System.Drawing.Size(1098, 29)
        Me.toolStripPanel.TabIndex = 36
        '
        'LadditionalInfo
        '
        Me.LadditionalInfo.BackColor = System.Drawing.Color.Transparent
        Me.LadditionalInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LadditionalInfo.ForeColor = System.Drawing.Color.White
        Me.LadditionalInfo.Location = New System.Drawing.Point(600, 0)
        Me.LadditionalInfo.Name = "LadditionalInfo"
        Me.LadditionalInfo.Size = New System.Drawing.Size(98, 29)
        Me.LadditionalInfo.TabIndex = 46
        Me.LadditionalInfo.Text = "Archivio"
        Me.LadditionalInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.LadditionalInfo.Visible = False
        '
        'saveConfigButton
        '
        Me.saveConfigButton.ArrowVisible = False
        Me.saveConfigButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.saveConfigButton.ButtonType = LordalorButtonType.Toolbar
        Me.saveConfigButton.Checked = False
        Me.saveConfigButton.Enabled = False
        Me.saveConfigButton.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.saveConfigButton.Location = New System.Drawing.Point(928, 1)
        Me.saveConfigButton.MinimumWidth = 57
        Me.saveConfigButton.MinWidthEnabled = False
        Me.saveConfigButton.Name = "saveConfigButton"
        Me.saveConfigButton.Size = New System.Drawing.Size(61, 27)
        Me.saveConfigButton.TabIndex = 42
        Me.saveConfigButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.saveConfigButton.Visible = False
        '
        'quanorexTab5
        '
        Me.quanorexTab5.ArrowVisible = False
        Me.quanorexTab5.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.quanorexTab5.ButtonType = LordalorButtonType.Toolbar
        Me.quanorexTab5.Checked = False
        Me.quanorexTab5.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.quanorexTab5.Location = New System.Drawing.Point(504, 1)
        Me.quanorexTab5.MinimumWidth = 57
        Me.quanorexTab5.MinWidthEnabled = False
        Me.quanorexTab5.Name = "quanorexTab5"
        Me.quanorexTab5.Size = New System.Drawing.Size(61, 27)
        Me.quanorexTab5.TabIndex = 41
        Me.quanorexTab5.TabStop = False
        Me.quanorexTab5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.quanorexTab5.Visible = False
        '
        'quanorexTab4
        '
        Me.quanorexTab4.ArrowVisible = False
        Me.quanorexTab4.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.quanorexTab4.ButtonType = LordalorButtonType.Toolbar
        Me.quanorexTab4.Checked = False
        Me.quanorexTab4.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.quanorexTab4.Location = New System.Drawing.Point(461, 1)
        Me.quanorexTab4.MinimumWidth = 57
        Me.quanorexTab4.MinWidthEnabled = False
        Me.quanorexTab4.Name = "quanorexTab4"
        Me.quanorexTab4.Size = New System.Drawing.Size(61, 27)
        Me.quanorexTab4.TabIndex = 40
        Me.quanorexTab4.TabStop = False
        Me.quanorexTab4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.quanorexTab4.Visible = False
        '
        'quanorexTab3
        '
        Me.quanorexTab3.ArrowVisible = False
        Me.quanorexTab3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.quanorexTab3.ButtonType = LordalorButtonType.Toolbar
        Me.quanorexTab3.Checked = False
        Me.quanorexTab3.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.quanorexTab3.Location = New System.Drawing.Point(416, 1)
        Me.quanorexTab3.MinimumWidth = 57
        Me.quanorexTab3.MinWidthEnabled = False
        Me.quanorexTab3.Name = "quanorexTab3"
        Me.quanorexTab3.Size = New System.Drawing.Size(61, 27)
        Me.quanorexTab3.TabIndex = 39
        Me.quanorexTab3.TabStop = False
        Me.quanorexTab3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.quanorexTab3.Visible = False
        '
        'quanorexTab2
        '
        Me.quanorexTab2.ArrowVisible = False
        Me.quanorexTab2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.quanorexTab2.ButtonType = LordalorButtonType.Toolbar
        Me.quanorexTab2.Checked = False
        Me.quanorexTab2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.quanorexTab2.Location = New System.Drawing.Point(345, 1)
        Me.quanorexTab2.MinimumWidth = 57
        Me.quanorexTab2.MinWidthEnabled = False
        Me.quanorexTab2.Name = "quanorexTab2"
        Me.quanorexTab2.Size = New System.Drawing.Size(61, 27)
        Me.quanorexTab2.TabIndex = 38
        Me.quanorexTab2.TabStop = False
        Me.quanorexTab2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.quanorexTab2.Visible = False
        '
        'quanorexTab1
        '
        Me.quanorexTab1.ArrowVisible = False
        Me.quanorexTab1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.quanorexTab1.ButtonType = LordalorButtonType.Toolbar
        Me.quanorexTab1.Checked = False
        Me.quanorexTab1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.quanorexTab1.Location = New System.Drawing.Point(239, 1)
        Me.quanorexTab1.MinimumWidth = 57
        Me.quanorexTab1.MinWidthEnabled = False
        Me.quanorexTab1.Name = "quanorexTab1"
        Me.quanorexTab1.Size = New System.Drawing.Size(61, 27)
        Me.quanorexTab1.TabIndex = 37
        Me.quanorexTab1.TabStop = False
        Me.quanorexTab1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.quanorexTab1.Visible = False
        '
        'toolstripLordalorButton
        '
        Me.toolstripLordalorButton.ArrowDirection = ArrowDirectionMode.Left
        Me.toolstripLordalorButton.ArrowVisible = True
        Me.toolstripLordalorButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.toolstripLordalorButton.ButtonType = LordalorButtonType.Toolbar
        Me.toolstripLordalorButton.Checked = False
        Me.toolstripLordalorButton.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.toolstripLordalorButton.Location = New System.Drawing.Point(1, 1)
        Me.toolstripLordalorButton.MinimumWidth = 57
        Me.toolstripLordalorButton.MinWidthEnabled = False
        Me.toolstripLordalorButton.Name = "toolstripLordalorButton"
        Me.toolstripLordalorButton.Size = New System.Drawing.Size(91, 27)
        Me.toolstripLordalorButton.TabIndex = 36
        Me.toolstripLordalorButton.TabStop = False
        Me.toolstripLordalorButton.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(400, 300)
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog1"
        Me.PrintPreviewDialog1.Visible = False
        '
        'BackgroundWorker1
        '
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(108, 26)
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(107, 22)
        Me.ToolStripMenuItem1.Text = "Delete"
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.ConfirmOnClose = True
        Me.TabControl1.Controls.Add(Me.languageTabPage)
        Me.TabControl1.Controls.Add(Me.selectModeTabPage)
        Me.TabControl1.Controls.Add(Me.cloMenuTabPage)
        Me.TabControl1.Controls.Add(Me.dimProfilesTabPage)
        Me.TabControl1.Controls.Add(Me.importConfigTabPage)
        Me.TabControl1.Controls.Add(Me.cloInputParamsTabPage)
        Me.TabControl1.Controls.Add(Me.cloResultsTabPage)
        Me.TabControl1.Controls.Add(Me.productSelectionTabPage)
        Me.TabControl1.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.TabControl1.HideTabPages = True
        Me.TabControl1.ItemSize = New System.Drawing.Size(70, 18)
        Me.TabControl1.Location = New System.Drawing.Point(1, 100)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(1098, 515)
        Me.TabControl1.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.TabControl1.TabIndex = 47
        Me.TabControl1.TabStop = False
        '
        'languageTabPage
        '
        Me.languageTabPage.BackColor = System.Drawing.Color.White
        Me.languageTabPage.Controls.Add(Me.cmdSearch)
        Me.languageTabPage.Controls.Add(Me.PanelLanguage)
        Me.languageTabPage.ForeColor = System.Drawing.Color.Black
        Me.languageTabPage.Location = New System.Drawing.Point(4, 22)
        Me.languageTabPage.Name = "languageTabPage"
        Me.languageTabPage.Size = New System.Drawing.Size(1090, 489)
        Me.languageTabPage.TabIndex = 9
        Me.languageTabPage.Text = "languageTabPage"
        '
        'cmdSearch
        '
        Me.cmdSearch.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdSearch.ArrowVisible = True
        Me.cmdSearch.BackColor = System.Drawing.Color.White
        Me.cmdSearch.BackgroundImage = CType(resources.GetObject("cmdSearch.BackgroundImage"), System.Drawing.Image)
        Me.cmdSearch.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSearch.ButtonType = LordalorButtonType.DefaultType
        Me.cmdSearch.Checked = False
        Me.cmdSearch.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSearch.Location = New System.Drawing.Point(389, 111)
        Me.cmdSearch.MinimumWidth = 100
        Me.cmdSearch.MinWidthEnabled = True
        Me.cmdSearch.Name = "cmdSearch"
        Me.cmdSearch.Size = New System.Drawing.Size(162, 38)
        Me.cmdSearch.TabIndex = 1
        Me.cmdSearch.TabStop = False
        Me.cmdSearch.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelLanguage
        '
        Me.PanelLanguage.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PanelLanguage.BackColor = System.Drawing.Color.Transparent
        Me.PanelLanguage.Controls.Add(Me.cmdSpa)
        Me.PanelLanguage.Controls.Add(Me.cmdGer)
        Me.PanelLanguage.Controls.Add(Me.cmdEng)
        Me.PanelLanguage.Controls.Add(Me.cmdFra)
        Me.PanelLanguage.Controls.Add(Me.cmdIta)
        Me.PanelLanguage.Location = New System.Drawing.Point(363, 37)
        Me.PanelLanguage.Name = "PanelLanguage"
        Me.PanelLanguage.Size = New System.Drawing.Size(216, 46)
        Me.PanelLanguage.TabIndex = 0
        '
        'selectModeTabPage
        '
        Me.selectModeTabPage.BackColor = System.Drawing.Color.White
        Me.selectModeTabPage.Controls.Add(Me.Label9)
        Me.selectModeTabPage.Controls.Add(Me.Label10)
        Me.selectModeTabPage.Controls.Add(Me.Label8)
        Me.selectModeTabPage.Controls.Add(Me.Label7)
        Me.selectModeTabPage.Controls.Add(Me.Panel3)
        Me.selectModeTabPage.Controls.Add(Me.Panel2)
        Me.selectModeTabPage.Controls.Add(Me.penButton)
        Me.selectModeTabPage.Controls.Add(Me.standardModeButton)
        Me.selectModeTabPage.Controls.Add(Me.cloModeButton)
        Me.selectModeTabPage.ForeColor = System.Drawing.Color.Black
        Me.selectModeTabPage.Location = New System.Drawing.Point(4, 22)
        Me.selectModeTabPage.Name = "selectModeTabPage"
        Me.selectModeTabPage.Size = New System.Drawing.Size(1090, 489)
        Me.selectModeTabPage.TabIndex = MINUTE_GRANA
        Me.selectModeTabPage.Text = "selectModeTabPage"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.Label9.Location = New System.Drawing.Point(763, 116)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(270, 55)
        Me.Label9.TabIndex = 14
        Me.Label9.Text = "la configurazione salvata nel dispositivo USB"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Arial", 35.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.Label10.Location = New System.Drawing.Point(758, 61)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(270, 53)
        Me.Label10.TabIndex = 13
        Me.Label10.Text = "Leggi"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.Label8.Location = New System.Drawing.Point(78, 116)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(270, 24)
        Me.Label8.TabIndex = 12
        Me.Label8.Text = "una configurazione"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Arial", 35.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.Label7.Location = New System.Drawing.Point(73, 61)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(231, 53)
        Me.Label7.TabIndex = 11
        Me.Label7.Text = "Importa"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.Panel3.Location = New System.Drawing.Point(734, 61)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(13, 300)
        Me.Panel3.TabIndex = MINUTE_GRANA
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.Panel2.Location = New System.Drawing.Point(45, 61)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(13, 300)
        Me.Panel2.TabIndex = 9
        '
        'penButton
        '
        Me.penButton.BackColor = System.Drawing.Color.LightGray
        Me.penButton.BackgroundImage = My.Resources.Resources.usb
        Me.penButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.penButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.penButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.penButton.Location = New System.Drawing.Point(767, 182)
        Me.penButton.Name = "penButton"
        Me.penButton.Size = New System.Drawing.Size(270, 179)
        Me.penButton.TabIndex = 8
        Me.penButton.TabStop = False
        Me.penButton.UseVisualStyleBackColor = False
        '
        'standardModeButton
        '
        Me.standardModeButton.BackgroundImage = My.Resources.Resources.standardMode
        Me.standardModeButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.standardModeButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.standardModeButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.standardModeButton.Location = New System.Drawing.Point(78, 182)
        Me.standardModeButton.Name = "standardModeButton"
        Me.standardModeButton.Size = New System.Drawing.Size(270, 179)
        Me.standardModeButton.TabIndex = 1
        Me.standardModeButton.TabStop = False
        Me.standardModeButton.UseVisualStyleBackColor = True
        '
        'cloModeButton
        '
        Me.cloModeButton.BackgroundImage = My.Resources.Resources.cloMode
        Me.cloModeButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.cloModeButton.Enabled = False
        Me.cloModeButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.cloModeButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cloModeButton.Location = New System.Drawing.Point(389, 182)
        Me.cloModeButton.Name = "cloModeButton"
        Me.cloModeButton.Size = New System.Drawing.Size(270, 179)
        Me.cloModeButton.TabIndex = 1
        Me.cloModeButton.TabStop = False
        Me.cloModeButton.UseVisualStyleBackColor = True
        '
        'cloMenuTabPage
        '
        Me.cloMenuTabPage.BackColor = System.Drawing.Color.White
        Me.cloMenuTabPage.Controls.Add(Me.cloMenuWebLabel)
        Me.cloMenuTabPage.Controls.Add(Me.cloMenuWebButton)
        Me.cloMenuTabPage.Controls.Add(Me.cloMenuPCLabel)
        Me.cloMenuTabPage.Controls.Add(Me.cloMenuNewLabel)
        Me.cloMenuTabPage.Controls.Add(Me.cloMenuNewButton)
        Me.cloMenuTabPage.Controls.Add(Me.cloMenuPCButton)
        Me.cloMenuTabPage.ForeColor = System.Drawing.Color.Black
        Me.cloMenuTabPage.Location = New System.Drawing.Point(4, 22)
        Me.cloMenuTabPage.Name = "cloMenuTabPage"
        Me.cloMenuTabPage.Size = New System.Drawing.Size(1090, 489)
        Me.cloMenuTabPage.TabIndex = 11
        Me.cloMenuTabPage.Text = "cloMenuTabPage"
        '
        'cloMenuWebLabel
        '
        Me.cloMenuWebLabel.BackColor = System.Drawing.Color.White
        Me.cloMenuWebLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cloMenuWebLabel.Location = New System.Drawing.Point(120, 42)
        Me.cloMenuWebLabel.Name = "cloMenuWebLabel"
        Me.cloMenuWebLabel.Size = New System.Drawing.Size(230, 23)
        Me.cloMenuWebLabel.TabIndex = 13
        Me.cloMenuWebLabel.Text = "Streetware website"
        Me.cloMenuWebLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cloMenuWebButton
        '
        Me.cloMenuWebButton.BackColor = System.Drawing.Color.LightGray
        Me.cloMenuWebButton.BackgroundImage = My.Resources.Resources.streetware_website
        Me.cloMenuWebButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cloMenuWebButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.cloMenuWebButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cloMenuWebButton.Location = New System.Drawing.Point(120, 92)
        Me.cloMenuWebButton.Name = "cloMenuWebButton"
        Me.cloMenuWebButton.Size = New System.Drawing.Size(230, 232)
        Me.cloMenuWebButton.TabIndex = 12
        Me.cloMenuWebButton.TabStop = False
        Me.cloMenuWebButton.UseVisualStyleBackColor = False
        '
        'cloMenuPCLabel
        '
        Me.cloMenuPCLabel.BackColor = System.Drawing.Color.White
        Me.cloMenuPCLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cloMenuPCLabel.Location = New System.Drawing.Point(446, 42)
        Me.cloMenuPCLabel.Name = "cloMenuPCLabel"
        Me.cloMenuPCLabel.Size = New System.Drawing.Size(230, 23)
        Me.cloMenuPCLabel.TabIndex = 11
        Me.cloMenuPCLabel.Text = "Label7"
        Me.cloMenuPCLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cloMenuNewLabel
        '
        Me.cloMenuNewLabel.BackColor = System.Drawing.Color.White
        Me.cloMenuNewLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cloMenuNewLabel.Location = New System.Drawing.Point(765, 42)
        Me.cloMenuNewLabel.Name = "cloMenuNewLabel"
        Me.cloMenuNewLabel.Size = New System.Drawing.Size(230, 23)
        Me.cloMenuNewLabel.TabIndex = 9
        Me.cloMenuNewLabel.Text = "Label9"
        Me.cloMenuNewLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cloMenuNewButton
        '
        Me.cloMenuNewButton.BackColor = System.Drawing.Color.LightGray
        Me.cloMenuNewButton.BackgroundImage = My.Resources.Resources.importConf_FileApri_new
        Me.cloMenuNewButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cloMenuNewButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.cloMenuNewButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cloMenuNewButton.Location = New System.Drawing.Point(446, 92)
        Me.cloMenuNewButton.Name = "cloMenuNewButton"
        Me.cloMenuNewButton.Size = New System.Drawing.Size(230, 232)
        Me.cloMenuNewButton.TabIndex = 8
        Me.cloMenuNewButton.TabStop = False
        Me.cloMenuNewButton.UseVisualStyleBackColor = False
        '
        'cloMenuPCButton
        '
        Me.cloMenuPCButton.BackColor = System.Drawing.Color.LightGray
        Me.cloMenuPCButton.BackgroundImage = My.Resources.Resources.importConf
        Me.cloMenuPCButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cloMenuPCButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.cloMenuPCButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cloMenuPCButton.Location = New System.Drawing.Point(765, 92)
        Me.cloMenuPCButton.Name = "cloMenuPCButton"
        Me.cloMenuPCButton.Size = New System.Drawing.Size(230, 232)
        Me.cloMenuPCButton.TabIndex = 6
        Me.cloMenuPCButton.TabStop = False
        Me.cloMenuPCButton.UseVisualStyleBackColor = False
        '
        'dimProfilesTabPage
        '
        Me.dimProfilesTabPage.BackColor = System.Drawing.Color.White
        Me.dimProfilesTabPage.Controls.Add(Me.Panel1)
        Me.dimProfilesTabPage.ForeColor = System.Drawing.Color.Black
        Me.dimProfilesTabPage.Location = New System.Drawing.Point(4, 22)
        Me.dimProfilesTabPage.Name = "dimProfilesTabPage"
        Me.dimProfilesTabPage.Size = New System.Drawing.Size(1090, 489)
        Me.dimProfilesTabPage.TabIndex = 12
        Me.dimProfilesTabPage.Text = "dimProfilesTabPage"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.dimProfilesTabControl)
        Me.Panel1.Controls.Add(Me.cmdUpdate)
        Me.Panel1.Controls.Add(Me.cmdArchivio)
        Me.Panel1.Controls.Add(Me.cmdSave)
        Me.Panel1.Controls.Add(Me.cmdBack)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1090, 489)
        Me.Panel1.TabIndex = 0
        '
        'dimProfilesTabControl
        '
        Me.dimProfilesTabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dimProfilesTabControl.ConfirmOnClose = True
        Me.dimProfilesTabControl.Controls.Add(Me.TabPage1)
        Me.dimProfilesTabControl.Controls.Add(Me.TabPage1b)
        Me.dimProfilesTabControl.Controls.Add(Me.TabPage2)
        Me.dimProfilesTabControl.Controls.Add(Me.TabPage2b)
        Me.dimProfilesTabControl.Controls.Add(Me.TabPage3)
        Me.dimProfilesTabControl.Controls.Add(Me.TabPage3b)
        Me.dimProfilesTabControl.Controls.Add(Me.TabPage4)
        Me.dimProfilesTabControl.Controls.Add(Me.TabPage4b)
        Me.dimProfilesTabControl.Controls.Add(Me.TabPage5)
        Me.dimProfilesTabControl.DrawMode = System.Windows.Forms.TabDrawMode.OwnerDrawFixed
        Me.dimProfilesTabControl.HideTabPages = True
        Me.dimProfilesTabControl.ItemSize = New System.Drawing.Size(70, 18)
        Me.dimProfilesTabControl.Location = New System.Drawing.Point(0, 0)
        Me.dimProfilesTabControl.Name = "dimProfilesTabControl"
        Me.dimProfilesTabControl.SelectedIndex = 0
        Me.dimProfilesTabControl.Size = New System.Drawing.Size(1104, 405)
        Me.dimProfilesTabControl.SizeMode = System.Windows.Forms.TabSizeMode.Fixed
        Me.dimProfilesTabControl.TabIndex = 1
        Me.dimProfilesTabControl.TabStop = False
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.White
        Me.TabPage1.Controls.Add(Me.dimHelpLabel1)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.Mtrackbar61)
        Me.TabPage1.Controls.Add(Me.Flow1)
        Me.TabPage1.Controls.Add(Me.midnightCheckBox1)
        Me.TabPage1.ForeColor = System.Drawing.Color.Black
        Me.TabPage1.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(1096, 379)
        Me.TabPage1.TabIndex = 1
        Me.TabPage1.Text = "TabPage1"
        '
        'dimHelpLabel1
        '
        Me.dimHelpLabel1.BackColor = System.Drawing.Color.Transparent
        Me.dimHelpLabel1.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.dimHelpLabel1.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dimHelpLabel1.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.dimHelpLabel1.Location = New System.Drawing.Point(573, 23)
        Me.dimHelpLabel1.Name = "dimHelpLabel1"
        Me.dimHelpLabel1.Size = New System.Drawing.Size(17, 16)
        Me.dimHelpLabel1.TabIndex = 92
        Me.dimHelpLabel1.Text = "?"
        Me.dimHelpLabel1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Arial", 13.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(492, 15)
        Me.Label1.Margin = New System.Windows.Forms.Padding(0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 21)
        Me.Label1.TabIndex = 38
        Me.Label1.Text = "Label1"
        '
        'Mtrackbar61
        '
        Me.Mtrackbar61.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Mtrackbar61.BackColor = System.Drawing.Color.Transparent
        Me.Mtrackbar61.BackgroundImage = CType(resources.GetObject("Mtrackbar61.BackgroundImage"), System.Drawing.Image)
        Me.Mtrackbar61.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Mtrackbar61.Gap1 = 0
        Me.Mtrackbar61.Gap2 = 0
        Me.Mtrackbar61.Gap3 = 0
        Me.Mtrackbar61.Gap4 = 0
        Me.Mtrackbar61.Gap5 = 0
        Me.Mtrackbar61.Gap6 = 100
        Me.Mtrackbar61.Location = New System.Drawing.Point(100, 89)
        Me.Mtrackbar61.Name = "Mtrackbar61"
        Me.Mtrackbar61.NiddleMarginLeft = 14
        Me.Mtrackbar61.NiddleMarginTop = 4
        Me.Mtrackbar61.Size = New System.Drawing.Size(885, 37)
        Me.Mtrackbar61.TabIndex = 13
        Me.Mtrackbar61.TabStop = False
        '
        'Flow1
        '
        Me.Flow1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Flow1.AutoSize = True
        Me.Flow1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Flow1.Controls.Add(Me.DimPanel1)
        Me.Flow1.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.Flow1.Location = New System.Drawing.Point(187, 144)
        Me.Flow1.Name = "Flow1"
        Me.Flow1.Size = New System.Drawing.Size(116, 75)
        Me.Flow1.TabIndex = 0
        '
        'DimPanel1
        '
        Me.DimPanel1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.DimPanel1.Location = New System.Drawing.Point(3, 3)
        Me.DimPanel1.MinValue = 0
        Me.DimPanel1.MyDuration = "0"
        Me.DimPanel1.MyTitle = "Fino al termine"
        Me.DimPanel1.MyValue = 255
        Me.DimPanel1.Name = "DimPanel1"
        Me.DimPanel1.Size = New System.Drawing.Size(110, 69)
        Me.DimPanel1.TabIndex = 0
        Me.DimPanel1.TabStop = False
        '
        'midnightCheckBox1
        '
        Me.midnightCheckBox1.AutoSize = True
        Me.midnightCheckBox1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.midnightCheckBox1.Location = New System.Drawing.Point(25, 60)
        Me.midnightCheckBox1.Name = "midnightCheckBox1"
        Me.midnightCheckBox1.Size = New System.Drawing.Size(63, 20)
        Me.midnightCheckBox1.TabIndex = 32
        Me.midnightCheckBox1.TabStop = False
        Me.midnightCheckBox1.Text = "Profilo"
        Me.midnightCheckBox1.UseVisualStyleBackColor = True
        '
        'TabPage1b
        '
        Me.TabPage1b.BackColor = System.Drawing.Color.White
        Me.TabPage1b.Controls.Add(Me.dimHelpLabel2)
        Me.TabPage1b.Controls.Add(Me.Label_1b)
        Me.TabPage1b.Controls.Add(Me.addDx1b)
        Me.TabPage1b.Controls.Add(Me.AddSx1b)
        Me.TabPage1b.Controls.Add(Me.FlowDX1b)
        Me.TabPage1b.Controls.Add(Me.FlowSX1b)
        Me.TabPage1b.Controls.Add(Me.PictureBox6)
        Me.TabPage1b.Controls.Add(Me.Label6)
        Me.TabPage1b.ForeColor = System.Drawing.Color.Black
        Me.TabPage1b.Location = New System.Drawing.Point(4, 22)
        Me.TabPage1b.Name = "TabPage1b"
        Me.TabPage1b.Size = New System.Drawing.Size(1096, 379)
        Me.TabPage1b.TabIndex = 2
        Me.TabPage1b.Text = "TabPage1b"
        '
        'dimHelpLabel2
        '
        Me.dimHelpLabel2.BackColor = System.Drawing.Color.Transparent
        Me.dimHelpLabel2.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.dimHelpLabel2.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dimHelpLabel2.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.dimHelpLabel2.Location = New System.Drawing.Point(583, 20)
        Me.dimHelpLabel2.Name = "dimHelpLabel2"
        Me.dimHelpLabel2.Size = New System.Drawing.Size(17, 16)
        Me.dimHelpLabel2.TabIndex = 93
        Me.dimHelpLabel2.Text = "?"
        Me.dimHelpLabel2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label_1b
        '
        Me.Label_1b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_1b.AutoSize = True
        Me.Label_1b.Location = New System.Drawing.Point(534, 90)
        Me.Label_1b.Name = "Label_1b"
        Me.Label_1b.Size = New System.Drawing.Size(34, 13)
        Me.Label_1b.TabIndex = 30
        Me.Label_1b.Text = "00:00"
        '
        'addDx1b
        '
        Me.addDx1b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.addDx1b.AutoEllipsis = True
        Me.addDx1b.BackColor = System.Drawing.Color.Firebrick
        Me.addDx1b.Cursor = System.Windows.Forms.Cursors.Hand
        Me.addDx1b.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.addDx1b.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.addDx1b.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.addDx1b.InnerBorderColor = System.Drawing.Color.DarkGray
        Me.addDx1b.Location = New System.Drawing.Point(560, 213)
        Me.addDx1b.Name = "addDx1b"
        Me.addDx1b.OuterBorderColor = System.Drawing.Color.Transparent
        Me.addDx1b.ShineColor = System.Drawing.Color.Transparent
        Me.addDx1b.Size = New System.Drawing.Size(29, 31)
        Me.addDx1b.TabIndex = 29
        Me.addDx1b.TabStop = False
        Me.addDx1b.Text = "+"
        Me.addDx1b.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AddSx1b
        '
        Me.AddSx1b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.AddSx1b.AutoEllipsis = True
        Me.AddSx1b.BackColor = System.Drawing.Color.Firebrick
        Me.AddSx1b.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddSx1b.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddSx1b.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.AddSx1b.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.AddSx1b.InnerBorderColor = System.Drawing.Color.DarkGray
        Me.AddSx1b.Location = New System.Drawing.Point(511, 213)
        Me.AddSx1b.Name = "AddSx1b"
        Me.AddSx1b.OuterBorderColor = System.Drawing.Color.Transparent
        Me.AddSx1b.ShineColor = System.Drawing.Color.Transparent
        Me.AddSx1b.Size = New System.Drawing.Size(29, 31)
        Me.AddSx1b.TabIndex = 28
        Me.AddSx1b.TabStop = False
        Me.AddSx1b.Text = "+"
        Me.AddSx1b.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FlowDX1b
        '
        Me.FlowDX1b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.FlowDX1b.AutoSize = True
        Me.FlowDX1b.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowDX1b.BackColor = System.Drawing.Color.Transparent
        Me.FlowDX1b.Controls.Add(Me.DimPanelEdit2_1b)
        Me.FlowDX1b.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowDX1b.Location = New System.Drawing.Point(557, 116)
        Me.FlowDX1b.Name = "FlowDX1b"
        Me.FlowDX1b.Size = New System.Drawing.Size(116, 93)
        Me.FlowDX1b.TabIndex = 20
        '
        'DimPanelEdit2_1b
        '
        Me.DimPanelEdit2_1b.AutoSize = False
        Me.DimPanelEdit2_1b.DisableMinChanges = False
        Me.DimPanelEdit2_1b.Location = New System.Drawing.Point(3, 3)
        Me.DimPanelEdit2_1b.MinValue = 0
        Me.DimPanelEdit2_1b.MyDisableRemove = True
        Me.DimPanelEdit2_1b.MyMinutesValue = 5
        Me.DimPanelEdit2_1b.MyTitle = "Fino al termine"
        Me.DimPanelEdit2_1b.MyValue = 255
        Me.DimPanelEdit2_1b.Name = "DimPanelEdit2_1b"
        Me.DimPanelEdit2_1b.Size = New System.Drawing.Size(110, 87)
        Me.DimPanelEdit2_1b.TabIndex = 0
        Me.DimPanelEdit2_1b.TabStop = False
        '
        'FlowSX1b
        '
        Me.FlowSX1b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.FlowSX1b.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowSX1b.BackColor = System.Drawing.Color.Transparent
        Me.FlowSX1b.Controls.Add(Me.DimPanelEdit1_1b)
        Me.FlowSX1b.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowSX1b.Location = New System.Drawing.Point(142, 116)
        Me.FlowSX1b.Name = "FlowSX1b"
        Me.FlowSX1b.Size = New System.Drawing.Size(405, 91)
        Me.FlowSX1b.TabIndex = 19
        '
        'DimPanelEdit1_1b
        '
        Me.DimPanelEdit1_1b.AutoSize = False
        Me.DimPanelEdit1_1b.DisableMinChanges = False
        Me.DimPanelEdit1_1b.Location = New System.Drawing.Point(292, 3)
        Me.DimPanelEdit1_1b.MinValue = 0
        Me.DimPanelEdit1_1b.MyDisableRemove = True
        Me.DimPanelEdit1_1b.MyMinutesValue = -1
        Me.DimPanelEdit1_1b.MyTitle = "Fino al termine"
        Me.DimPanelEdit1_1b.MyValue = 255
        Me.DimPanelEdit1_1b.Name = "DimPanelEdit1_1b"
        Me.DimPanelEdit1_1b.Size = New System.Drawing.Size(110, 87)
        Me.DimPanelEdit1_1b.TabIndex = 1
        Me.DimPanelEdit1_1b.TabStop = False
        '
        'PictureBox6
        '
        Me.PictureBox6.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PictureBox6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox6.Location = New System.Drawing.Point(551, 108)
        Me.PictureBox6.Name = "PictureBox6"
        Me.PictureBox6.Size = New System.Drawing.Size(1, 110)
        Me.PictureBox6.TabIndex = 17
        Me.PictureBox6.TabStop = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Arial", 13.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(516, 15)
        Me.Label6.Margin = New System.Windows.Forms.Padding(0)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(64, 21)
        Me.Label6.TabIndex = 39
        Me.Label6.Text = "Label6"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.White
        Me.TabPage2.Controls.Add(Me.Flow2)
        Me.TabPage2.Controls.Add(Me.Mtrackbar62)
        Me.TabPage2.Controls.Add(Me.midnightCheckBox2)
        Me.TabPage2.ForeColor = System.Drawing.Color.Black
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(1096, 379)
        Me.TabPage2.TabIndex = 3
        Me.TabPage2.Text = "TabPage2"
        '
        'Flow2
        '
        Me.Flow2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Flow2.AutoSize = True
        Me.Flow2.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Flow2.Controls.Add(Me.DimPanel2)
        Me.Flow2.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.Flow2.Location = New System.Drawing.Point(187, 144)
        Me.Flow2.Name = "Flow2"
        Me.Flow2.Size = New System.Drawing.Size(116, 75)
        Me.Flow2.TabIndex = 0
        '
        'DimPanel2
        '
        Me.DimPanel2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.DimPanel2.Location = New System.Drawing.Point(3, 3)
        Me.DimPanel2.MinValue = 0
        Me.DimPanel2.MyDuration = "0"
        Me.DimPanel2.MyTitle = "Fino al termine"
        Me.DimPanel2.MyValue = 255
        Me.DimPanel2.Name = "DimPanel2"
        Me.DimPanel2.Size = New System.Drawing.Size(110, 69)
        Me.DimPanel2.TabIndex = 0
        Me.DimPanel2.TabStop = False
        '
        'Mtrackbar62
        '
        Me.Mtrackbar62.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Mtrackbar62.BackColor = System.Drawing.Color.Transparent
        Me.Mtrackbar62.BackgroundImage = CType(resources.GetObject("Mtrackbar62.BackgroundImage"), System.Drawing.Image)
        Me.Mtrackbar62.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Mtrackbar62.Gap1 = 0
        Me.Mtrackbar62.Gap2 = 0
        Me.Mtrackbar62.Gap3 = 0
        Me.Mtrackbar62.Gap4 = 0
        Me.Mtrackbar62.Gap5 = 0
        Me.Mtrackbar62.Gap6 = 100
        Me.Mtrackbar62.Location = New System.Drawing.Point(100, 89)
        Me.Mtrackbar62.Name = "Mtrackbar62"
        Me.Mtrackbar62.NiddleMarginLeft = 14
        Me.Mtrackbar62.NiddleMarginTop = 4
        Me.Mtrackbar62.Size = New System.Drawing.Size(885, 37)
        Me.Mtrackbar62.TabIndex = 13
        Me.Mtrackbar62.TabStop = False
        '
        'midnightCheckBox2
        '
        Me.midnightCheckBox2.AutoSize = True
        Me.midnightCheckBox2.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.midnightCheckBox2.Location = New System.Drawing.Point(25, 60)
        Me.midnightCheckBox2.Name = "midnightCheckBox2"
        Me.midnightCheckBox2.Size = New System.Drawing.Size(63, 20)
        Me.midnightCheckBox2.TabIndex = 32
        Me.midnightCheckBox2.TabStop = False
        Me.midnightCheckBox2.Text = "Profilo"
        Me.midnightCheckBox2.UseVisualStyleBackColor = True
        '
        'TabPage2b
        '
        Me.TabPage2b.BackColor = System.Drawing.Color.White
        Me.TabPage2b.Controls.Add(Me.Label_2b)
        Me.TabPage2b.Controls.Add(Me.AddDx2b)
        Me.TabPage2b.Controls.Add(Me.AddSx2b)
        Me.TabPage2b.Controls.Add(Me.FlowDX2b)
        Me.TabPage2b.Controls.Add(Me.FlowSX2b)
        Me.TabPage2b.Controls.Add(Me.PictureBox5)
        Me.TabPage2b.ForeColor = System.Drawing.Color.Black
        Me.TabPage2b.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2b.Name = "TabPage2b"
        Me.TabPage2b.Size = New System.Drawing.Size(1096, 379)
        Me.TabPage2b.TabIndex = 4
        Me.TabPage2b.Text = "TabPage2b"
        '
        'Label_2b
        '
        Me.Label_2b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_2b.AutoSize = True
        Me.Label_2b.Location = New System.Drawing.Point(534, 90)
        Me.Label_2b.Name = "Label_2b"
        Me.Label_2b.Size = New System.Drawing.Size(34, 13)
        Me.Label_2b.TabIndex = 30
        Me.Label_2b.Text = "00:00"
        '
        'AddDx2b
        '
        Me.AddDx2b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.AddDx2b.AutoEllipsis = True
        Me.AddDx2b.BackColor = System.Drawing.Color.Firebrick
        Me.AddDx2b.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddDx2b.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddDx2b.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.AddDx2b.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.AddDx2b.InnerBorderColor = System.Drawing.Color.DarkGray
        Me.AddDx2b.Location = New System.Drawing.Point(560, 213)
        Me.AddDx2b.Name = "AddDx2b"
        Me.AddDx2b.OuterBorderColor = System.Drawing.Color.Transparent
        Me.AddDx2b.ShineColor = System.Drawing.Color.Transparent
        Me.AddDx2b.Size = New System.Drawing.Size(29, 31)
        Me.AddDx2b.TabIndex = 29
        Me.AddDx2b.TabStop = False
        Me.AddDx2b.Text = "+"
        Me.AddDx2b.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AddSx2b
        '
        Me.AddSx2b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.AddSx2b.AutoEllipsis = True
        Me.AddSx2b.BackColor = System.Drawing.Color.Firebrick
        Me.AddSx2b.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddSx2b.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddSx2b.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.AddSx2b.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.AddSx2b.InnerBorderColor = System.Drawing.Color.DarkGray
        Me.AddSx2b.Location = New System.Drawing.Point(511, 213)
        Me.AddSx2b.Name = "AddSx2b"
        Me.AddSx2b.OuterBorderColor = System.Drawing.Color.Transparent
        Me.AddSx2b.ShineColor = System.Drawing.Color.Transparent
        Me.AddSx2b.Size = New System.Drawing.Size(29, 31)
        Me.AddSx2b.TabIndex = 28
        Me.AddSx2b.TabStop = False
        Me.AddSx2b.Text = "+"
        Me.AddSx2b.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FlowDX2b
        '
        Me.FlowDX2b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.FlowDX2b.AutoSize = True
        Me.FlowDX2b.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowDX2b.Controls.Add(Me.DimPanelEdit2_2b)
        Me.FlowDX2b.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowDX2b.Location = New System.Drawing.Point(557, 116)
        Me.FlowDX2b.Name = "FlowDX2b"
        Me.FlowDX2b.Size = New System.Drawing.Size(116, 93)
        Me.FlowDX2b.TabIndex = 20
        '
        'DimPanelEdit2_2b
        '
        Me.DimPanelEdit2_2b.AutoSize = False
        Me.DimPanelEdit2_2b.DisableMinChanges = False
        Me.DimPanelEdit2_2b.Location = New System.Drawing.Point(3, 3)
        Me.DimPanelEdit2_2b.MinValue = 0
        Me.DimPanelEdit2_2b.MyDisableRemove = True
        Me.DimPanelEdit2_2b.MyMinutesValue = 5
        Me.DimPanelEdit2_2b.MyTitle = "Fino al termine"
        Me.DimPanelEdit2_2b.MyValue = 255
        Me.DimPanelEdit2_2b.Name = "DimPanelEdit2_2b"
        Me.DimPanelEdit2_2b.Size = New System.Drawing.Size(110, 87)
        Me.DimPanelEdit2_2b.TabIndex = 0
        Me.DimPanelEdit2_2b.TabStop = False
        '
        'FlowSX2b
        '
        Me.FlowSX2b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.FlowSX2b.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowSX2b.Controls.Add(Me.DimPanelEdit1_2b)
        Me.FlowSX2b.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowSX2b.Location = New System.Drawing.Point(142, 116)
        Me.FlowSX2b.Name = "FlowSX2b"
        Me.FlowSX2b.Size = New System.Drawing.Size(405, 91)
        Me.FlowSX2b.TabIndex = 19
        '
        'DimPanelEdit1_2b
        '
        Me.DimPanelEdit1_2b.AutoSize = False
        Me.DimPanelEdit1_2b.DisableMinChanges = False
        Me.DimPanelEdit1_2b.Location = New System.Drawing.Point(292, 3)
        Me.DimPanelEdit1_2b.MinValue = 0
        Me.DimPanelEdit1_2b.MyDisableRemove = True
        Me.DimPanelEdit1_2b.MyMinutesValue = -1
        Me.DimPanelEdit1_2b.MyTitle = "Fino al termine"
        Me.DimPanelEdit1_2b.MyValue = 255
        Me.DimPanelEdit1_2b.Name = "DimPanelEdit1_2b"
        Me.DimPanelEdit1_2b.Size = New System.Drawing.Size(110, 87)
        Me.DimPanelEdit1_2b.TabIndex = 1
        '
        'PictureBox5
        '
        Me.PictureBox5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PictureBox5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox5.Location = New System.Drawing.Point(551, 108)
        Me.PictureBox5.Name = "PictureBox5"
        Me.PictureBox5.Size = New System.Drawing.Size(1, 110)
        Me.PictureBox5.TabIndex = 17
        Me.PictureBox5.TabStop = False
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.White
        Me.TabPage3.Controls.Add(Me.Mtrackbar63)
        Me.TabPage3.Controls.Add(Me.Flow3)
        Me.TabPage3.Controls.Add(Me.midnightCheckBox3)
        Me.TabPage3.ForeColor = System.Drawing.Color.Black
        Me.TabPage3.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(1096, 379)
        Me.TabPage3.TabIndex = 5
        Me.TabPage3.Text = "TabPage3"
        '
        'Mtrackbar63
        '
        Me.Mtrackbar63.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Mtrackbar63.BackColor = System.Drawing.Color.Transparent
        Me.Mtrackbar63.BackgroundImage = CType(resources.GetObject("Mtrackbar63.BackgroundImage"), System.Drawing.Image)
        Me.Mtrackbar63.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Mtrackbar63.Gap1 = 0
        Me.Mtrackbar63.Gap2 = 0
        Me.Mtrackbar63.Gap3 = 0
        Me.Mtrackbar63.Gap4 = 0
        Me.Mtrackbar63.Gap5 = 0
        Me.Mtrackbar63.Gap6 = 100
        Me.Mtrackbar63.Location = New System.Drawing.Point(100, 89)
        Me.Mtrackbar63.Name = "Mtrackbar63"
        Me.Mtrackbar63.NiddleMarginLeft = 14
        Me.Mtrackbar63.NiddleMarginTop = 4
        Me.Mtrackbar63.Size = New System.Drawing.Size(885, 37)
        Me.Mtrackbar63.TabIndex = 13
        Me.Mtrackbar63.TabStop = False
        '
        'Flow3
        '
        Me.Flow3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Flow3.AutoSize = True
        Me.Flow3.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Flow3.Controls.Add(Me.DimPanel3)
        Me.Flow3.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.Flow3.Location = New System.Drawing.Point(187, 144)
        Me.Flow3.Name = "Flow3"
        Me.Flow3.Size = New System.Drawing.Size(116, 75)
        Me.Flow3.TabIndex = 0
        '
        'DimPanel3
        '
        Me.DimPanel3.Location = New System.Drawing.Point(3, 3)
        Me.DimPanel3.MinValue = 0
        Me.DimPanel3.MyDuration = "0"
        Me.DimPanel3.MyTitle = "Fino al termine"
        Me.DimPanel3.MyValue = 255
        Me.DimPanel3.Name = "DimPanel3"
        Me.DimPanel3.Size = New System.Drawing.Size(110, 69)
        Me.DimPanel3.TabIndex = 0
        Me.DimPanel3.TabStop = False
        '
        'midnightCheckBox3
        '
        Me.midnightCheckBox3.AutoSize = True
        Me.midnightCheckBox3.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.midnightCheckBox3.Location = New System.Drawing.Point(25, 60)
        Me.midnightCheckBox3.Name = "midnightCheckBox3"
        Me.midnightCheckBox3.Size = New System.Drawing.Size(63, 20)
        Me.midnightCheckBox3.TabIndex = 32
        Me.midnightCheckBox3.TabStop = False
        Me.midnightCheckBox3.Text = "Profilo"
        Me.midnightCheckBox3.UseVisualStyleBackColor = True
        '
        'TabPage3b
        '
        Me.TabPage3b.BackColor = System.Drawing.Color.White
        Me.TabPage3b.Controls.Add(Me.Label_3b)
        Me.TabPage3b.Controls.Add(Me.AddDx3b)
        Me.TabPage3b.Controls.Add(Me.AddSx3b)
        Me.TabPage3b.Controls.Add(Me.FlowDX3b)
        Me.TabPage3b.Controls.Add(Me.FlowSX3b)
        Me.TabPage3b.Controls.Add(Me.PictureBox4)
        Me.TabPage3b.ForeColor = System.Drawing.Color.Black
        Me.TabPage3b.Location = New System.Drawing.Point(4, 22)
        Me.TabPage3b.Name = "TabPage3b"
        Me.TabPage3b.Size = New System.Drawing.Size(1096, 379)
        Me.TabPage3b.TabIndex = 6
        Me.TabPage3b.Text = "TabPage3b"
        '
        'Label_3b
        '
        Me.Label_3b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_3b.AutoSize = True
        Me.Label_3b.Location = New System.Drawing.Point(534, 90)
        Me.Label_3b.Name = "Label_3b"
        Me.Label_3b.Size = New System.Drawing.Size(34, 13)
        Me.Label_3b.TabIndex = 30
        Me.Label_3b.Text = "00:00"
        '
        'AddDx3b
        '
        Me.AddDx3b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.AddDx3b.AutoEllipsis = True
        Me.AddDx3b.BackColor = System.Drawing.Color.Firebrick
        Me.AddDx3b.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddDx3b.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddDx3b.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.AddDx3b.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.AddDx3b.InnerBorderColor = System.Drawing.Color.DarkGray
        Me.AddDx3b.Location = New System.Drawing.Point(560, 213)
        Me.AddDx3b.Name = "AddDx3b"
        Me.AddDx3b.OuterBorderColor = System.Drawing.Color.Transparent
        Me.AddDx3b.ShineColor = System.Drawing.Color.Transparent
        Me.AddDx3b.Size = New System.Drawing.Size(29, 31)
        Me.AddDx3b.TabIndex = 29
        Me.AddDx3b.TabStop = False
        Me.AddDx3b.Text = "+"
        Me.AddDx3b.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AddSx3b
        '
        Me.AddSx3b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.AddSx3b.AutoEllipsis = True
        Me.AddSx3b.BackColor = System.Drawing.Color.Firebrick
        Me.AddSx3b.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddSx3b.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddSx3b.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.AddSx3b.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.AddSx3b.InnerBorderColor = System.Drawing.Color.DarkGray
        Me.AddSx3b.Location = New System.Drawing.Point(511, 213)
        Me.AddSx3b.Name = "AddSx3b"
        Me.AddSx3b.OuterBorderColor = System.Drawing.Color.Transparent
        Me.AddSx3b.ShineColor = System.Drawing.Color.Transparent
        Me.AddSx3b.Size = New System.Drawing.Size(29, 31)
        Me.AddSx3b.TabIndex = 28
        Me.AddSx3b.TabStop = False
        Me.AddSx3b.Text = "+"
        Me.AddSx3b.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FlowDX3b
        '
        Me.FlowDX3b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.FlowDX3b.AutoSize = True
        Me.FlowDX3b.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowDX3b.Controls.Add(Me.DimPanelEdit2_3b)
        Me.FlowDX3b.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowDX3b.Location = New System.Drawing.Point(557, 116)
        Me.FlowDX3b.Name = "FlowDX3b"
        Me.FlowDX3b.Size = New System.Drawing.Size(116, 93)
        Me.FlowDX3b.TabIndex = 20
        '
        'DimPanelEdit2_3b
        '
        Me.DimPanelEdit2_3b.AutoSize = False
        Me.DimPanelEdit2_3b.DisableMinChanges = False
        Me.DimPanelEdit2_3b.Location = New System.Drawing.Point(3, 3)
        Me.DimPanelEdit2_3b.MinValue = 0
        Me.DimPanelEdit2_3b.MyDisableRemove = True
        Me.DimPanelEdit2_3b.MyMinutesValue = 5
        Me.DimPanelEdit2_3b.MyTitle = Nothing
        Me.DimPanelEdit2_3b.MyValue = 255
        Me.DimPanelEdit2_3b.Name = "DimPanelEdit2_3b"
        Me.DimPanelEdit2_3b.Size = New System.Drawing.Size(110, 87)
        Me.DimPanelEdit2_3b.TabIndex = 0
        Me.DimPanelEdit2_3b.TabStop = False
        '
        'FlowSX3b
        '
        Me.FlowSX3b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.FlowSX3b.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowSX3b.Controls.Add(Me.DimPanelEdit1_3b)
        Me.FlowSX3b.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowSX3b.Location = New System.Drawing.Point(142, 116)
        Me.FlowSX3b.Name = "FlowSX3b"
        Me.FlowSX3b.Size = New System.Drawing.Size(405, 91)
        Me.FlowSX3b.TabIndex = 19
        '
        'DimPanelEdit1_3b
        '
        Me.DimPanelEdit1_3b.AutoSize = False
        Me.DimPanelEdit1_3b.DisableMinChanges = False
        Me.DimPanelEdit1_3b.Location = New System.Drawing.Point(292, 3)
        Me.DimPanelEdit1_3b.MinValue = 0
        Me.DimPanelEdit1_3b.MyDisableRemove = True
        Me.DimPanelEdit1_3b.MyMinutesValue = -1
        Me.DimPanelEdit1_3b.MyTitle = "Fino al termine"
        Me.DimPanelEdit1_3b.MyValue = 255
        Me.DimPanelEdit1_3b.Name = "DimPanelEdit1_3b"
        Me.DimPanelEdit1_3b.Size = New System.Drawing.Size(110, 87)
        Me.DimPanelEdit1_3b.TabIndex = 1
        '
        'PictureBox4
        '
        Me.PictureBox4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PictureBox4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox4.Location = New System.Drawing.Point(551, 108)
        Me.PictureBox4.Name = "PictureBox4"
        Me.PictureBox4.Size = New System.Drawing.Size(1, 110)
        Me.PictureBox4.TabIndex = 17
        Me.PictureBox4.TabStop = False
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.White
        Me.TabPage4.Controls.Add(Me.midnightCheckBox4)
        Me.TabPage4.Controls.Add(Me.Mtrackbar64)
        Me.TabPage4.Controls.Add(Me.Flow4)
        Me.TabPage4.ForeColor = System.Drawing.Color.Black
        Me.TabPage4.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(1096, 379)
        Me.TabPage4.TabIndex = 8
        Me.TabPage4.Text = "TabPage4"
        '
        'midnightCheckBox4
        '
        Me.midnightCheckBox4.AutoSize = True
        Me.midnightCheckBox4.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.midnightCheckBox4.Location = New System.Drawing.Point(25, 60)
        Me.midnightCheckBox4.Name = "midnightCheckBox4"
        Me.midnightCheckBox4.Size = New System.Drawing.Size(63, 20)
        Me.midnightCheckBox4.TabIndex = 32
        Me.midnightCheckBox4.TabStop = False
        Me.midnightCheckBox4.Text = "Profilo"
        Me.midnightCheckBox4.UseVisualStyleBackColor = True
        '
        'Mtrackbar64
        '
        Me.Mtrackbar64.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Mtrackbar64.BackColor = System.Drawing.Color.Transparent
        Me.Mtrackbar64.BackgroundImage = CType(resources.GetObject("Mtrackbar64.BackgroundImage"), System.Drawing.Image)
        Me.Mtrackbar64.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Mtrackbar64.Gap1 = 0
        Me.Mtrackbar64.Gap2 = 0
        Me.Mtrackbar64.Gap3 = 0
        Me.Mtrackbar64.Gap4 = 0
        Me.Mtrackbar64.Gap5 = 0
        Me.Mtrackbar64.Gap6 = 100
        Me.Mtrackbar64.Location = New System.Drawing.Point(100, 89)
        Me.Mtrackbar64.Name = "Mtrackbar64"
        Me.Mtrackbar64.NiddleMarginLeft = 14
        Me.Mtrackbar64.NiddleMarginTop = 4
        Me.Mtrackbar64.Size = New System.Drawing.Size(885, 37)
        Me.Mtrackbar64.TabIndex = 13
        Me.Mtrackbar64.TabStop = False
        '
        'Flow4
        '
        Me.Flow4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Flow4.AutoSize = True
        Me.Flow4.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.Flow4.Controls.Add(Me.DimPanel4)
        Me.Flow4.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.Flow4.Location = New System.Drawing.Point(187, 144)
        Me.Flow4.Name = "Flow4"
        Me.Flow4.Size = New System.Drawing.Size(116, 75)
        Me.Flow4.TabIndex = 0
        '
        'DimPanel4
        '
        Me.DimPanel4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.DimPanel4.Location = New System.Drawing.Point(3, 3)
        Me.DimPanel4.MinValue = 0
        Me.DimPanel4.MyDuration = "0"
        Me.DimPanel4.MyTitle = "Fino al termine"
        Me.DimPanel4.MyValue = 255
        Me.DimPanel4.Name = "DimPanel4"
        Me.DimPanel4.Size = New System.Drawing.Size(110, 69)
        Me.DimPanel4.TabIndex = 0
        Me.DimPanel4.TabStop = False
        '
        'TabPage4b
        '
        Me.TabPage4b.BackColor = System.Drawing.Color.White
        Me.TabPage4b.Controls.Add(Me.Label_4b)
        Me.TabPage4b.Controls.Add(Me.AddDx4b)
        Me.TabPage4b.Controls.Add(Me.AddSx4b)
        Me.TabPage4b.Controls.Add(Me.FlowDx4b)
        Me.TabPage4b.Controls.Add(Me.FlowSX4b)
        Me.TabPage4b.Controls.Add(Me.PictureBox1)
        Me.TabPage4b.ForeColor = System.Drawing.Color.Black
        Me.TabPage4b.Location = New System.Drawing.Point(4, 22)
        Me.TabPage4b.Name = "TabPage4b"
        Me.TabPage4b.Size = New System.Drawing.Size(1096, 379)
        Me.TabPage4b.TabIndex = 9
        Me.TabPage4b.Text = "TabPage4b"
        '
        'Label_4b
        '
        Me.Label_4b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label_4b.AutoSize = True
        Me.Label_4b.Location = New System.Drawing.Point(534, 90)
        Me.Label_4b.Name = "Label_4b"
        Me.Label_4b.Size = New System.Drawing.Size(34, 13)
        Me.Label_4b.TabIndex = 30
        Me.Label_4b.Text = "00:00"
        '
        'AddDx4b
        '
        Me.AddDx4b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.AddDx4b.AutoEllipsis = True
        Me.AddDx4b.BackColor = System.Drawing.Color.Firebrick
        Me.AddDx4b.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddDx4b.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddDx4b.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.AddDx4b.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.AddDx4b.InnerBorderColor = System.Drawing.Color.DarkGray
        Me.AddDx4b.Location = New System.Drawing.Point(560, 213)
        Me.AddDx4b.Name = "AddDx4b"
        Me.AddDx4b.OuterBorderColor = System.Drawing.Color.Transparent
        Me.AddDx4b.ShineColor = System.Drawing.Color.Transparent
        Me.AddDx4b.Size = New System.Drawing.Size(29, 31)
        Me.AddDx4b.TabIndex = 29
        Me.AddDx4b.TabStop = False
        Me.AddDx4b.Text = "+"
        Me.AddDx4b.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'AddSx4b
        '
        Me.AddSx4b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.AddSx4b.AutoEllipsis = True
        Me.AddSx4b.BackColor = System.Drawing.Color.Firebrick
        Me.AddSx4b.Cursor = System.Windows.Forms.Cursors.Hand
        Me.AddSx4b.Font = New System.Drawing.Font("Arial", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.AddSx4b.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.AddSx4b.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.AddSx4b.InnerBorderColor = System.Drawing.Color.DarkGray
        Me.AddSx4b.Location = New System.Drawing.Point(511, 213)
        Me.AddSx4b.Name = "AddSx4b"
        Me.AddSx4b.OuterBorderColor = System.Drawing.Color.Transparent
        Me.AddSx4b.ShineColor = System.Drawing.Color.Transparent
        Me.AddSx4b.Size = New System.Drawing.Size(29, 31)
        Me.AddSx4b.TabIndex = 28
        Me.AddSx4b.TabStop = False
        Me.AddSx4b.Text = "+"
        Me.AddSx4b.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'FlowDx4b
        '
        Me.FlowDx4b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.FlowDx4b.AutoSize = True
        Me.FlowDx4b.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowDx4b.Controls.Add(Me.DimPanelEdit1)
        Me.FlowDx4b.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowDx4b.Location = New System.Drawing.Point(557, 116)
        Me.FlowDx4b.Name = "FlowDx4b"
        Me.FlowDx4b.Size = New System.Drawing.Size(100, 76)
        Me.FlowDx4b.TabIndex = 20
        '
        'DimPanelEdit1
        '
        Me.DimPanelEdit1.AutoSize = True
        Me.DimPanelEdit1.DisableMinChanges = False
        Me.DimPanelEdit1.Location = New System.Drawing.Point(3, 3)
        Me.DimPanelEdit1.MinValue = 0
        Me.DimPanelEdit1.MyDisableRemove = True
        Me.DimPanelEdit1.MyMinutesValue = 5
        Me.DimPanelEdit1.MyTitle = "Fino al termine"
        Me.DimPanelEdit1.MyValue = 255
        Me.DimPanelEdit1.Name = "DimPanelEdit1"
        Me.DimPanelEdit1.Size = New System.Drawing.Size(94, 70)
        Me.DimPanelEdit1.TabIndex = 0
        '
        'FlowSX4b
        '
        Me.FlowSX4b.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.FlowSX4b.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.FlowSX4b.Controls.Add(Me.DimPanelEdit2)
        Me.FlowSX4b.FlowDirection = System.Windows.Forms.FlowDirection.RightToLeft
        Me.FlowSX4b.Location = New System.Drawing.Point(142, 116)
        Me.FlowSX4b.Name = "FlowSX4b"
        Me.FlowSX4b.Size = New System.Drawing.Size(405, 91)
        Me.FlowSX4b.TabIndex = 19
        '
        'DimPanelEdit2
        '
        Me.DimPanelEdit2.AutoSize = True
        Me.DimPanelEdit2.DisableMinChanges = False
        Me.DimPanelEdit2.Location = New System.Drawing.Point(308, 3)
        Me.DimPanelEdit2.MinValue = 0
        Me.DimPanelEdit2.MyDisableRemove = True
        Me.DimPanelEdit2.MyMinutesValue = -1
        Me.DimPanelEdit2.MyTitle = Nothing
        Me.DimPanelEdit2.MyValue = 255
        Me.DimPanelEdit2.Name = "DimPanelEdit2"
        Me.DimPanelEdit2.Size = New System.Drawing.Size(94, 70)
        Me.DimPanelEdit2.TabIndex = 1
        '
        'PictureBox1
        '
        Me.PictureBox1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PictureBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PictureBox1.Location = New System.Drawing.Point(551, 108)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(1, 110)
        Me.PictureBox1.TabIndex = 17
        Me.PictureBox1.TabStop = False
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.White
        Me.TabPage5.Controls.Add(Me.cmdCity)
        Me.TabPage5.Controls.Add(Me.PictureBox3)
        Me.TabPage5.Controls.Add(Me.PictureBox2)
        Me.TabPage5.Controls.Add(Me.LinkLabel1)
        Me.TabPage5.Controls.Add(Me.Label5)
        Me.TabPage5.Controls.Add(Me.Label4)
        Me.TabPage5.Controls.Add(Me.Label3)
        Me.TabPage5.Controls.Add(Me.Lhours)
        Me.TabPage5.Controls.Add(Me.Lminutes)
        Me.TabPage5.Controls.Add(Me.Ldegree)
        Me.TabPage5.Controls.Add(Me.Toffset)
        Me.TabPage5.Controls.Add(Me.Tlong_minutes)
        Me.TabPage5.Controls.Add(Me.Tlong_degree)
        Me.TabPage5.Controls.Add(Me.Tlat_minutes)
        Me.TabPage5.Controls.Add(Me.Tlat_degree)
        Me.TabPage5.Controls.Add(Me.Loffset)
        Me.TabPage5.Controls.Add(Me.Llong)
        Me.TabPage5.Controls.Add(Me.Llat)
        Me.TabPage5.ForeColor = System.Drawing.Color.Black
        Me.TabPage5.Location = New System.Drawing.Point(4, 22)
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Size = New System.Drawing.Size(1096, 379)
        Me.TabPage5.TabIndex = MINUTE_GRANA
        Me.TabPage5.Text = "TabPage5"
        '
        'cmdCity
        '
        Me.cmdCity.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.cmdCity.AutoEllipsis = True
        Me.cmdCity.BackColor = System.Drawing.Color.Firebrick
        Me.cmdCity.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdCity.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdCity.ForeColor = System.Drawing.Color.DarkSlateBlue
        Me.cmdCity.ImageAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdCity.InnerBorderColor = System.Drawing.Color.DarkGray
        Me.cmdCity.Location = New System.Drawing.Point(656, 186)
        Me.cmdCity.Name = "cmdCity"
        Me.cmdCity.OuterBorderColor = System.Drawing.Color.Transparent
        Me.cmdCity.ShineColor = System.Drawing.Color.Transparent
        Me.cmdCity.Size = New System.Drawing.Size(140, 21)
        Me.cmdCity.TabIndex = 48
        Me.cmdCity.TabStop = False
        Me.cmdCity.Text = "Archivio Coordinate"
        Me.cmdCity.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PictureBox3
        '
        Me.PictureBox3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PictureBox3.BackgroundImage = My.Resources.Resources.rome1
        Me.PictureBox3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox3.Location = New System.Drawing.Point(211, 50)
        Me.PictureBox3.Name = "PictureBox3"
        Me.PictureBox3.Size = New System.Drawing.Size(98, 116)
        Me.PictureBox3.TabIndex = 47
        Me.PictureBox3.TabStop = False
        '
        'PictureBox2
        '
        Me.PictureBox2.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.PictureBox2.BackgroundImage = My.Resources.Resources.london1
        Me.PictureBox2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PictureBox2.Location = New System.Drawing.Point(107, 50)
        Me.PictureBox2.Name = "PictureBox2"
        Me.PictureBox2.Size = New System.Drawing.Size(98, 116)
        Me.PictureBox2.TabIndex = 46
        Me.PictureBox2.TabStop = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(653, 210)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(241, 13)
        Me.LinkLabel1.TabIndex = 10000
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://www.mapsofworld.com/lat_long/index.html"
        '
        'Label5
        '
        Me.Label5.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label5.AutoEllipsis = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.Brown
        Me.Label5.Location = New System.Drawing.Point(546, 136)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(117, 13)
        Me.Label5.TabIndex = 44
        Me.Label5.Text = " [ -12..12 ]"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label4
        '
        Me.Label4.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label4.AutoEllipsis = True
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.Brown
        Me.Label4.Location = New System.Drawing.Point(607, 99)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(200, 13)
        Me.Label4.TabIndex = 43
        Me.Label4.Text = " [ -180..180,   00..59 ]     West(-)   East(+)"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label3
        '
        Me.Label3.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Label3.AutoEllipsis = True
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.ForeColor = System.Drawing.Color.Brown
        Me.Label3.Location = New System.Drawing.Point(607, 73)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(205, 13)
        Me.Label3.TabIndex = 42
        Me.Label3.Text = " [-90..90 ,   00..59 ]         South(-)  North(+)"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lhours
        '
        Me.Lhours.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Lhours.AutoEllipsis = True
        Me.Lhours.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lhours.ForeColor = System.Drawing.Color.Brown
        Me.Lhours.Location = New System.Drawing.Point(487, 118)
        Me.Lhours.Name = "Lhours"
        Me.Lhours.Size = New System.Drawing.Size(46, 13)
        Me.Lhours.TabIndex = 41
        Me.Lhours.Text = "hours"
        Me.Lhours.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lminutes
        '
        Me.Lminutes.AutoEllipsis = True
        Me.Lminutes.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lminutes.ForeColor = System.Drawing.Color.Brown
        Me.Lminutes.Location = New System.Drawing.Point(553, 53)
        Me.Lminutes.Name = "Lminutes"
        Me.Lminutes.Size = New System.Drawing.Size(46, 13)
        Me.Lminutes.TabIndex = 39
        Me.Lminutes.Text = "minutes"
        Me.Lminutes.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ldegree
        '
        Me.Ldegree.AutoEllipsis = True
        Me.Ldegree.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ldegree.ForeColor = System.Drawing.Color.Brown
        Me.Ldegree.Location = New System.Drawing.Point(494, 53)
        Me.Ldegree.Name = "Ldegree"
        Me.Ldegree.Size = New System.Drawing.Size(46, 13)
        Me.Ldegree.TabIndex = 38
        Me.Ldegree.Text = "degree"
        Me.Ldegree.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Toffset
        '
        Me.Toffset.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Toffset.BackColor = System.Drawing.Color.MistyRose
        Me.Toffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Toffset.Location = New System.Drawing.Point(489, 131)
        Me.Toffset.Maximum = New Decimal(New Integer() {12, 0, 0, 0})
        Me.Toffset.Minimum = New Decimal(New Integer() {12, 0, 0, -2147483648})
        Me.Toffset.Name = "Toffset"
        Me.Toffset.Size = New System.Drawing.Size(53, 22)
        Me.Toffset.TabIndex = 37
        Me.Toffset.TabStop = False
        '
        'Tlong_minutes
        '
        Me.Tlong_minutes.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Tlong_minutes.BackColor = System.Drawing.Color.MistyRose
        Me.Tlong_minutes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tlong_minutes.Location = New System.Drawing.Point(548, 94)
        Me.Tlong_minutes.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.Tlong_minutes.Name = "Tlong_minutes"
        Me.Tlong_minutes.Size = New System.Drawing.Size(53, 22)
        Me.Tlong_minutes.TabIndex = 36
        Me.Tlong_minutes.TabStop = False
        '
        'Tlong_degree
        '
        Me.Tlong_degree.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Tlong_degree.BackColor = System.Drawing.Color.MistyRose
        Me.Tlong_degree.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tlong_degree.Location = New System.Drawing.Point(489, 94)
        Me.Tlong_degree.Maximum = New Decimal(New Integer() {180, 0, 0, 0})
        Me.Tlong_degree.Minimum = New Decimal(New Integer() {180, 0, 0, -2147483648})
        Me.Tlong_degree.Name = "Tlong_degree"
        Me.Tlong_degree.Size = New System.Drawing.Size(53, 22)
        Me.Tlong_degree.TabIndex = 35
        Me.Tlong_degree.TabStop = False
        '
        'Tlat_minutes
        '
        Me.Tlat_minutes.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Tlat_minutes.BackColor = System.Drawing.Color.MistyRose
        Me.Tlat_minutes.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tlat_minutes.Location = New System.Drawing.Point(548, 69)
        Me.Tlat_minutes.Maximum = New Decimal(New Integer() {59, 0, 0, 0})
        Me.Tlat_minutes.Name = "Tlat_minutes"
        Me.Tlat_minutes.Size = New System.Drawing.Size(53, 22)
        Me.Tlat_minutes.TabIndex = 34
        Me.Tlat_minutes.TabStop = False
        '
        'Tlat_degree
        '
        Me.Tlat_degree.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Tlat_degree.BackColor = System.Drawing.Color.MistyRose
        Me.Tlat_degree.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tlat_degree.Location = New System.Drawing.Point(489, 69)
        Me.Tlat_degree.Maximum = New Decimal(New Integer() {90, 0, 0, 0})
        Me.Tlat_degree.Minimum = New Decimal(New Integer() {90, 0, 0, -2147483648})
        Me.Tlat_degree.Name = "Tlat_degree"
        Me.Tlat_degree.Size = New System.Drawing.Size(53, 22)
        Me.Tlat_degree.TabIndex = 33
        Me.Tlat_degree.TabStop = False
        '
        'Loffset
        '
        Me.Loffset.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Loffset.AutoEllipsis = True
        Me.Loffset.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Loffset.ForeColor = System.Drawing.Color.Brown
        Me.Loffset.Location = New System.Drawing.Point(322, 129)
        Me.Loffset.Name = "Loffset"
        Me.Loffset.Size = New System.Drawing.Size(153, 26)
        Me.Loffset.TabIndex = 32
        Me.Loffset.Text = "Offset a UCT"
        Me.Loffset.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Llong
        '
        Me.Llong.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Llong.AutoEllipsis = True
        Me.Llong.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Llong.ForeColor = System.Drawing.Color.Brown
        Me.Llong.Location = New System.Drawing.Point(347, 92)
        Me.Llong.Name = "Llong"
        Me.Llong.Size = New System.Drawing.Size(128, 26)
        Me.Llong.TabIndex = 31
        Me.Llong.Text = "Longitudine"
        Me.Llong.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Llat
        '
        Me.Llat.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.Llat.AutoEllipsis = True
        Me.Llat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Llat.ForeColor = System.Drawing.Color.Brown
        Me.Llat.Location = New System.Drawing.Point(347, 66)
        Me.Llat.Name = "Llat"
        Me.Llat.Size = New System.Drawing.Size(128, 26)
        Me.Llat.TabIndex = 30
        Me.Llat.Text = "Latitudine"
        Me.Llat.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdUpdate.ArrowVisible = True
        Me.cmdUpdate.BackColor = System.Drawing.Color.White
        Me.cmdUpdate.BackgroundImage = CType(resources.GetObject("cmdUpdate.BackgroundImage"), System.Drawing.Image)
        Me.cmdUpdate.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdUpdate.ButtonType = LordalorButtonType.DefaultType
        Me.cmdUpdate.Checked = False
        Me.cmdUpdate.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdUpdate.Location = New System.Drawing.Point(825, 444)
        Me.cmdUpdate.MinimumWidth = 100
        Me.cmdUpdate.MinWidthEnabled = True
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(154, 32)
        Me.cmdUpdate.TabIndex = 32
        Me.cmdUpdate.TabStop = False
        Me.cmdUpdate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdArchivio
        '
        Me.cmdArchivio.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdArchivio.ArrowVisible = True
        Me.cmdArchivio.BackColor = System.Drawing.Color.White
        Me.cmdArchivio.BackgroundImage = CType(resources.GetObject("cmdArchivio.BackgroundImage"), System.Drawing.Image)
        Me.cmdArchivio.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdArchivio.ButtonType = LordalorButtonType.DefaultType
        Me.cmdArchivio.Checked = False
        Me.cmdArchivio.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdArchivio.Location = New System.Drawing.Point(482, 444)
        Me.cmdArchivio.MinimumWidth = 100
        Me.cmdArchivio.MinWidthEnabled = True
        Me.cmdArchivio.Name = "cmdArchivio"
        Me.cmdArchivio.Size = New System.Drawing.Size(154, 32)
        Me.cmdArchivio.TabIndex = 31
        Me.cmdArchivio.TabStop = False
        Me.cmdArchivio.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdSave.ArrowVisible = True
        Me.cmdSave.BackColor = System.Drawing.Color.White
        Me.cmdSave.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdSave.ButtonType = LordalorButtonType.DefaultType
        Me.cmdSave.Checked = False
        Me.cmdSave.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdSave.Location = New System.Drawing.Point(482, 444)
        Me.cmdSave.MinimumWidth = 100
        Me.cmdSave.MinWidthEnabled = True
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(154, 32)
        Me.cmdSave.TabIndex = 31
        Me.cmdSave.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdBack
        '
        Me.cmdBack.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdBack.ArrowVisible = True
        Me.cmdBack.BackColor = System.Drawing.Color.White
        Me.cmdBack.BackgroundImage = CType(resources.GetObject("cmdBack.BackgroundImage"), System.Drawing.Image)
        Me.cmdBack.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdBack.ButtonType = LordalorButtonType.DefaultType
        Me.cmdBack.Checked = False
        Me.cmdBack.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdBack.Location = New System.Drawing.Point(139, 444)
        Me.cmdBack.MinimumWidth = 100
        Me.cmdBack.MinWidthEnabled = True
        Me.cmdBack.Name = "cmdBack"
        Me.cmdBack.Size = New System.Drawing.Size(154, 32)
        Me.cmdBack.TabIndex = 30
        Me.cmdBack.TabStop = False
        Me.cmdBack.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'importConfigTabPage
        '
        Me.importConfigTabPage.Controls.Add(Me.dataGrid1)
        Me.importConfigTabPage.Location = New System.Drawing.Point(4, 22)
        Me.importConfigTabPage.Name = "importConfigTabPage"
        Me.importConfigTabPage.Size = New System.Drawing.Size(1090, 489)
        Me.importConfigTabPage.TabIndex = 13
        Me.importConfigTabPage.Text = "importConfigTabPage"
        '
        'dataGrid1
        '
        Me.dataGrid1.AllowUserToAddRows = False
        Me.dataGrid1.AllowUserToDeleteRows = False
        Me.dataGrid1.AllowUserToResizeRows = False
        Me.dataGrid1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dataGrid1.BackgroundColor = System.Drawing.Color.White
        Me.dataGrid1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.dataGrid1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.dataGrid1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Column1, Me.Tipo, Me.Column2, Me.Column3, Me.Column4})
        Me.dataGrid1.Location = New System.Drawing.Point(0, 20)
        Me.dataGrid1.Margin = New System.Windows.Forms.Padding(0)
        Me.dataGrid1.MultiSelect = False
        Me.dataGrid1.Name = "dataGrid1"
        Me.dataGrid1.ReadOnly = True
        Me.dataGrid1.RowHeadersVisible = False
        Me.dataGrid1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.dataGrid1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.dataGrid1.ShowCellErrors = False
        Me.dataGrid1.ShowCellToolTips = False
        Me.dataGrid1.ShowEditingIcon = False
        Me.dataGrid1.ShowRowErrors = False
        Me.dataGrid1.Size = New System.Drawing.Size(1090, 466)
        Me.dataGrid1.TabIndex = 47
        Me.dataGrid1.TabStop = False
        '
        'Column1
        '
        Me.Column1.HeaderText = "Filename"
        Me.Column1.Name = "Column1"
        Me.Column1.ReadOnly = True
        Me.Column1.Width = 150
        '
        'Tipo
        '
        Me.Tipo.HeaderText = "Tipo"
        Me.Tipo.Name = "Tipo"
        Me.Tipo.ReadOnly = True
        '
        'Column2
        '
        Me.Column2.HeaderText = "City"
        Me.Column2.Name = "Column2"
        Me.Column2.ReadOnly = True
        Me.Column2.Width = 220
        '
        'Column3
        '
        Me.Column3.HeaderText = "Address"
        Me.Column3.Name = "Column3"
        Me.Column3.ReadOnly = True
        Me.Column3.Width = 252
        '
        'Column4
        '
        Me.Column4.HeaderText = "Note"
        Me.Column4.Name = "Column4"
        Me.Column4.ReadOnly = True
        Me.Column4.Width = 400
        '
        'cloInputParamsTabPage
        '
        Me.cloInputParamsTabPage.BackColor = System.Drawing.Color.White
        Me.cloInputParamsTabPage.Controls.Add(Me.cloParamsEraseButton)
        Me.cloInputParamsTabPage.Controls.Add(Me.cloParamsOkButton)
        Me.cloInputParamsTabPage.Controls.Add(Me.cloParamsTable)
        Me.cloInputParamsTabPage.Controls.Add(Me.Label2)
        Me.cloInputParamsTabPage.Location = New System.Drawing.Point(4, 22)
        Me.cloInputParamsTabPage.Name = "cloInputParamsTabPage"
        Me.cloInputParamsTabPage.Size = New System.Drawing.Size(1090, 489)
        Me.cloInputParamsTabPage.TabIndex = 14
        Me.cloInputParamsTabPage.Text = "cloInputParamsTabPage"
        '
        'cloParamsEraseButton
        '
        Me.cloParamsEraseButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cloParamsEraseButton.ArrowVisible = True
        Me.cloParamsEraseButton.BackColor = System.Drawing.Color.White
        Me.cloParamsEraseButton.ButtonType = LordalorButtonType.DefaultType
        Me.cloParamsEraseButton.Checked = False
        Me.cloParamsEraseButton.Enabled = False
        Me.cloParamsEraseButton.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cloParamsEraseButton.Location = New System.Drawing.Point(126, 421)
        Me.cloParamsEraseButton.MinimumWidth = 100
        Me.cloParamsEraseButton.MinWidthEnabled = True
        Me.cloParamsEraseButton.Name = "cloParamsEraseButton"
        Me.cloParamsEraseButton.Size = New System.Drawing.Size(154, 32)
        Me.cloParamsEraseButton.TabIndex = 38
        Me.cloParamsEraseButton.TabStop = False
        Me.cloParamsEraseButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cloParamsOkButton
        '
        Me.cloParamsOkButton.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cloParamsOkButton.ArrowVisible = True
        Me.cloParamsOkButton.BackColor = System.Drawing.Color.White
        Me.cloParamsOkButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cloParamsOkButton.ButtonType = LordalorButtonType.DefaultType
        Me.cloParamsOkButton.Checked = False
        Me.cloParamsOkButton.Enabled = False
        Me.cloParamsOkButton.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cloParamsOkButton.Location = New System.Drawing.Point(486, 421)
        Me.cloParamsOkButton.MinimumWidth = 100
        Me.cloParamsOkButton.MinWidthEnabled = True
        Me.cloParamsOkButton.Name = "cloParamsOkButton"
        Me.cloParamsOkButton.Size = New System.Drawing.Size(154, 32)
        Me.cloParamsOkButton.TabIndex = 39
        Me.cloParamsOkButton.TabStop = False
        Me.cloParamsOkButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cloParamsTable
        '
        Me.cloParamsTable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cloParamsTable.BackColor = System.Drawing.Color.White
        Me.cloParamsTable.Co2DescLabelTxt = "Fattore CO2"
        Me.cloParamsTable.ColorTemperatures = "0"
        Me.cloParamsTable.CurrPowerLabelTxt = "Potenza di funzionamento attuale"
        Me.cloParamsTable.DefaultLLMF = CType(0, Single)
        Me.cloParamsTable.Dimmeration = False
        Me.cloParamsTable.DimmerationLabelTxt = "Dimmerazione"
        Me.cloParamsTable.Economic = False
        Me.cloParamsTable.EconomicSolutionTxt = "Apparecchio più economico"
        Me.cloParamsTable.EfficientSolutionTxt = "Apparecchio più efficiente"
        Me.cloParamsTable.Enec = True
        Me.cloParamsTable.FluxLabelTxt = "Flusso luminoso costante"
        Me.cloParamsTable.HDayLabelTxt = "Ore di accensione giornaliera"
        Me.cloParamsTable.HDayLabelTxtTag = resources.GetString("cloParamsTable.HDayLabelTxtTag")
        Me.cloParamsTable.HoursLabelTxt = "Ore di funzionamento accumulate"
        Me.cloParamsTable.HoursLabelTxtTag = "[Ore]"
        Me.cloParamsTable.IntervalLMFLabelTxt = "Intervallo LMF"
        Me.cloParamsTable.KCO2 = CType(0, Single)
        Me.cloParamsTable.LMF = CType(0, Single)
        Me.cloParamsTable.Location = New System.Drawing.Point(26, 55)
        Me.cloParamsTable.ManFactorLabelTxt = "Fattore Manutenzione"
        Me.cloParamsTable.MF_Anni = CType(0, Single)
        Me.cloParamsTable.MiLabelTxt = "Anni"
        Me.cloParamsTable.Name = "cloParamsTable"
        Me.cloParamsTable.NoDimmerationTxt = "No"
        Me.cloParamsTable.OpticLabelTxt = "Tipologia di ottica"
        Me.cloParamsTable.PreferredSolutionLabelTxt = ""
        Me.cloParamsTable.ProductCode = Nothing
        Me.cloParamsTable.ProductCodeLabelTxt = "Codice Prodotto"
        Me.cloParamsTable.ProductLineComboBoxEnabled = False
        Me.cloParamsTable.ProductLineLabelTxt = "Linea Prodotto"
        Me.cloParamsTable.Products = Nothing
        Me.cloParamsTable.ProjectName = ""
        Me.cloParamsTable.ProjectNameLabelTxt = "Progetto"
        Me.cloParamsTable.SelectedFlux = 1000
        Me.cloParamsTable.SelectedHDay = 0
        Me.cloParamsTable.SelectedLmf = CType(1, Single)
        Me.cloParamsTable.SelectedTamb = 25
        Me.cloParamsTable.SelectedTColor = 0
        Me.cloParamsTable.SelectedYearMax = 0
        Me.cloParamsTable.OpticText = "Ore di funzionamento accumulate"
        Me.cloParamsTable.Size = New System.Drawing.Size(1026, 391)
        Me.cloParamsTable.TabIndex = 40
        Me.cloParamsTable.TAmbLabelTxt = "Temperatura Ambiente"
        Me.cloParamsTable.TColorLabelTxt = "Temperatura Colore"
        Me.cloParamsTable.Voltage = New Decimal(New Integer() {0, 0, 0, 0})
        Me.cloParamsTable.VoltageCheckBoxTxt = "CheckBox1"
        Me.cloParamsTable.VoltageLabelTxt = "Tensione della rete elettrica dell'impianto"
        Me.cloParamsTable.YearLabelTxtTag = resources.GetString("cloParamsTable.YearLabelTxtTag")
        Me.cloParamsTable.YearMaxLabelTxt = "Durata Impianto"
        Me.cloParamsTable.YesDimmerationTxt = "Si"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Arial", 13.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(9, 15)
        Me.Label2.Margin = New System.Windows.Forms.Padding(0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(102, 28)
        Me.Label2.TabIndex = 37
        Me.Label2.Text = "Label2"
        '
        'cloResultsTabPage
        '
        Me.cloResultsTabPage.BackColor = System.Drawing.Color.White
        Me.cloResultsTabPage.Controls.Add(Me.cloResultsTable)
        Me.cloResultsTabPage.ForeColor = System.Drawing.Color.Black
        Me.cloResultsTabPage.Location = New System.Drawing.Point(4, 22)
        Me.cloResultsTabPage.Name = "cloResultsTabPage"
        Me.cloResultsTabPage.Size = New System.Drawing.Size(1090, 489)
        Me.cloResultsTabPage.TabIndex = 15
        Me.cloResultsTabPage.Text = "cloResultTabPage"
        '
        'cloResultsTable
        '
        Me.cloResultsTable.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cloResultsTable.BackColor = System.Drawing.Color.FromArgb(CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer), CType(CType(225, Byte), Integer))
        Me.cloResultsTable.Label10Txt = "Label10"
        Me.cloResultsTable.Label11Txt = "Label11"
        Me.cloResultsTable.Label12Txt = "SOLUZIONE"
        Me.cloResultsTable.Label1Txt = "LINEA"
        Me.cloResultsTable.Label2Txt = "CODICE"
        Me.cloResultsTable.Label3Txt = "POTENZA"
        Me.cloResultsTable.Label5Txt = "CO2 NON"
        Me.cloResultsTable.Label6Txt = "ESPORTA"
        Me.cloResultsTable.Label7Txt = "SALVA SU"
        Me.cloResultsTable.Label8Txt = "Label8"
        Me.cloResultsTable.Label9Txt = "Label9"
        Me.cloResultsTable.Location = New System.Drawing.Point(0, 20)
        Me.cloResultsTable.Name = "cloResultsTable"
        Me.cloResultsTable.Size = New System.Drawing.Size(1090, 466)
        Me.cloResultsTable.TabIndex = 43
        Me.cloResultsTable.TabStop = False
        Me.cloResultsTable.UsbButtonEnabled = False
        Me.cloResultsTable.UsbButtonVisible = True
        '
        'productSelectionTabPage
        '
        Me.productSelectionTabPage.BackColor = System.Drawing.Color.White
        Me.productSelectionTabPage.Controls.Add(Me.noProductCodeLabel)
        Me.productSelectionTabPage.Controls.Add(Me.withProductCodeLabel)
        Me.productSelectionTabPage.Controls.Add(Me.withProductCodeButton)
        Me.productSelectionTabPage.Controls.Add(Me.noProductCodeButton)
        Me.productSelectionTabPage.Controls.Add(Me.newConfigurationHeaderLabel)
        Me.productSelectionTabPage.ForeColor = System.Drawing.Color.Black
        Me.productSelectionTabPage.Location = New System.Drawing.Point(4, 22)
        Me.productSelectionTabPage.Margin = New System.Windows.Forms.Padding(0)
        Me.productSelectionTabPage.Name = "productSelectionTabPage"
        Me.productSelectionTabPage.Padding = New System.Windows.Forms.Padding(3)
        Me.productSelectionTabPage.Size = New System.Drawing.Size(1090, 489)
        Me.productSelectionTabPage.TabIndex = 16
        Me.productSelectionTabPage.Text = "productSelectionTabPage"
        '
        'noProductCodeLabel
        '
        Me.noProductCodeLabel.BackColor = System.Drawing.Color.White
        Me.noProductCodeLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.noProductCodeLabel.Location = New System.Drawing.Point(427, 355)
        Me.noProductCodeLabel.Name = "noProductCodeLabel"
        Me.noProductCodeLabel.Size = New System.Drawing.Size(400, 23)
        Me.noProductCodeLabel.TabIndex = 12
        Me.noProductCodeLabel.Text = "Label8"
        Me.noProductCodeLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'withProductCodeLabel
        '
        Me.withProductCodeLabel.BackColor = System.Drawing.Color.White
        Me.withProductCodeLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.withProductCodeLabel.Location = New System.Drawing.Point(105, 332)
        Me.withProductCodeLabel.Name = "withProductCodeLabel"
        Me.withProductCodeLabel.Size = New System.Drawing.Size(400, 23)
        Me.withProductCodeLabel.TabIndex = 11
        Me.withProductCodeLabel.Text = "Label9"
        Me.withProductCodeLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'withProductCodeButton
        '
        Me.withProductCodeButton.BackColor = System.Drawing.Color.White
        Me.withProductCodeButton.BackgroundImage = My.Resources.Resources.selectProductCode_IT
        Me.withProductCodeButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.withProductCodeButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.withProductCodeButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.withProductCodeButton.Location = New System.Drawing.Point(18, 102)
        Me.withProductCodeButton.Name = "withProductCodeButton"
        Me.withProductCodeButton.Size = New System.Drawing.Size(400, 180)
        Me.withProductCodeButton.TabIndex = 8
        Me.withProductCodeButton.TabStop = False
        Me.withProductCodeButton.UseVisualStyleBackColor = False
        '
        'noProductCodeButton
        '
        Me.noProductCodeButton.BackColor = System.Drawing.Color.White
        Me.noProductCodeButton.BackgroundImage = My.Resources.Resources.findProduct_IT
        Me.noProductCodeButton.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.noProductCodeButton.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.noProductCodeButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.noProductCodeButton.Location = New System.Drawing.Point(430, 102)
        Me.noProductCodeButton.Name = "noProductCodeButton"
        Me.noProductCodeButton.Size = New System.Drawing.Size(400, 180)
        Me.noProductCodeButton.TabIndex = 7
        Me.noProductCodeButton.TabStop = False
        Me.noProductCodeButton.UseVisualStyleBackColor = False
        '
        'newConfigurationHeaderLabel
        '
        Me.newConfigurationHeaderLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.newConfigurationHeaderLabel.AutoSize = True
        Me.newConfigurationHeaderLabel.Font = New System.Drawing.Font("Arial", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.newConfigurationHeaderLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(231, Byte), Integer), CType(CType(55, Byte), Integer), CType(CType(45, Byte), Integer))
        Me.newConfigurationHeaderLabel.Location = New System.Drawing.Point(317, 33)
        Me.newConfigurationHeaderLabel.Name = "newConfigurationHeaderLabel"
        Me.newConfigurationHeaderLabel.Size = New System.Drawing.Size(108, 32)
        Me.newConfigurationHeaderLabel.TabIndex = 6
        Me.newConfigurationHeaderLabel.Text = "Dummy"
        Me.newConfigurationHeaderLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'versionLabel
        '
        Me.versionLabel.AutoSize = True
        Me.versionLabel.BackColor = System.Drawing.Color.Transparent
        Me.versionLabel.Font = New System.Drawing.Font("Arial", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.versionLabel.ForeColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.versionLabel.Location = New System.Drawing.Point(300, 49)
        Me.versionLabel.Name = "versionLabel"
        Me.versionLabel.Size = New System.Drawing.Size(40, 24)
        Me.versionLabel.TabIndex = 48
        Me.versionLabel.Text = "2.0"
        '
        'LordalorHelp1
        '
        Me.LordalorHelp1.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LordalorHelp1.BackColor = System.Drawing.Color.Transparent
        Me.LordalorHelp1.BackgroundImage = My.Resources.Resources.quanorex_small_button_help
        Me.LordalorHelp1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LordalorHelp1.Location = New System.Drawing.Point(987, 4)
        Me.LordalorHelp1.Name = "LordalorHelp1"
        Me.LordalorHelp1.Size = New System.Drawing.Size(34, 31)
        Me.LordalorHelp1.TabIndex = 38
        Me.LordalorHelp1.TabStop = False
        Me.LordalorHelp1.Visible = False
        '
        'cmdMin
        '
        Me.cmdMin.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdMin.BackColor = System.Drawing.Color.Transparent
        Me.cmdMin.BackgroundImage = My.Resources.Resources.quanorex_small_button_minimize
        Me.cmdMin.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdMin.Location = New System.Drawing.Point(1024, 4)
        Me.cmdMin.Name = "cmdMin"
        Me.cmdMin.Size = New System.Drawing.Size(34, 31)
        Me.cmdMin.TabIndex = 37
        Me.cmdMin.TabStop = False
        '
        'cmdQuit
        '
        Me.cmdQuit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdQuit.BackColor = System.Drawing.Color.Transparent
        Me.cmdQuit.BackgroundImage = My.Resources.Resources.quanorex_small_button_X
        Me.cmdQuit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdQuit.Location = New System.Drawing.Point(1061, 4)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(34, 31)
        Me.cmdQuit.TabIndex = 36
        Me.cmdQuit.TabStop = False
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.ralroTix_logo
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(1100, 650)
        Me.ControlBox = False
        Me.Controls.Add(Me.versionLabel)
        Me.Controls.Add(Me.toolStripPanel)
        Me.Controls.Add(Me.statusStripPanel)
        Me.Controls.Add(Me.LordalorHelp1)
        Me.Controls.Add(Me.cmdMin)
        Me.Controls.Add(Me.cmdQuit)
        Me.Controls.Add(Me.LconfigName)
        Me.Controls.Add(Me.Lver)
        Me.Controls.Add(Me.LprogId)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Pen Profiler"
        Me.statusStripPanel.ResumeLayout(False)
        Me.toolStripPanel.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.languageTabPage.ResumeLayout(False)
        Me.PanelLanguage.ResumeLayout(False)
        Me.selectModeTabPage.ResumeLayout(False)
        Me.cloMenuTabPage.ResumeLayout(False)
        Me.dimProfilesTabPage.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.dimProfilesTabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Flow1.ResumeLayout(False)
        Me.TabPage1b.ResumeLayout(False)
        Me.TabPage1b.PerformLayout()
        Me.FlowDX1b.ResumeLayout(False)
        Me.FlowDX1b.PerformLayout()
        Me.FlowSX1b.ResumeLayout(False)
        Me.FlowSX1b.PerformLayout()
        CType(Me.PictureBox6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.Flow2.ResumeLayout(False)
        Me.TabPage2b.ResumeLayout(False)
        Me.TabPage2b.PerformLayout()
        Me.FlowDX2b.ResumeLayout(False)
        Me.FlowDX2b.PerformLayout()
        Me.FlowSX2b.ResumeLayout(False)
        Me.FlowSX2b.PerformLayout()
        CType(Me.PictureBox5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        Me.Flow3.ResumeLayout(False)
        Me.TabPage3b.ResumeLayout(False)
        Me.TabPage3b.PerformLayout()
        Me.FlowDX3b.ResumeLayout(False)
        Me.FlowDX3b.PerformLayout()
        Me.FlowSX3b.ResumeLayout(False)
        Me.FlowSX3b.PerformLayout()
        CType(Me.PictureBox4, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabPage4.PerformLayout()
        Me.Flow4.ResumeLayout(False)
        Me.TabPage4b.ResumeLayout(False)
        Me.TabPage4b.PerformLayout()
        Me.FlowDx4b.ResumeLayout(False)
        Me.FlowDx4b.PerformLayout()
        Me.FlowSX4b.ResumeLayout(False)
        Me.FlowSX4b.PerformLayout()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage5.PerformLayout()
        CType(Me.PictureBox3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Toffset, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tlong_minutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tlong_degree, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tlat_minutes, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Tlat_degree, System.ComponentModel.ISupportInitialize).EndInit()
        Me.importConfigTabPage.ResumeLayout(False)
        CType(Me.dataGrid1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cloInputParamsTabPage.ResumeLayout(False)
        Me.cloResultsTabPage.ResumeLayout(False)
        Me.productSelectionTabPage.ResumeLayout(False)
        Me.productSelectionTabPage.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
