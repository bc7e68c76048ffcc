<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DimPanelEdit
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.components = New System.ComponentModel.Container()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Ltitle = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LminUp = New System.Windows.Forms.Label()
        Me.LminDw = New System.Windows.Forms.Label()
        Me.Lup = New System.Windows.Forms.Label()
        Me.Ldown = New System.Windows.Forms.Label()
        Me.Ldimmer = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Timer2 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer3 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer4 = New System.Windows.Forms.Timer(Me.components)
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.Lremove = New System.Windows.Forms.Label()
        Me.TimerRemove = New System.Windows.Forms.Timer(Me.components)
        Me.Panel1.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Timer1
        '
        '
        ' Ltitle
        '
        Me.Ltitle.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ltitle.AutoEllipsis = True
        Me.Ltitle.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ltitle.Location = New System.Drawing.Point(3, 1)
        Me.Ltitle.Margin = New System.Windows.Forms.Padding(2)
        Me.Ltitle.Name = "Ltitle"
        Me.Ltitle.Size = New System.Drawing.Size(91, 15)
        Me.Ltitle.TabIndex = 0
        Me.Ltitle.Text = "5 min"
        Me.Ltitle.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel1
        '
        Me.Panel1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.LminUp)
        Me.Panel1.Controls.Add(Me.LminDw)
        Me.Panel1.Controls.Add(Me.Ltitle)
        Me.Panel1.Controls.Add(Me.Lup)
        Me.Panel1.Controls.Add(Me.Ldown)
        Me.Panel1.Controls.Add(Me.Ldimmer)
        Me.Panel1.Controls.Add(Me.Label7)
        Me.Panel1.Location = New System.Drawing.Point(1, 1)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(100, 66)
        Me.Panel1.TabIndex = 2
        '
        'LminUp
        '
        Me.LminUp.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.LminUp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LminUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LminUp.Location = New System.Drawing.Point(84, 1)
        Me.LminUp.Name = "LminUp"
        Me.LminUp.Size = New System.Drawing.Size(13, 15)
        Me.LminUp.TabIndex = 19
        Me.LminUp.Text = "+"
        Me.LminUp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'LminDw
        '
        Me.LminDw.AutoSize = True
        Me.LminDw.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LminDw.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LminDw.Location = New System.Drawing.Point(1, 1)
        Me.LminDw.Name = "LminDw"
        Me.LminDw.Size = New System.Drawing.Size(13, 15)
        Me.LminDw.TabIndex = 18
        Me.LminDw.Text = "-"
        '
        'Lup
        '
        Me.Lup.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lup.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lup.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lup.Location = New System.Drawing.Point(84, 46)
        Me.Lup.Name = "Lup"
        Me.Lup.Size = New System.Drawing.Size(13, 15)
        Me.Lup.TabIndex = 17
        Me.Lup.Text = "+"
        Me.Lup.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Ldown
        '
        Me.Ldown.AutoSize = True
        Me.Ldown.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Ldown.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ldown.Location = New System.Drawing.Point(1, 46)
        Me.Ldown.Name = "Ldown"
        Me.Ldown.Size = New System.Drawing.Size(13, 15)
        Me.Ldown.TabIndex = 16
        Me.Ldown.Text = "-"
        '
        'Ldimmer
        '
        Me.Ldimmer.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Ldimmer.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Ldimmer.Location = New System.Drawing.Point(4, 13)
        Me.Ldimmer.Name = "Ldimmer"
        Me.Ldimmer.Size = New System.Drawing.Size(93, 33)
        Me.Ldimmer.TabIndex = 2
        Me.Ldimmer.Text = "100%"
        Me.Ldimmer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label7
        '
        Me.Label7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(18, 49)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(60, 13)
        Me.Label7.TabIndex = 1
        Me.Label7.Text = "DIMMER"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Timer2
        '
        '
        'Timer3
        '
        '
        'Timer4
        '
        '
        'Panel2
        '
        Me.Panel2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.Lremove)
        Me.Panel2.Location = New System.Drawing.Point(20, 66)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(62, 19)
        Me.Panel2.TabIndex = 3
        '
        'Lremove
        '
        Me.Lremove.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Lremove.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lremove.Cursor = System.Windows.Forms.Cursors.Hand
        Me.Lremove.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lremove.Location = New System.Drawing.Point(1, 1)
        Me.Lremove.Name = "Lremove"
        Me.Lremove.Size = New System.Drawing.Size(58, 15)
        Me.Lremove.TabIndex = 19
        Me.Lremove.Text = "remove"
        Me.Lremove.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TimerRemove
        '
        '
        'DimPanelEdit
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel1)
        Me.Name = "DimPanelEdit"
        Me.Size = New System.Drawing.Size(102, 87)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents Ltitle As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Lup As System.Windows.Forms.Label
    Friend WithEvents Ldown As System.Windows.Forms.Label
    Friend WithEvents Ldimmer As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents LminUp As System.Windows.Forms.Label
    Friend WithEvents LminDw As System.Windows.Forms.Label
    Friend WithEvents Timer3 As System.Windows.Forms.Timer
    Friend WithEvents Timer4 As System.Windows.Forms.Timer
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Lremove As System.Windows.Forms.Label
    Friend WithEvents TimerRemove As System.Windows.Forms.Timer

End Class
