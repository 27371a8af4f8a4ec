<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.picDest = New System.Windows.Forms.PictureBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog
        Me.Button1 = New System.Windows.Forms.Button
        Me.radEllipse = New System.Windows.Forms.RadioButton
        Me.picSource = New System.Windows.Forms.PictureBox
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.Button2 = New System.Windows.Forms.Button
        Me.Button3 = New System.Windows.Forms.Button
        CType(Me.picDest, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'picDest
        '
        Me.picDest.BackColor = System.Drawing.SystemColors.Window
        Me.picDest.Location = New System.Drawing.Point(654, 91)
        Me.picDest.Name = "picDest"
        Me.picDest.Size = New System.Drawing.Size(423, 309)
        Me.picDest.TabIndex = 1
        Me.picDest.TabStop = False
        Me.picDest.Visible = False
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(1039, 420)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(79, 13)
        Me.Label2.TabIndex = 3
        Me.Label2.Text = "Cropped Image"
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(3, 12)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(120, 23)
        Me.Button1.TabIndex = 14
        Me.Button1.Text = "Load  Image"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'radEllipse
        '
        Me.radEllipse.AutoSize = True
        Me.radEllipse.Location = New System.Drawing.Point(565, 0)
        Me.radEllipse.Name = "radEllipse"
        Me.radEllipse.Size = New System.Drawing.Size(55, 17)
        Me.radEllipse.TabIndex = 13
        Me.radEllipse.TabStop = True
        Me.radEllipse.Text = "Ellipse"
        Me.radEllipse.UseVisualStyleBackColor = True
        Me.radEllipse.Visible = False
        '
        'picSource
        '
        Me.picSource.BackColor = System.Drawing.SystemColors.Window
        Me.picSource.Cursor = System.Windows.Forms.Cursors.No
        Me.picSource.Location = New System.Drawing.Point(12, 40)
        Me.picSource.Name = "picSource"
        Me.picSource.Size = New System.Drawing.Size(500, 360)
        Me.picSource.TabIndex = 0
        Me.picSource.TabStop = False
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.Location = New System.Drawing.Point(382, 22)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(133, 13)
        Me.LinkLabel1.TabIndex = 15
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://www.cropper-vendor.example"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(129, 12)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(120, 23)
        Me.Button2.TabIndex = 16
        Me.Button2.Text = "Donate"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(255, 12)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(120, 23)
        Me.Button3.TabIndex = 17
        Me.Button3.Text = "About"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Form1
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(527, 435)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.picSource)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.radEllipse)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.picDest)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form1"
        Me.Text = "DrariNex"
        CType(Me.picDest, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSource, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents picDest As System.Windows.Forms.PictureBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents radEllipse As System.Windows.Forms.RadioButton
    Friend WithEvents picSource As System.Windows.Forms.PictureBox
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button

End Class
