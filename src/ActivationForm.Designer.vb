<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivationForm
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
    Private mainMenu As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ActivationForm))
        Me.mainMenu = New System.Windows.Forms.MainMenu
        Me.TextBox = New System.Windows.Forms.TextBox
        Me.ActivateButton = New System.Windows.Forms.Button
        Me.WebBrowser = New System.Windows.Forms.WebBrowser
        Me.BackPictureBox = New System.Windows.Forms.PictureBox
        Me.BackgroundPictureBox = New System.Windows.Forms.PictureBox
        Me.ConnectLabel = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'TextBox
        '
        Me.TextBox.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Regular)
        Me.TextBox.Location = New System.Drawing.Point(17, 98)
        Me.TextBox.Name = "TextBox"
        Me.TextBox.Size = New System.Drawing.Size(210, 29)
        Me.TextBox.TabIndex = 0
        '
        'ActivateButton
        '
        Me.ActivateButton.Location = New System.Drawing.Point(17, 180)
        Me.ActivateButton.Name = "ActivateButton"
        Me.ActivateButton.Size = New System.Drawing.Size(210, 41)
        Me.ActivateButton.TabIndex = 1
        Me.ActivateButton.Text = "Activate"
        '
        'WebBrowser
        '
        Me.WebBrowser.Location = New System.Drawing.Point(122, 198)
        Me.WebBrowser.Name = "WebBrowser"
        Me.WebBrowser.Size = New System.Drawing.Size(10, 10)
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
        Me.BackgroundPictureBox.Image = CType(resources.GetObject("BackgroundPictureBox.Image"), System.Drawing.Image)
        Me.BackgroundPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPictureBox.Name = "BackgroundPictureBox"
        Me.BackgroundPictureBox.Size = New System.Drawing.Size(240, 320)
        Me.BackgroundPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ConnectLabel
        '
        Me.ConnectLabel.Location = New System.Drawing.Point(17, 36)
        Me.ConnectLabel.Name = "ConnectLabel"
        Me.ConnectLabel.Size = New System.Drawing.Size(210, 17)
        Me.ConnectLabel.Text = "Enter your personal registration key:"
        '
        'ActivationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(257, 311)
        Me.Controls.Add(Me.ConnectLabel)
        Me.Controls.Add(Me.BackPictureBox)
        Me.Controls.Add(Me.ActivateButton)
        Me.Controls.Add(Me.TextBox)
        Me.Controls.Add(Me.BackgroundPictureBox)
        Me.Controls.Add(Me.WebBrowser)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Menu = Me.mainMenu
        Me.Name = "ActivationForm"
        Me.Text = "ActivationForm"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TextBox As System.Windows.Forms.TextBox
    Friend WithEvents ActivateButton As System.Windows.Forms.Button
    Friend WithEvents WebBrowser As System.Windows.Forms.WebBrowser
    Friend WithEvents BackPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents BackgroundPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ConnectLabel As System.Windows.Forms.Label
End Class
