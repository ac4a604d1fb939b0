<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DisclaimerForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(DisclaimerForm))
        Me.TextBox = New System.Windows.Forms.TextBox
        Me.BackPictureBox = New System.Windows.Forms.PictureBox
        Me.BackgroundPictureBox = New System.Windows.Forms.PictureBox
        Me.SuspendLayout()
        '
        'TextBox
        '
        Me.TextBox.Location = New System.Drawing.Point(0, 0)
        Me.TextBox.Multiline = True
        Me.TextBox.Name = "TextBox"
        Me.TextBox.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox.Size = New System.Drawing.Size(240, 262)
        Me.TextBox.TabIndex = 0
        Me.TextBox.Text = resources.GetString("TextBox.Text")
        '
        'BackPictureBox
        '
        Me.BackPictureBox.Image = CType(resources.GetObject("BackPictureBox.Image"), System.Drawing.Image)
        Me.BackPictureBox.Location = New System.Drawing.Point(160, 260)
        Me.BackPictureBox.Name = "BackPictureBox"
        Me.BackPictureBox.Size = New System.Drawing.Size(80, 60)
        Me.BackPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'BackgroundPictureBox
        '
        Me.BackgroundPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPictureBox.Name = "BackgroundPictureBox"
        Me.BackgroundPictureBox.Size = New System.Drawing.Size(240, 320)
        Me.BackgroundPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'DisclaimerForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(195, Byte), Integer), CType(CType(195, Byte), Integer), CType(CType(195, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(240, 320)
        Me.Controls.Add(Me.BackPictureBox)
        Me.Controls.Add(Me.TextBox)
        Me.Controls.Add(Me.BackgroundPictureBox)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Name = "DisclaimerForm"
        Me.Text = "Terms Of Use"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextBox As System.Windows.Forms.TextBox
    Friend WithEvents BackPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundPictureBox As System.Windows.Forms.PictureBox
End Class
