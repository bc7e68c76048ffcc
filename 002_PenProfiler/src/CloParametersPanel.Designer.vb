Partial Class CloParametersPanel
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing Then
                If Not (components Is Nothing) Then
                    components.Dispose()
                End If

                If Not Me.offScreenBmp Is Nothing Then
                    offScreenBmp.Dispose()
                End If
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'Windows Form Designer richiede la seguente procedura
    'Può essere modificata in Windows Form Designer.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.tAmbLabel = New System.Windows.Forms.Label
        Me.opticLabel = New System.Windows.Forms.Label
        Me.fluxLabel = New System.Windows.Forms.Label
        Me.hDayLabel = New System.Windows.Forms.Label
        Me.productLineLabel = New System.Windows.Forms.Label
        Me.maintenanceFactorLabel = New System.Windows.Forms.Label
        Me.yearMaxLabel = New System.Windows.Forms.Label
        Me.familyComboBox = New CForms.CComboBox
        Me.tColorLabel = New System.Windows.Forms.Label
        Me.fluxTagLabel = New System.Windows.Forms.Label
        Me.tAmbTagLabel = New System.Windows.Forms.Label
        Me.yearMaxTagLabel = New System.Windows.Forms.Label
        Me.hDayTagLabel = New System.Windows.Forms.Label
        Me.productLineHelpLabel = New System.Windows.Forms.Label
        Me.fluxHelpLabel = New System.Windows.Forms.Label
        Me.tAmbHelpLabel = New System.Windows.Forms.Label
        Me.hDayHelpLabel = New System.Windows.Forms.Label
        Me.manFactorHelpLabel = New System.Windows.Forms.Label
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.projectTextBox = New System.Windows.Forms.TextBox
        Me.projectNameLabel = New System.Windows.Forms.Label
        Me.dimmerationLabel = New System.Windows.Forms.Label
        Me.dimYesRadioButton = New System.Windows.Forms.RadioButton
        Me.dimNoRadioButton = New System.Windows.Forms.RadioButton
        Me.dimHelpLabel = New System.Windows.Forms.Label
        Me.tColorHelpLabel = New System.Windows.Forms.Label
        Me.yearMaxHelpLabel = New System.Windows.Forms.Label
        Me.tColorTagLabel = New System.Windows.Forms.Label
        Me.voltageLabel = New System.Windows.Forms.Label
        Me.voltageHelpLabel = New System.Windows.Forms.Label
        Me.voltageCheckBox = New System.Windows.Forms.CheckBox
        Me.economicRadioButton = New System.Windows.Forms.RadioButton
        Me.efficientRadioButton = New System.Windows.Forms.RadioButton
        Me.dimmerationPanel = New System.Windows.Forms.Panel
        Me.productCodeTextBox = New System.Windows.Forms.TextBox
        Me.productCodeLabel = New System.Windows.Forms.Label
        Me.productCodeHelpLabel = New System.Windows.Forms.Label
        Me.hoursCTextBox = New CForms.CTextBox
        Me.currPowerCTextBox = New CForms.CTextBox
        Me.hoursLabel = New System.Windows.Forms.Label
        Me.currPowerLabel = New System.Windows.Forms.Label
        Me.currPowerHelpLabel = New System.Windows.Forms.Label
        Me.CurrPowerTagLabel = New System.Windows.Forms.Label
        Me.hoursTagLabel = New System.Windows.Forms.Label
        Me.lmfLabel = New System.Windows.Forms.Label
        Me.miLabel = New System.Windows.Forms.Label
        Me.lmfCTextBox = New CForms.CTextBox
        Me.miCTextBox = New CForms.CTextBox
        Me.co2Label = New System.Windows.Forms.Label
        Me.co2CTextBox = New CForms.CTextBox
        Me.fluxNumericCTextBox = New CForms.CTextBox
        Me.tAmbNumericCTextBox = New CForms.CTextBox
        Me.hDayNumericCTextBox = New CForms.CTextBox
        Me.yearMaxNumericCTextBox = New CForms.CTextBox
        Me.familyListBox = New System.Windows.Forms.ListBox
        Me.opticsCTextBox = New CForms.CTextBox
        Me.tColorCTextBox = New CForms.CTextBox
        Me.voltageCTextBox = New CForms.CTextBox
        Me.voltaLabel = New System.Windows.Forms.Label
        Me.intervalLMFLabel = New System.Windows.Forms.Label
        Me.co2DescLabel = New System.Windows.Forms.Label
        Me.dimmerationPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'tAmbLabel
        '
        Me.tAmbLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tAmbLabel.BackColor = System.Drawing.Color.White
        Me.tAmbLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tAmbLabel.ForeColor = System.Drawing.Color.Black
        Me.tAmbLabel.Location = New System.Drawing.Point(129, 231)
        Me.tAmbLabel.Name = "tAmbLabel"
        Me.tAmbLabel.Size = New System.Drawing.Size(203, 16)
        Me.tAmbLabel.TabIndex = 51
        Me.tAmbLabel.Text = "Temperatura Ambiente"
        '
        'opticLabel
        '
        Me.opticLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.opticLabel.BackColor = System.Drawing.Color.White
        Me.opticLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opticLabel.ForeColor = System.Drawing.Color.Black
        Me.opticLabel.Location = New System.Drawing.Point(129, 194)
        Me.opticLabel.Name = "opticLabel"
        Me.opticLabel.Size = New System.Drawing.Size(169, 16)
        Me.opticLabel.TabIndex = 50
        Me.opticLabel.Text = "Tipologia di ottica"
        '
        'fluxLabel
        '
        Me.fluxLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.fluxLabel.BackColor = System.Drawing.Color.White
        Me.fluxLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fluxLabel.ForeColor = System.Drawing.Color.Black
        Me.fluxLabel.Location = New System.Drawing.Point(129, 165)
        Me.fluxLabel.Name = "fluxLabel"
        Me.fluxLabel.Size = New System.Drawing.Size(221, 16)
        Me.fluxLabel.TabIndex = 49
        Me.fluxLabel.Text = "Flusso luminoso costante"
        '
        'hDayLabel
        '
        Me.hDayLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.hDayLabel.BackColor = System.Drawing.Color.White
        Me.hDayLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hDayLabel.ForeColor = System.Drawing.Color.Black
        Me.hDayLabel.Location = New System.Drawing.Point(129, 296)
        Me.hDayLabel.Name = "hDayLabel"
        Me.hDayLabel.Size = New System.Drawing.Size(328, 23)
        Me.hDayLabel.TabIndex = 53
        Me.hDayLabel.Text = "Ore di accensione giornaliera"
        '
        'productLineLabel
        '
        Me.productLineLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.productLineLabel.BackColor = System.Drawing.Color.White
        Me.productLineLabel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.productLineLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.productLineLabel.ForeColor = System.Drawing.Color.Black
        Me.productLineLabel.Location = New System.Drawing.Point(129, 132)
        Me.productLineLabel.Name = "productLineLabel"
        Me.productLineLabel.Size = New System.Drawing.Size(149, 16)
        Me.productLineLabel.TabIndex = 48
        Me.productLineLabel.Text = "Linea Prodotto"
        '
        'maintenanceFactorLabel
        '
        Me.maintenanceFactorLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.maintenanceFactorLabel.BackColor = System.Drawing.Color.White
        Me.maintenanceFactorLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.maintenanceFactorLabel.ForeColor = System.Drawing.Color.Black
        Me.maintenanceFactorLabel.Location = New System.Drawing.Point(129, 331)
        Me.maintenanceFactorLabel.Name = "maintenanceFactorLabel"
        Me.maintenanceFactorLabel.Size = New System.Drawing.Size(196, 16)
        Me.maintenanceFactorLabel.TabIndex = 54
        Me.maintenanceFactorLabel.Text = "Fattore Manutenzione"
        '
        'yearMaxLabel
        '
        Me.yearMaxLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.yearMaxLabel.BackColor = System.Drawing.Color.White
        Me.yearMaxLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.yearMaxLabel.ForeColor = System.Drawing.Color.Black
        Me.yearMaxLabel.Location = New System.Drawing.Point(129, 256)
        Me.yearMaxLabel.Name = "yearMaxLabel"
        Me.yearMaxLabel.Size = New System.Drawing.Size(156, 16)
        Me.yearMaxLabel.TabIndex = 52
        Me.yearMaxLabel.Text = "Durata Impianto"
        '
        'familyComboBox
        '
        Me.familyComboBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.familyComboBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.familyComboBox.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.familyComboBox.Enabled = False
        Me.familyComboBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.familyComboBox.ForeColor = System.Drawing.Color.Black
        Me.familyComboBox.FormattingEnabled = True
        Me.familyComboBox.Location = New System.Drawing.Point(470, 134)
        Me.familyComboBox.Name = "familyComboBox"
        Me.familyComboBox.Size = New System.Drawing.Size(202, 26)
        Me.familyComboBox.TabIndex = 3
        Me.familyComboBox.Visible = False
        '
        'tColorLabel
        '
        Me.tColorLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tColorLabel.BackColor = System.Drawing.Color.White
        Me.tColorLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tColorLabel.ForeColor = System.Drawing.Color.Black
        Me.tColorLabel.Location = New System.Drawing.Point(129, 210)
        Me.tColorLabel.Name = "tColorLabel"
        Me.tColorLabel.Size = New System.Drawing.Size(203, 16)
        Me.tColorLabel.TabIndex = 65
        Me.tColorLabel.Text = "Temperatura Colore"
        '
        'fluxTagLabel
        '
        Me.fluxTagLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fluxTagLabel.Location = New System.Drawing.Point(40, 383)
        Me.fluxTagLabel.Name = "fluxTagLabel"
        Me.fluxTagLabel.Size = New System.Drawing.Size(100, 23)
        Me.fluxTagLabel.TabIndex = 77
        Me.fluxTagLabel.Text = "[lm]"
        Me.fluxTagLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'tAmbTagLabel
        '
        Me.tAmbTagLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tAmbTagLabel.Location = New System.Drawing.Point(18, 406)
        Me.tAmbTagLabel.Name = "tAmbTagLabel"
        Me.tAmbTagLabel.Size = New System.Drawing.Size(100, 23)
        Me.tAmbTagLabel.TabIndex = 78
        Me.tAmbTagLabel.Text = "[°C]"
        Me.tAmbTagLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'yearMaxTagLabel
        '
        Me.yearMaxTagLabel.AutoSize = True
        Me.yearMaxTagLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.yearMaxTagLabel.Location = New System.Drawing.Point(18, 432)
        Me.yearMaxTagLabel.Name = "yearMaxTagLabel"
        Me.yearMaxTagLabel.Size = New System.Drawing.Size(35, 14)
        Me.yearMaxTagLabel.TabIndex = 79
        Me.yearMaxTagLabel.Text = "[Anni]"
        Me.yearMaxTagLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'hDayTagLabel
        '
        Me.hDayTagLabel.AutoSize = True
        Me.hDayTagLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hDayTagLabel.Location = New System.Drawing.Point(18, 455)
        Me.hDayTagLabel.Name = "hDayTagLabel"
        Me.hDayTagLabel.Size = New System.Drawing.Size(66, 14)
        Me.hDayTagLabel.TabIndex = 80
        Me.hDayTagLabel.Text = "[Ore/Giorno]"
        Me.hDayTagLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'productLineHelpLabel
        '
        Me.productLineHelpLabel.BackColor = System.Drawing.Color.Transparent
        Me.productLineHelpLabel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.productLineHelpLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.productLineHelpLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.productLineHelpLabel.Location = New System.Drawing.Point(239, 108)
        Me.productLineHelpLabel.Name = "productLineHelpLabel"
        Me.productLineHelpLabel.Size = New System.Drawing.Size(17, 16)
        Me.productLineHelpLabel.TabIndex = 81
        Me.productLineHelpLabel.Text = "?"
        Me.productLineHelpLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'fluxHelpLabel
        '
        Me.fluxHelpLabel.BackColor = System.Drawing.Color.Transparent
        Me.fluxHelpLabel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.fluxHelpLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fluxHelpLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.fluxHelpLabel.Location = New System.Drawing.Point(350, 108)
        Me.fluxHelpLabel.Name = "fluxHelpLabel"
        Me.fluxHelpLabel.Size = New System.Drawing.Size(17, 16)
        Me.fluxHelpLabel.TabIndex = 82
        Me.fluxHelpLabel.Text = "?"
        Me.fluxHelpLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tAmbHelpLabel
        '
        Me.tAmbHelpLabel.BackColor = System.Drawing.Color.Transparent
        Me.tAmbHelpLabel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.tAmbHelpLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tAmbHelpLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.tAmbHelpLabel.Location = New System.Drawing.Point(315, 132)
        Me.tAmbHelpLabel.Name = "tAmbHelpLabel"
        Me.tAmbHelpLabel.Size = New System.Drawing.Size(17, 16)
        Me.tAmbHelpLabel.TabIndex = 83
        Me.tAmbHelpLabel.Text = "?"
        Me.tAmbHelpLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'hDayHelpLabel
        '
        Me.hDayHelpLabel.BackColor = System.Drawing.Color.Transparent
        Me.hDayHelpLabel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.hDayHelpLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hDayHelpLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.hDayHelpLabel.Location = New System.Drawing.Point(358, 134)
        Me.hDayHelpLabel.Name = "hDayHelpLabel"
        Me.hDayHelpLabel.Size = New System.Drawing.Size(17, 16)
        Me.hDayHelpLabel.TabIndex = 84
        Me.hDayHelpLabel.Text = "?"
        Me.hDayHelpLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'manFactorHelpLabel
        '
        Me.manFactorHelpLabel.BackColor = System.Drawing.Color.Transparent
        Me.manFactorHelpLabel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.manFactorHelpLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.manFactorHelpLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.manFactorHelpLabel.Location = New System.Drawing.Point(380, 155)
        Me.manFactorHelpLabel.Name = "manFactorHelpLabel"
        Me.manFactorHelpLabel.Size = New System.Drawing.Size(17, 16)
        Me.manFactorHelpLabel.TabIndex = 85
        Me.manFactorHelpLabel.Text = "?"
        Me.manFactorHelpLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'projectTextBox
        '
        Me.projectTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.projectTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.projectTextBox.ForeColor = System.Drawing.Color.Black
        Me.projectTextBox.Location = New System.Drawing.Point(177, 44)
        Me.projectTextBox.Name = "projectTextBox"
        Me.projectTextBox.ReadOnly = True
        Me.projectTextBox.Size = New System.Drawing.Size(100, 26)
        Me.projectTextBox.TabIndex = 0
        '
        'projectNameLabel
        '
        Me.projectNameLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.projectNameLabel.BackColor = System.Drawing.Color.White
        Me.projectNameLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.projectNameLabel.ForeColor = System.Drawing.Color.Black
        Me.projectNameLabel.Location = New System.Drawing.Point(129, 363)
        Me.projectNameLabel.Name = "projectNameLabel"
        Me.projectNameLabel.Size = New System.Drawing.Size(196, 16)
        Me.projectNameLabel.TabIndex = 87
        Me.projectNameLabel.Text = "Progetto"
        '
        'dimmerationLabel
        '
        Me.dimmerationLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.dimmerationLabel.BackColor = System.Drawing.Color.White
        Me.dimmerationLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dimmerationLabel.ForeColor = System.Drawing.Color.Black
        Me.dimmerationLabel.Location = New System.Drawing.Point(136, 397)
        Me.dimmerationLabel.Name = "dimmerationLabel"
        Me.dimmerationLabel.Size = New System.Drawing.Size(196, 16)
        Me.dimmerationLabel.TabIndex = 88
        Me.dimmerationLabel.Text = "Dimmerazione"
        '
        'dimYesRadioButton
        '
        Me.dimYesRadioButton.AutoSize = True
        Me.dimYesRadioButton.BackColor = System.Drawing.Color.White
        Me.dimYesRadioButton.Enabled = False
        Me.dimYesRadioButton.Location = New System.Drawing.Point(19, 10)
        Me.dimYesRadioButton.Name = "dimYesRadioButton"
        Me.dimYesRadioButton.Size = New System.Drawing.Size(34, 17)
        Me.dimYesRadioButton.TabIndex = 0
        Me.dimYesRadioButton.TabStop = True
        Me.dimYesRadioButton.Text = "Si"
        Me.dimYesRadioButton.UseVisualStyleBackColor = False
        '
        'dimNoRadioButton
        '
        Me.dimNoRadioButton.AutoSize = True
        Me.dimNoRadioButton.BackColor = System.Drawing.Color.White
        Me.dimNoRadioButton.Enabled = False
        Me.dimNoRadioButton.Location = New System.Drawing.Point(58, 10)
        Me.dimNoRadioButton.Name = "dimNoRadioButton"
        Me.dimNoRadioButton.Size = New System.Drawing.Size(39, 17)
        Me.dimNoRadioButton.TabIndex = 1
        Me.dimNoRadioButton.TabStop = True
        Me.dimNoRadioButton.Text = "No"
        Me.dimNoRadioButton.UseVisualStyleBackColor = False
        '
        'dimHelpLabel
        '
        Me.dimHelpLabel.BackColor = System.Drawing.Color.Transparent
        Me.dimHelpLabel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.dimHelpLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.dimHelpLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.dimHelpLabel.Location = New System.Drawing.Point(393, 172)
        Me.dimHelpLabel.Name = "dimHelpLabel"
        Me.dimHelpLabel.Size = New System.Drawing.Size(17, 16)
        Me.dimHelpLabel.TabIndex = 91
        Me.dimHelpLabel.Text = "?"
        Me.dimHelpLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tColorHelpLabel
        '
        Me.tColorHelpLabel.BackColor = System.Drawing.Color.Transparent
        Me.tColorHelpLabel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.tColorHelpLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tColorHelpLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.tColorHelpLabel.Location = New System.Drawing.Point(380, 201)
        Me.tColorHelpLabel.Name = "tColorHelpLabel"
        Me.tColorHelpLabel.Size = New System.Drawing.Size(17, 16)
        Me.tColorHelpLabel.TabIndex = 92
        Me.tColorHelpLabel.Text = "?"
        Me.tColorHelpLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'yearMaxHelpLabel
        '
        Me.yearMaxHelpLabel.BackColor = System.Drawing.Color.Transparent
        Me.yearMaxHelpLabel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.yearMaxHelpLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.yearMaxHelpLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.yearMaxHelpLabel.Location = New System.Drawing.Point(403, 210)
        Me.yearMaxHelpLabel.Name = "yearMaxHelpLabel"
        Me.yearMaxHelpLabel.Size = New System.Drawing.Size(17, 16)
        Me.yearMaxHelpLabel.TabIndex = 93
        Me.yearMaxHelpLabel.Text = "?"
        Me.yearMaxHelpLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'tColorTagLabel
        '
        Me.tColorTagLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tColorTagLabel.Location = New System.Drawing.Point(23, 344)
        Me.tColorTagLabel.Name = "tColorTagLabel"
        Me.tColorTagLabel.Size = New System.Drawing.Size(100, 23)
        Me.tColorTagLabel.TabIndex = 94
        Me.tColorTagLabel.Text = "[K]"
        Me.tColorTagLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'voltageLabel
        '
        Me.voltageLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.voltageLabel.BackColor = System.Drawing.Color.White
        Me.voltageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.voltageLabel.ForeColor = System.Drawing.Color.Black
        Me.voltageLabel.Location = New System.Drawing.Point(122, 280)
        Me.voltageLabel.Name = "voltageLabel"
        Me.voltageLabel.Size = New System.Drawing.Size(326, 16)
        Me.voltageLabel.TabIndex = 99
        Me.voltageLabel.Text = "Tensione della rete elettrica dell'impianto"
        '
        'voltageHelpLabel
        '
        Me.voltageHelpLabel.BackColor = System.Drawing.Color.Transparent
        Me.voltageHelpLabel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.voltageHelpLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.voltageHelpLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.voltageHelpLabel.Location = New System.Drawing.Point(440, 97)
        Me.voltageHelpLabel.Name = "voltageHelpLabel"
        Me.voltageHelpLabel.Size = New System.Drawing.Size(17, 16)
        Me.voltageHelpLabel.TabIndex = 102
        Me.voltageHelpLabel.Text = "?"
        Me.voltageHelpLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'voltageCheckBox
        '
        Me.voltageCheckBox.AutoSize = True
        Me.voltageCheckBox.Enabled = False
        Me.voltageCheckBox.Location = New System.Drawing.Point(2, 208)
        Me.voltageCheckBox.Name = "voltageCheckBox"
        Me.voltageCheckBox.Size = New System.Drawing.Size(81, 17)
        Me.voltageCheckBox.TabIndex = 12
        Me.voltageCheckBox.Text = "CheckBox1"
        Me.voltageCheckBox.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.voltageCheckBox.UseVisualStyleBackColor = True
        Me.voltageCheckBox.Visible = False
        '
        'economicRadioButton
        '
        Me.economicRadioButton.AutoSize = True
        Me.economicRadioButton.BackColor = System.Drawing.Color.White
        Me.economicRadioButton.Location = New System.Drawing.Point(206, 3)
        Me.economicRadioButton.Name = "economicRadioButton"
        Me.economicRadioButton.Size = New System.Drawing.Size(157, 17)
        Me.economicRadioButton.TabIndex = 0
        Me.economicRadioButton.TabStop = True
        Me.economicRadioButton.Text = "Apparecchio più economico"
        Me.economicRadioButton.UseVisualStyleBackColor = False
        '
        'efficientRadioButton
        '
        Me.efficientRadioButton.AutoSize = True
        Me.efficientRadioButton.BackColor = System.Drawing.Color.White
        Me.efficientRadioButton.Location = New System.Drawing.Point(7, 3)
        Me.efficientRadioButton.Name = "efficientRadioButton"
        Me.efficientRadioButton.Size = New System.Drawing.Size(148, 17)
        Me.efficientRadioButton.TabIndex = 1
        Me.efficientRadioButton.TabStop = True
        Me.efficientRadioButton.Text = "Apparecchio più efficiente"
        Me.efficientRadioButton.UseVisualStyleBackColor = False
        '
        'dimmerationPanel
        '
        Me.dimmerationPanel.Controls.Add(Me.dimYesRadioButton)
        Me.dimmerationPanel.Controls.Add(Me.dimNoRadioButton)
        Me.dimmerationPanel.Location = New System.Drawing.Point(43, 97)
        Me.dimmerationPanel.Name = "dimmerationPanel"
        Me.dimmerationPanel.Size = New System.Drawing.Size(121, 32)
        Me.dimmerationPanel.TabIndex = 13
        Me.dimmerationPanel.TabStop = True
        '
        'productCodeTextBox
        '
        Me.productCodeTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.productCodeTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.productCodeTextBox.ForeColor = System.Drawing.Color.Black
        Me.productCodeTextBox.Location = New System.Drawing.Point(491, 102)
        Me.productCodeTextBox.Name = "productCodeTextBox"
        Me.productCodeTextBox.ReadOnly = True
        Me.productCodeTextBox.Size = New System.Drawing.Size(100, 26)
        Me.productCodeTextBox.TabIndex = 2
        '
        'productCodeLabel
        '
        Me.productCodeLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.productCodeLabel.BackColor = System.Drawing.Color.White
        Me.productCodeLabel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.productCodeLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.productCodeLabel.ForeColor = System.Drawing.Color.Black
        Me.productCodeLabel.Location = New System.Drawing.Point(129, 149)
        Me.productCodeLabel.Name = "productCodeLabel"
        Me.productCodeLabel.Size = New System.Drawing.Size(149, 16)
        Me.productCodeLabel.TabIndex = 104
        Me.productCodeLabel.Text = "Codice Prodotto"
        '
        'productCodeHelpLabel
        '
        Me.productCodeHelpLabel.BackColor = System.Drawing.Color.Transparent
        Me.productCodeHelpLabel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.productCodeHelpLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.productCodeHelpLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.productCodeHelpLabel.Location = New System.Drawing.Point(323, 204)
        Me.productCodeHelpLabel.Name = "productCodeHelpLabel"
        Me.productCodeHelpLabel.Size = New System.Drawing.Size(17, 16)
        Me.productCodeHelpLabel.TabIndex = 105
        Me.productCodeHelpLabel.Text = "?"
        Me.productCodeHelpLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'hoursCTextBox
        '
        Me.hoursCTextBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.hoursCTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.hoursCTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hoursCTextBox.ForeColor = System.Drawing.Color.Black
        Me.hoursCTextBox.Location = New System.Drawing.Point(658, 406)
        Me.hoursCTextBox.Name = "hoursCTextBox"
        Me.hoursCTextBox.ReadOnly = True
        Me.hoursCTextBox.Size = New System.Drawing.Size(98, 26)
        Me.hoursCTextBox.TabIndex = 106
        Me.hoursCTextBox.TabStop = False
        Me.hoursCTextBox.Visible = False
        '
        'currPowerCTextBox
        '
        Me.currPowerCTextBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.currPowerCTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.currPowerCTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.currPowerCTextBox.ForeColor = System.Drawing.Color.Black
        Me.currPowerCTextBox.Location = New System.Drawing.Point(658, 438)
        Me.currPowerCTextBox.Name = "currPowerCTextBox"
        Me.currPowerCTextBox.ReadOnly = True
        Me.currPowerCTextBox.Size = New System.Drawing.Size(98, 26)
        Me.currPowerCTextBox.TabIndex = 107
        Me.currPowerCTextBox.TabStop = False
        Me.currPowerCTextBox.Visible = False
        '
        'hoursLabel
        '
        Me.hoursLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.hoursLabel.BackColor = System.Drawing.Color.White
        Me.hoursLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hoursLabel.ForeColor = System.Drawing.Color.Black
        Me.hoursLabel.Location = New System.Drawing.Point(560, 303)
        Me.hoursLabel.Name = "hoursLabel"
        Me.hoursLabel.Size = New System.Drawing.Size(196, 16)
        Me.hoursLabel.TabIndex = 108
        Me.hoursLabel.Text = "Ore di funzionamento accumulate"
        Me.hoursLabel.Visible = False
        '
        'currPowerLabel
        '
        Me.currPowerLabel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.currPowerLabel.BackColor = System.Drawing.Color.White
        Me.currPowerLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.currPowerLabel.ForeColor = System.Drawing.Color.Black
        Me.currPowerLabel.Location = New System.Drawing.Point(604, 332)
        Me.currPowerLabel.Name = "currPowerLabel"
        Me.currPowerLabel.Size = New System.Drawing.Size(196, 16)
        Me.currPowerLabel.TabIndex = 109
        Me.currPowerLabel.Text = "Potenza di funzionamento attuale"
        Me.currPowerLabel.Visible = False
        '
        'currPowerHelpLabel
        '
        Me.currPowerHelpLabel.BackColor = System.Drawing.Color.Transparent
        Me.currPowerHelpLabel.Cursor = System.Windows.Forms.Cursors.Arrow
        Me.currPowerHelpLabel.Font = New System.Drawing.Font("Arial", 6.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.currPowerHelpLabel.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.currPowerHelpLabel.Location = New System.Drawing.Point(715, 470)
        Me.currPowerHelpLabel.Name = "currPowerHelpLabel"
        Me.currPowerHelpLabel.Size = New System.Drawing.Size(17, 16)
        Me.currPowerHelpLabel.TabIndex = 110
        Me.currPowerHelpLabel.Text = "?"
        Me.currPowerHelpLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        Me.currPowerHelpLabel.Visible = False
        '
        'CurrPowerTagLabel
        '
        Me.CurrPowerTagLabel.AutoSize = True
        Me.CurrPowerTagLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.CurrPowerTagLabel.Location = New System.Drawing.Point(123, 445)
        Me.CurrPowerTagLabel.Name = "CurrPowerTagLabel"
        Me.CurrPowerTagLabel.Size = New System.Drawing.Size(23, 14)
        Me.CurrPowerTagLabel.TabIndex = 112
        Me.CurrPowerTagLabel.Text = "[W]"
        Me.CurrPowerTagLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'hoursTagLabel
        '
        Me.hoursTagLabel.AutoSize = True
        Me.hoursTagLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hoursTagLabel.Location = New System.Drawing.Point(98, 473)
        Me.hoursTagLabel.Name = "hoursTagLabel"
        Me.hoursTagLabel.Size = New System.Drawing.Size(31, 14)
        Me.hoursTagLabel.TabIndex = 113
        Me.hoursTagLabel.Text = "[Ore]"
        Me.hoursTagLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lmfLabel
        '
        Me.lmfLabel.AutoSize = True
        Me.lmfLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lmfLabel.Location = New System.Drawing.Point(334, 363)
        Me.lmfLabel.Name = "lmfLabel"
        Me.lmfLabel.Size = New System.Drawing.Size(27, 14)
        Me.lmfLabel.TabIndex = 115
        Me.lmfLabel.Text = "LMF"
        Me.lmfLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'miLabel
        '
        Me.miLabel.AutoSize = True
        Me.miLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.miLabel.Location = New System.Drawing.Point(334, 380)
        Me.miLabel.Name = "miLabel"
        Me.miLabel.Size = New System.Drawing.Size(29, 14)
        Me.miLabel.TabIndex = 116
        Me.miLabel.Text = "Anni"
        Me.miLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lmfCTextBox
        '
        Me.lmfCTextBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.lmfCTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.lmfCTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lmfCTextBox.ForeColor = System.Drawing.Color.Black
        Me.lmfCTextBox.Location = New System.Drawing.Point(257, 424)
        Me.lmfCTextBox.Name = "lmfCTextBox"
        Me.lmfCTextBox.ReadOnly = True
        Me.lmfCTextBox.Size = New System.Drawing.Size(83, 26)
        Me.lmfCTextBox.TabIndex = 8
        Me.lmfCTextBox.TabStop = False
        Me.lmfCTextBox.Text = "1,00"
        Me.lmfCTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'miCTextBox
        '
        Me.miCTextBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.miCTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.miCTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.miCTextBox.ForeColor = System.Drawing.Color.Black
        Me.miCTextBox.Location = New System.Drawing.Point(361, 424)
        Me.miCTextBox.Name = "miCTextBox"
        Me.miCTextBox.ReadOnly = True
        Me.miCTextBox.Size = New System.Drawing.Size(83, 26)
        Me.miCTextBox.TabIndex = 9
        Me.miCTextBox.TabStop = False
        Me.miCTextBox.Text = "1,00"
        Me.miCTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'co2Label
        '
        Me.co2Label.AutoSize = True
        Me.co2Label.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co2Label.Location = New System.Drawing.Point(334, 397)
        Me.co2Label.Name = "co2Label"
        Me.co2Label.Size = New System.Drawing.Size(50, 14)
        Me.co2Label.TabIndex = 119
        Me.co2Label.Text = "[Kg/kWh]"
        Me.co2Label.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'co2CTextBox
        '
        Me.co2CTextBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.co2CTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.co2CTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co2CTextBox.ForeColor = System.Drawing.Color.Black
        Me.co2CTextBox.Location = New System.Drawing.Point(491, 465)
        Me.co2CTextBox.Name = "co2CTextBox"
        Me.co2CTextBox.ReadOnly = True
        Me.co2CTextBox.Size = New System.Drawing.Size(83, 26)
        Me.co2CTextBox.TabIndex = 10
        Me.co2CTextBox.TabStop = False
        Me.co2CTextBox.Text = "1,00"
        Me.co2CTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'fluxNumericCTextBox
        '
        Me.fluxNumericCTextBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.fluxNumericCTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.fluxNumericCTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.fluxNumericCTextBox.ForeColor = System.Drawing.Color.Black
        Me.fluxNumericCTextBox.Location = New System.Drawing.Point(470, 192)
        Me.fluxNumericCTextBox.Name = "fluxNumericCTextBox"
        Me.fluxNumericCTextBox.ReadOnly = True
        Me.fluxNumericCTextBox.Size = New System.Drawing.Size(118, 26)
        Me.fluxNumericCTextBox.TabIndex = 4
        Me.fluxNumericCTextBox.TabStop = False
        '
        'tAmbNumericCTextBox
        '
        Me.tAmbNumericCTextBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tAmbNumericCTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tAmbNumericCTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tAmbNumericCTextBox.ForeColor = System.Drawing.Color.Black
        Me.tAmbNumericCTextBox.Location = New System.Drawing.Point(470, 229)
        Me.tAmbNumericCTextBox.Name = "tAmbNumericCTextBox"
        Me.tAmbNumericCTextBox.ReadOnly = True
        Me.tAmbNumericCTextBox.Size = New System.Drawing.Size(118, 26)
        Me.tAmbNumericCTextBox.TabIndex = 5
        Me.tAmbNumericCTextBox.TabStop = False
        '
        'hDayNumericCTextBox
        '
        Me.hDayNumericCTextBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.hDayNumericCTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.hDayNumericCTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.hDayNumericCTextBox.ForeColor = System.Drawing.Color.Black
        Me.hDayNumericCTextBox.Location = New System.Drawing.Point(470, 332)
        Me.hDayNumericCTextBox.Name = "hDayNumericCTextBox"
        Me.hDayNumericCTextBox.ReadOnly = True
        Me.hDayNumericCTextBox.Size = New System.Drawing.Size(118, 26)
        Me.hDayNumericCTextBox.TabIndex = 7
        Me.hDayNumericCTextBox.TabStop = False
        '
        'yearMaxNumericCTextBox
        '
        Me.yearMaxNumericCTextBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.yearMaxNumericCTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.yearMaxNumericCTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.yearMaxNumericCTextBox.ForeColor = System.Drawing.Color.Black
        Me.yearMaxNumericCTextBox.Location = New System.Drawing.Point(338, 229)
        Me.yearMaxNumericCTextBox.Name = "yearMaxNumericCTextBox"
        Me.yearMaxNumericCTextBox.ReadOnly = True
        Me.yearMaxNumericCTextBox.Size = New System.Drawing.Size(118, 26)
        Me.yearMaxNumericCTextBox.TabIndex = 6
        Me.yearMaxNumericCTextBox.TabStop = False
        '
        'familyListBox
        '
        Me.familyListBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.familyListBox.FormattingEnabled = True
        Me.familyListBox.Location = New System.Drawing.Point(491, 134)
        Me.familyListBox.Name = "familyListBox"
        Me.familyListBox.SelectionMode = System.Windows.Forms.SelectionMode.None
        Me.familyListBox.Size = New System.Drawing.Size(202, 43)
        Me.familyListBox.TabIndex = 1
        '
        'opticsCTextBox
        '
        Me.opticsCTextBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.opticsCTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.opticsCTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.opticsCTextBox.ForeColor = System.Drawing.Color.Black
        Me.opticsCTextBox.Location = New System.Drawing.Point(470, 280)
        Me.opticsCTextBox.Name = "opticsCTextBox"
        Me.opticsCTextBox.ReadOnly = True
        Me.opticsCTextBox.Size = New System.Drawing.Size(202, 26)
        Me.opticsCTextBox.TabIndex = 2
        Me.opticsCTextBox.TabStop = False
        '
        'tColorCTextBox
        '
        Me.tColorCTextBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.tColorCTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.tColorCTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.tColorCTextBox.ForeColor = System.Drawing.Color.Black
        Me.tColorCTextBox.Location = New System.Drawing.Point(278, 312)
        Me.tColorCTextBox.Name = "tColorCTextBox"
        Me.tColorCTextBox.ReadOnly = True
        Me.tColorCTextBox.Size = New System.Drawing.Size(202, 26)
        Me.tColorCTextBox.TabIndex = 120
        Me.tColorCTextBox.TabStop = False
        '
        'voltageCTextBox
        '
        Me.voltageCTextBox.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.voltageCTextBox.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.voltageCTextBox.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Italic, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.voltageCTextBox.ForeColor = System.Drawing.Color.Black
        Me.voltageCTextBox.Location = New System.Drawing.Point(395, 465)
        Me.voltageCTextBox.Name = "voltageCTextBox"
        Me.voltageCTextBox.ReadOnly = True
        Me.voltageCTextBox.Size = New System.Drawing.Size(83, 26)
        Me.voltageCTextBox.TabIndex = 121
        Me.voltageCTextBox.TabStop = False
        Me.voltageCTextBox.Text = "1,00"
        Me.voltageCTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'voltaLabel
        '
        Me.voltaLabel.AutoSize = True
        Me.voltaLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.voltaLabel.Location = New System.Drawing.Point(383, 363)
        Me.voltaLabel.Name = "voltaLabel"
        Me.voltaLabel.Size = New System.Drawing.Size(21, 14)
        Me.voltaLabel.TabIndex = 122
        Me.voltaLabel.Text = "[V]"
        Me.voltaLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'intervalLMFLabel
        '
        Me.intervalLMFLabel.AutoSize = True
        Me.intervalLMFLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.intervalLMFLabel.Location = New System.Drawing.Point(488, 368)
        Me.intervalLMFLabel.Name = "intervalLMFLabel"
        Me.intervalLMFLabel.Size = New System.Drawing.Size(73, 14)
        Me.intervalLMFLabel.TabIndex = 123
        Me.intervalLMFLabel.Text = "Intervallo LMF"
        Me.intervalLMFLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'co2DescLabel
        '
        Me.co2DescLabel.AutoSize = True
        Me.co2DescLabel.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.co2DescLabel.Location = New System.Drawing.Point(488, 392)
        Me.co2DescLabel.Name = "co2DescLabel"
        Me.co2DescLabel.Size = New System.Drawing.Size(65, 14)
        Me.co2DescLabel.TabIndex = 124
        Me.co2DescLabel.Text = "Fattore CO2"
        Me.co2DescLabel.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'CloParametersPanel
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.co2DescLabel)
        Me.Controls.Add(Me.intervalLMFLabel)
        Me.Controls.Add(Me.voltaLabel)
        Me.Controls.Add(Me.voltageCTextBox)
        Me.Controls.Add(Me.tColorCTextBox)
        Me.Controls.Add(Me.opticsCTextBox)
        Me.Controls.Add(Me.familyListBox)
        Me.Controls.Add(Me.yearMaxNumericCTextBox)
        Me.Controls.Add(Me.hDayNumericCTextBox)
        Me.Controls.Add(Me.tAmbNumericCTextBox)
        Me.Controls.Add(Me.fluxNumericCTextBox)
        Me.Controls.Add(Me.co2CTextBox)
        Me.Controls.Add(Me.co2Label)
        Me.Controls.Add(Me.miCTextBox)
        Me.Controls.Add(Me.lmfCTextBox)
        Me.Controls.Add(Me.miLabel)
        Me.Controls.Add(Me.lmfLabel)
        Me.Controls.Add(Me.hoursTagLabel)
        Me.Controls.Add(Me.CurrPowerTagLabel)
        Me.Controls.Add(Me.currPowerHelpLabel)
        Me.Controls.Add(Me.currPowerLabel)
        Me.Controls.Add(Me.hoursLabel)
        Me.Controls.Add(Me.currPowerCTextBox)
        Me.Controls.Add(Me.hoursCTextBox)
        Me.Controls.Add(Me.productCodeHelpLabel)
        Me.Controls.Add(Me.productCodeLabel)
        Me.Controls.Add(Me.productCodeTextBox)
        Me.Controls.Add(Me.dimmerationPanel)
        Me.Controls.Add(Me.voltageCheckBox)
        Me.Controls.Add(Me.voltageHelpLabel)
        Me.Controls.Add(Me.voltageLabel)
        Me.Controls.Add(Me.tColorTagLabel)
        Me.Controls.Add(Me.yearMaxHelpLabel)
        Me.Controls.Add(Me.tColorHelpLabel)
        Me.Controls.Add(Me.dimHelpLabel)
        Me.Controls.Add(Me.dimmerationLabel)
        Me.Controls.Add(Me.projectNameLabel)
        Me.Controls.Add(Me.projectTextBox)
        Me.Controls.Add(Me.manFactorHelpLabel)
        Me.Controls.Add(Me.hDayHelpLabel)
        Me.Controls.Add(Me.tAmbHelpLabel)
        Me.Controls.Add(Me.fluxHelpLabel)
        Me.Controls.Add(Me.productLineHelpLabel)
        Me.Controls.Add(Me.hDayTagLabel)
        Me.Controls.Add(Me.yearMaxTagLabel)
        Me.Controls.Add(Me.tAmbTagLabel)
        Me.Controls.Add(Me.fluxTagLabel)
        Me.Controls.Add(Me.tColorLabel)
        Me.Controls.Add(Me.tAmbLabel)
        Me.Controls.Add(Me.opticLabel)
        Me.Controls.Add(Me.fluxLabel)
        Me.Controls.Add(Me.hDayLabel)
        Me.Controls.Add(Me.productLineLabel)
        Me.Controls.Add(Me.maintenanceFactorLabel)
        Me.Controls.Add(Me.yearMaxLabel)
        Me.Controls.Add(Me.familyComboBox)
        Me.Name = "CloParametersPanel"
        Me.Size = New System.Drawing.Size(800, 500)
        Me.dimmerationPanel.ResumeLayout(False)
        Me.dimmerationPanel.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents tAmbLabel As System.Windows.Forms.Label
    Private WithEvents opticLabel As System.Windows.Forms.Label
    Private WithEvents fluxLabel As System.Windows.Forms.Label
    Private WithEvents hDayLabel As System.Windows.Forms.Label
    Private WithEvents productLineLabel As System.Windows.Forms.Label
    Private WithEvents maintenanceFactorLabel As System.Windows.Forms.Label
    Private WithEvents yearMaxLabel As System.Windows.Forms.Label
    Friend WithEvents familyComboBox As CForms.CComboBox
    Private WithEvents tColorLabel As System.Windows.Forms.Label
    Private WithEvents fluxTagLabel As System.Windows.Forms.Label
    Private WithEvents tAmbTagLabel As System.Windows.Forms.Label
    Private WithEvents yearMaxTagLabel As System.Windows.Forms.Label
    Private WithEvents hDayTagLabel As System.Windows.Forms.Label
    Private WithEvents productLineHelpLabel As System.Windows.Forms.Label
    Private WithEvents fluxHelpLabel As System.Windows.Forms.Label
    Private WithEvents tAmbHelpLabel As System.Windows.Forms.Label
    Private WithEvents hDayHelpLabel As System.Windows.Forms.Label
    Private WithEvents manFactorHelpLabel As System.Windows.Forms.Label
    Private WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Private WithEvents projectTextBox As System.Windows.Forms.TextBox
    Private WithEvents projectNameLabel As System.Windows.Forms.Label
    Private WithEvents dimmerationLabel As System.Windows.Forms.Label
    Private WithEvents dimYesRadioButton As System.Windows.Forms.RadioButton
    Private WithEvents dimNoRadioButton As System.Windows.Forms.RadioButton
    Private WithEvents dimHelpLabel As System.Windows.Forms.Label
    Private WithEvents tColorHelpLabel As System.Windows.Forms.Label
    Private WithEvents yearMaxHelpLabel As System.Windows.Forms.Label
    Private WithEvents tColorTagLabel As System.Windows.Forms.Label
    Private WithEvents voltageLabel As System.Windows.Forms.Label
    Private WithEvents preferredSolutionLabel As System.Windows.Forms.Label
    Private WithEvents preferredSolutionHelpLabel As System.Windows.Forms.Label
    Private WithEvents voltageHelpLabel As System.Windows.Forms.Label
    Private WithEvents voltageCheckBox As System.Windows.Forms.CheckBox
    Private WithEvents economicRadioButton As System.Windows.Forms.RadioButton
    Private WithEvents efficientRadioButton As System.Windows.Forms.RadioButton
    Friend WithEvents dimmerationPanel As System.Windows.Forms.Panel
    Friend WithEvents preferredSolutionPanel As System.Windows.Forms.Panel
    Private WithEvents productCodeTextBox As System.Windows.Forms.TextBox
    Private WithEvents productCodeLabel As System.Windows.Forms.Label
    Private WithEvents productCodeHelpLabel As System.Windows.Forms.Label
    Private WithEvents hoursCTextBox As CForms.CTextBox
    Private WithEvents currPowerCTextBox As CForms.CTextBox
    Private WithEvents hoursLabel As System.Windows.Forms.Label
    Private WithEvents currPowerLabel As System.Windows.Forms.Label
    Private WithEvents currPowerHelpLabel As System.Windows.Forms.Label
    Private WithEvents CurrPowerTagLabel As System.Windows.Forms.Label
    Private WithEvents hoursTagLabel As System.Windows.Forms.Label
    Private WithEvents lmfLabel As System.Windows.Forms.Label
    Private WithEvents miLabel As System.Windows.Forms.Label
    Private WithEvents lmfCTextBox As CForms.CTextBox
    Private WithEvents miCTextBox As CForms.CTextBox
    Private WithEvents co2Label As System.Windows.Forms.Label
    Private WithEvents co2CTextBox As CForms.CTextBox
    Private WithEvents fluxNumericCTextBox As CForms.CTextBox
    Private WithEvents tAmbNumericCTextBox As CForms.CTextBox
    Private WithEvents hDayNumericCTextBox As CForms.CTextBox
    Private WithEvents yearMaxNumericCTextBox As CForms.CTextBox
    Friend WithEvents familyListBox As System.Windows.Forms.ListBox
    Private WithEvents opticsCTextBox As CForms.CTextBox
    Private WithEvents tColorCTextBox As CForms.CTextBox
    Private WithEvents voltageCTextBox As CForms.CTextBox
    Private WithEvents voltaLabel As System.Windows.Forms.Label
    Private WithEvents intervalLMFLabel As System.Windows.Forms.Label
    Private WithEvents co2DescLabel As System.Windows.Forms.Label

End Class
