<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Mtrackbar6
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Mtrackbar6))
        Me.P3 = New System.Windows.Forms.PictureBox
        Me.P2 = New System.Windows.Forms.PictureBox
        Me.P1 = New System.Windows.Forms.PictureBox
        Me.P4 = New System.Windows.Forms.PictureBox
        Me.P5 = New System.Windows.Forms.PictureBox
        CType(Me.P3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.P5, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'P3
        '
        Me.P3.BackgroundImage = My.Resources.Resources.Cursor_purple1
        Me.P3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.P3.Cursor = System.Windows.Forms.Cursors.Hand
        Me.P3.Location = New System.Drawing.Point(25, 4)
        Me.P3.Name = "P3"
        Me.P3.Size = New System.Drawing.Size(10, 20)
        Me.P3.TabIndex = 5
        Me.P3.TabStop = False
        '
        'P2
        '
        Me.P2.BackgroundImage = CType(resources.GetObject("P2.BackgroundImage"), System.Drawing.Image)
        Me.P2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.P2.Cursor = System.Windows.Forms.Cursors.Hand
        Me.P2.Location = New System.Drawing.Point(15, 4)
        Me.P2.Name = "P2"
        Me.P2.Size = New System.Drawing.Size(10, 20)
        Me.P2.TabIndex = 4
        Me.P2.TabStop = False
        '
        'P1
        '
        Me.P1.BackgroundImage = My.Resources.Resources.Cursor_green
        Me.P1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.P1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.P1.Location = New System.Drawing.Point(5, 4)
        Me.P1.Name = "P1"
        Me.P1.Size = New System.Drawing.Size(10, 20)
        Me.P1.TabIndex = 3
        Me.P1.TabStop = False
        '
        'P4
        '
        Me.P4.BackgroundImage = My.Resources.Resources.Cursor_red
        Me.P4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.P4.Cursor = System.Windows.Forms.Cursors.Hand
        Me.P4.Location = New System.Drawing.Point(35, 4)
        Me.P4.Name = "P4"
        Me.P4.Size = New System.Drawing.Size(10, 20)
        Me.P4.TabIndex = 6
        Me.P4.TabStop = False
        '
        'P5
        '
        Me.P5.BackgroundImage = My.Resources.Resources.Cursor_blue1
        Me.P5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.P5.Cursor = System.Windows.Forms.Cursors.Hand
        Me.P5.Location = New System.Drawing.Point(45, 4)
        Me.P5.Name = "P5"
        Me.P5.Size = New System.Drawing.Size(10, 20)
        Me.P5.TabIndex = 7
        Me.P5.TabStop = False
        '
        'Mtrackbar6
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.Transparent
        Me.BackgroundImage = My.Resources.Resources.Background
        Me.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.Controls.Add(Me.P5)
        Me.Controls.Add(Me.P4)
        Me.Controls.Add(Me.P3)
        Me.Controls.Add(Me.P2)
        Me.Controls.Add(Me.P1)
        Me.DoubleBuffered = True
        Me.Name = "Mtrackbar6"
        Me.Size = New System.Drawing.Size(408, 37)
        CType(Me.P3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.P5, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents P3 As System.Windows.Forms.PictureBox
    Friend WithEvents P2 As System.Windows.Forms.PictureBox
    Friend WithEvents P1 As System.Windows.Forms.PictureBox
    Friend WithEvents P4 As System.Windows.Forms.PictureBox
    Friend WithEvents P5 As System.Windows.Forms.PictureBox

End Class
