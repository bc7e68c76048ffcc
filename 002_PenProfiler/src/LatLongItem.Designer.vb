<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class LatLongItem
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
        Me.L1 = New System.Windows.Forms.LinkLabel()
        Me.SuspendLayout()
        '
        'L1
        '
        Me.L1.Location = New System.Drawing.Point(8, 3)
        Me.L1.Name = "L1"
        Me.L1.Size = New System.Drawing.Size(194, 14)
        Me.L1.TabIndex = 0
        '
        'LatLongItem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.LightGray
        Me.Controls.Add(Me.L1)
        Me.Name = "LatLongItem"
        Me.Size = New System.Drawing.Size(207, 20)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents L1 As System.Windows.Forms.LinkLabel

End Class
