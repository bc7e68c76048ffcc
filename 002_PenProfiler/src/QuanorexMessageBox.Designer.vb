<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class QuanorexMessageBox
    Inherits System.Windows.Forms.Form

    'Form esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Richiesto da Progettazione Windows Form
    Private components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(QuanorexMessageBox))
        Me.msgLabel = New System.Windows.Forms.Label
        Me.headerLabel = New System.Windows.Forms.Label
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.toolStripPanel = New System.Windows.Forms.Panel
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.newCloConfigButton = New PenProfiler.LordalorButton
        Me.importConfigButton = New PenProfiler.LordalorButton
        Me.saveConfigButton = New PenProfiler.LordalorButton
        Me.button2 = New PenProfiler.LordalorButton
        Me.button1 = New PenProfiler.LordalorButton
        Me.cmdQuit = New PenProfiler.LordalorRound
        Me.toolStripPanel.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'msgLabel
        '
        Me.msgLabel.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.msgLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.msgLabel.Location = New System.Drawing.Point(1, 93)
        Me.msgLabel.Name = "msgLabel"
        Me.msgLabel.Size = New System.Drawing.Size(490, 121)
        Me.msgLabel.TabIndex = 38
        Me.msgLabel.Text = "msgLabel"
        Me.msgLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'headerLabel
        '
        Me.headerLabel.BackColor = System.Drawing.Color.Transparent
        Me.headerLabel.Dock = System.Windows.Forms.DockStyle.Fill
        Me.headerLabel.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.headerLabel.ForeColor = System.Drawing.Color.White
        Me.headerLabel.Location = New System.Drawing.Point(0, 0)
        Me.headerLabel.Name = "headerLabel"
        Me.headerLabel.Size = New System.Drawing.Size(490, 29)
        Me.headerLabel.TabIndex = 41
        Me.headerLabel.Text = "Label2"
        Me.headerLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(50, 180)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(390, 23)
        Me.ProgressBar1.Style = System.Windows.Forms.ProgressBarStyle.Continuous
        Me.ProgressBar1.TabIndex = 42
        Me.ProgressBar1.Visible = False
        '
        'toolStripPanel
        '
        Me.toolStripPanel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.toolStripPanel.Controls.Add(Me.newCloConfigButton)
        Me.toolStripPanel.Controls.Add(Me.importConfigButton)
        Me.toolStripPanel.Controls.Add(Me.headerLabel)
        Me.toolStripPanel.Controls.Add(Me.saveConfigButton)
        Me.toolStripPanel.Location = New System.Drawing.Point(1, 73)
        Me.toolStripPanel.Name = "toolStripPanel"
        Me.toolStripPanel.Size = New System.Drawing.Size(490, 29)
        Me.toolStripPanel.TabIndex = 43
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.NumericUpDown1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.NumericUpDown1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.NumericUpDown1.Location = New System.Drawing.Point(186, 194)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {10000000, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.Size = New System.Drawing.Size(120, 25)
        Me.NumericUpDown1.TabIndex = 45
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'newCloConfigButton
        '
        Me.newCloConfigButton.ArrowVisible = False
        Me.newCloConfigButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.newCloConfigButton.ButtonType = PenProfiler.LordalorButtonType.Toolbar
        Me.newCloConfigButton.Checked = False
        Me.newCloConfigButton.Enabled = False
        Me.newCloConfigButton.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.newCloConfigButton.Location = New System.Drawing.Point(861, 1)
        Me.newCloConfigButton.MinimumWidth = 57
        Me.newCloConfigButton.MinWidthEnabled = False
        Me.newCloConfigButton.Name = "newCloConfigButton"
        Me.newCloConfigButton.Size = New System.Drawing.Size(61, 27)
        Me.newCloConfigButton.TabIndex = 43
        Me.newCloConfigButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.newCloConfigButton.Visible = False
        '
        'importConfigButton
        '
        Me.importConfigButton.ArrowVisible = False
        Me.importConfigButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.importConfigButton.ButtonType = PenProfiler.LordalorButtonType.Toolbar
        Me.importConfigButton.Checked = False
        Me.importConfigButton.Enabled = False
        Me.importConfigButton.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.importConfigButton.Location = New System.Drawing.Point(928, 1)
        Me.importConfigButton.MinimumWidth = 57
        Me.importConfigButton.MinWidthEnabled = False
        Me.importConfigButton.Name = "importConfigButton"
        Me.importConfigButton.Size = New System.Drawing.Size(61, 27)
        Me.importConfigButton.TabIndex = 42
        Me.importConfigButton.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.importConfigButton.Visible = False
        '
        'saveConfigButton
        '
        Me.saveConfigButton.ArrowVisible = False
        Me.saveConfigButton.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.saveConfigButton.ButtonType = PenProfiler.LordalorButtonType.Toolbar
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
        'button2
        '
        Me.button2.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.button2.ArrowVisible = False
        Me.button2.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.button2.ButtonType = PenProfiler.LordalorButtonType.Toolbar
        Me.button2.Checked = False
        Me.button2.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button2.Location = New System.Drawing.Point(309, 245)
        Me.button2.MinimumWidth = 80
        Me.button2.MinWidthEnabled = True
        Me.button2.Name = "button2"
        Me.button2.Size = New System.Drawing.Size(90, 33)
        Me.button2.TabIndex = 40
        Me.button2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'button1
        '
        Me.button1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.button1.ArrowVisible = False
        Me.button1.BackColor = System.Drawing.Color.FromArgb(CType(CType(230, Byte), Integer), CType(CType(54, Byte), Integer), CType(CType(44, Byte), Integer))
        Me.button1.ButtonType = PenProfiler.LordalorButtonType.Toolbar
        Me.button1.Checked = False
        Me.button1.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.button1.Location = New System.Drawing.Point(66, 245)
        Me.button1.MinimumWidth = 80
        Me.button1.MinWidthEnabled = True
        Me.button1.Name = "button1"
        Me.button1.Size = New System.Drawing.Size(90, 33)
        Me.button1.TabIndex = 39
        Me.button1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdQuit
        '
        Me.cmdQuit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdQuit.BackColor = System.Drawing.Color.Transparent
        Me.cmdQuit.BackgroundImage = CType(resources.GetObject("cmdQuit.BackgroundImage"), System.Drawing.Image)
        Me.cmdQuit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdQuit.Location = New System.Drawing.Point(446, 12)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(34, 31)
        Me.cmdQuit.TabIndex = 37
        '
        'QuanorexMessageBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.ralroTix_logo_nobar
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(492, 300)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.toolStripPanel)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.button2)
        Me.Controls.Add(Me.button1)
        Me.Controls.Add(Me.msgLabel)
        Me.Controls.Add(Me.cmdQuit)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "QuanorexMessageBox"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "QuanorexMessageBox"
        Me.toolStripPanel.ResumeLayout(False)
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents cmdQuit As PenProfiler.LordalorRound
    Private WithEvents msgLabel As System.Windows.Forms.Label
    Private WithEvents button1 As LordalorButton
    Private WithEvents button2 As LordalorButton
    Private WithEvents headerLabel As System.Windows.Forms.Label
    Private WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Private WithEvents toolStripPanel As System.Windows.Forms.Panel
    Private WithEvents newCloConfigButton As LordalorButton
    Private WithEvents importConfigButton As LordalorButton
    Private WithEvents saveConfigButton As LordalorButton
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
End Class
