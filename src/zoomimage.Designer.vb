<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class zoomimage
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
        Me.picb = New System.Windows.Forms.PictureBox
        CType(Me.picb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picb
        '
        Me.picb.Location = New System.Drawing.Point(0, 0)
        Me.picb.Name = "picb"
        Me.picb.Size = New System.Drawing.Size(284, 262)
        Me.picb.TabIndex = 0
        Me.picb.TabStop = False
        '
        'zoomimage
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.ClientSize = New System.Drawing.Size(284, 262)
        Me.Controls.Add(Me.picb)
        Me.Name = "zoomimage"
        Me.Text = "zoomimage"
        CType(Me.picb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents picb As System.Windows.Forms.PictureBox

End Class
