<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FormAddInfo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FormAddInfo))
        Me.Tcity = New System.Windows.Forms.TextBox()
        Me.Lcity = New System.Windows.Forms.Label()
        Me.Taddress = New System.Windows.Forms.TextBox()
        Me.Laddress = New System.Windows.Forms.Label()
        Me.Tnote = New System.Windows.Forms.TextBox()
        Me.Lnote = New System.Windows.Forms.Label()
        Me.LadditionaInfo = New System.Windows.Forms.Label()
        Me.cmdQuit = New PenProfiler.LordalorRound()
        Me.cmdOk = New PenProfiler.LordalorButton()
        Me.SuspendLayout()
        '
        'Tcity
        '
        Me.Tcity.AcceptsReturn = True
        Me.Tcity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tcity.BackColor = System.Drawing.Color.MistyRose
        Me.Tcity.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tcity.Location = New System.Drawing.Point(45, 117)
        Me.Tcity.MaxLength = 90
        Me.Tcity.Name = "Tcity"
        Me.Tcity.Size = New System.Drawing.Size(346, 24)
        Me.Tcity.TabIndex = 37
        '
        'Lcity
        '
        Me.Lcity.AutoSize = True
        Me.Lcity.BackColor = System.Drawing.Color.Transparent
        Me.Lcity.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lcity.Location = New System.Drawing.Point(40, 91)
        Me.Lcity.Name = "Lcity"
        Me.Lcity.Size = New System.Drawing.Size(55, 25)
        Me.Lcity.TabIndex = 36
        Me.Lcity.Text = "City:"
        '
        'Taddress
        '
        Me.Taddress.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Taddress.BackColor = System.Drawing.Color.MistyRose
        Me.Taddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Taddress.Location = New System.Drawing.Point(45, 167)
        Me.Taddress.MaxLength = 120
        Me.Taddress.Name = "Taddress"
        Me.Taddress.Size = New System.Drawing.Size(346, 24)
        Me.Taddress.TabIndex = 39
        '
        'Laddress
        '
        Me.Laddress.AutoSize = True
        Me.Laddress.BackColor = System.Drawing.Color.Transparent
        Me.Laddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Laddress.Location = New System.Drawing.Point(40, 144)
        Me.Laddress.Name = "Laddress"
        Me.Laddress.Size = New System.Drawing.Size(97, 25)
        Me.Laddress.TabIndex = 38
        Me.Laddress.Text = "Address:"
        '
        'Tnote
        '
        Me.Tnote.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Tnote.BackColor = System.Drawing.Color.MistyRose
        Me.Tnote.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Tnote.Location = New System.Drawing.Point(45, 216)
        Me.Tnote.MaxLength = 512
        Me.Tnote.Name = "Tnote"
        Me.Tnote.Size = New System.Drawing.Size(456, 24)
        Me.Tnote.TabIndex = 41
        '
        'Lnote
        '
        Me.Lnote.AutoSize = True
        Me.Lnote.BackColor = System.Drawing.Color.Transparent
        Me.Lnote.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lnote.Location = New System.Drawing.Point(40, 193)
        Me.Lnote.Name = "Lnote"
        Me.Lnote.Size = New System.Drawing.Size(63, 25)
        Me.Lnote.TabIndex = 40
        Me.Lnote.Text = "Note:"
        '
        'LadditionaInfo
        '
        Me.LadditionaInfo.BackColor = System.Drawing.Color.Transparent
        Me.LadditionaInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LadditionaInfo.ForeColor = System.Drawing.Color.White
        Me.LadditionaInfo.Location = New System.Drawing.Point(-1, 68)
        Me.LadditionaInfo.Name = "LadditionaInfo"
        Me.LadditionaInfo.Size = New System.Drawing.Size(471, 25)
        Me.LadditionaInfo.TabIndex = 44
        Me.LadditionaInfo.Text = "Additional information"
        Me.LadditionaInfo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'cmdQuit
        '
        Me.cmdQuit.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdQuit.BackColor = System.Drawing.Color.Transparent
        Me.cmdQuit.BackgroundImage = CType(resources.GetObject("cmdQuit.BackgroundImage"), System.Drawing.Image)
        Me.cmdQuit.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdQuit.Location = New System.Drawing.Point(496, 12)
        Me.cmdQuit.Name = "cmdQuit"
        Me.cmdQuit.Size = New System.Drawing.Size(34, 31)
        Me.cmdQuit.TabIndex = 46
        Me.cmdQuit.TabStop = False
        '
        'cmdOk
        '
        Me.cmdOk.Anchor = System.Windows.Forms.AnchorStyles.Bottom
        Me.cmdOk.ArrowVisible = True
        Me.cmdOk.BackColor = System.Drawing.Color.White
        Me.cmdOk.BackgroundImage = CType(resources.GetObject("cmdOk.BackgroundImage"), System.Drawing.Image)
        Me.cmdOk.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.cmdOk.ButtonType = PenProfiler.LordalorButtonType.DefaultType
        Me.cmdOk.Checked = False
        Me.cmdOk.Font = New System.Drawing.Font("Arial", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdOk.Location = New System.Drawing.Point(203, 268)
        Me.cmdOk.MinimumWidth = 75
        Me.cmdOk.MinWidthEnabled = True
        Me.cmdOk.Name = "cmdOk"
        Me.cmdOk.Size = New System.Drawing.Size(129, 32)
        Me.cmdOk.TabIndex = 43
        Me.cmdOk.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'FormAddInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BackgroundImage = My.Resources.Resources.ralroTix_logo_nobar
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.ClientSize = New System.Drawing.Size(542, 330)
        Me.Controls.Add(Me.cmdQuit)
        Me.Controls.Add(Me.LadditionaInfo)
        Me.Controls.Add(Me.cmdOk)
        Me.Controls.Add(Me.Tnote)
        Me.Controls.Add(Me.Lnote)
        Me.Controls.Add(Me.Taddress)
        Me.Controls.Add(Me.Laddress)
        Me.Controls.Add(Me.Tcity)
        Me.Controls.Add(Me.Lcity)
        Me.DoubleBuffered = True
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "FormAddInfo"
        Me.ShowIcon = False
        Me.Text = "FormAddInfo"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Tcity As System.Windows.Forms.TextBox
    Friend WithEvents Lcity As System.Windows.Forms.Label
    Friend WithEvents Taddress As System.Windows.Forms.TextBox
    Friend WithEvents Laddress As System.Windows.Forms.Label
    Friend WithEvents Tnote As System.Windows.Forms.TextBox
    Friend WithEvents Lnote As System.Windows.Forms.Label
    Friend WithEvents cmdOk As PenProfiler.LordalorButton
    Friend WithEvents LadditionaInfo As System.Windows.Forms.Label
    Private WithEvents cmdQuit As LordalorRound
End Class
