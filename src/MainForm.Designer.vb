<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainForm))
        Me.BackgroundPictureBox = New System.Windows.Forms.PictureBox
        Me.MainMenu = New System.Windows.Forms.MainMenu
        Me.MenuItem1 = New System.Windows.Forms.MenuItem
        Me.QuitMenuItem = New System.Windows.Forms.MenuItem
        Me.BuyMenuItem = New System.Windows.Forms.MenuItem
        Me.BuyOtherFenvarioSoftwareMenuItem = New System.Windows.Forms.MenuItem
        Me.BuyPocketLiveTVMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem3 = New System.Windows.Forms.MenuItem
        Me.AboutMenuItem = New System.Windows.Forms.MenuItem
        Me.DisclaimerMenuItem = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.FAQMenuItem = New System.Windows.Forms.MenuItem
        Me.ManualMenuItem = New System.Windows.Forms.MenuItem
        Me.NextPictureBox = New System.Windows.Forms.PictureBox
        Me.ExitPictureBox = New System.Windows.Forms.PictureBox
        Me.Timer = New System.Windows.Forms.Timer
        Me.SuspendLayout()
        '
        'BackgroundPictureBox
        '
        Me.BackgroundPictureBox.Image = CType(resources.GetObject("BackgroundPictureBox.Image"), System.Drawing.Image)
        Me.BackgroundPictureBox.Location = New System.Drawing.Point(0, 0)
        Me.BackgroundPictureBox.Name = "BackgroundPictureBox"
        Me.BackgroundPictureBox.Size = New System.Drawing.Size(240, 294)
        Me.BackgroundPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.Add(Me.MenuItem1)
        Me.MainMenu.MenuItems.Add(Me.BuyMenuItem)
        Me.MainMenu.MenuItems.Add(Me.MenuItem3)
        Me.MainMenu.MenuItems.Add(Me.MenuItem4)
        '
        'MenuItem1
        '
        Me.MenuItem1.MenuItems.Add(Me.QuitMenuItem)
        Me.MenuItem1.Text = "Program"
        '
        'QuitMenuItem
        '
        Me.QuitMenuItem.Text = "Quit"
        '
        'BuyMenuItem
        '
        Me.BuyMenuItem.MenuItems.Add(Me.BuyOtherFenvarioSoftwareMenuItem)
        Me.BuyMenuItem.MenuItems.Add(Me.BuyPocketLiveTVMenuItem)
        Me.BuyMenuItem.Text = "Buy"
        '
        'BuyOtherFenvarioSoftwareMenuItem
        '
        Me.BuyOtherFenvarioSoftwareMenuItem.Text = "Other Fenvario software"
        '
        'BuyPocketLiveTVMenuItem
        '
        Me.BuyPocketLiveTVMenuItem.Text = "Buy Pocket Live TV"
        '
        'MenuItem3
        '
        Me.MenuItem3.MenuItems.Add(Me.AboutMenuItem)
        Me.MenuItem3.MenuItems.Add(Me.DisclaimerMenuItem)
        Me.MenuItem3.Text = "About"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Text = "This software"
        '
        'DisclaimerMenuItem
        '
        Me.DisclaimerMenuItem.Text = "Terms of Use"
        '
        'MenuItem4
        '
        Me.MenuItem4.MenuItems.Add(Me.FAQMenuItem)
        Me.MenuItem4.MenuItems.Add(Me.ManualMenuItem)
        Me.MenuItem4.Text = "Help"
        '
        'FAQMenuItem
        '
        Me.FAQMenuItem.Text = "FAQ"
        '
        'ManualMenuItem
        '
        Me.ManualMenuItem.Text = "Manual"
        '
        'NextPictureBox
        '
        Me.NextPictureBox.Enabled = False
        Me.NextPictureBox.Image = CType(resources.GetObject("NextPictureBox.Image"), System.Drawing.Image)
        Me.NextPictureBox.Location = New System.Drawing.Point(160, 234)
        Me.NextPictureBox.Name = "NextPictureBox"
        Me.NextPictureBox.Size = New System.Drawing.Size(80, 60)
        Me.NextPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'ExitPictureBox
        '
        Me.ExitPictureBox.Image = CType(resources.GetObject("ExitPictureBox.Image"), System.Drawing.Image)
        Me.ExitPictureBox.Location = New System.Drawing.Point(0, 234)
        Me.ExitPictureBox.Name = "ExitPictureBox"
        Me.ExitPictureBox.Size = New System.Drawing.Size(80, 60)
        Me.ExitPictureBox.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        '
        'MainForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(240, 294)
        Me.Controls.Add(Me.ExitPictureBox)
        Me.Controls.Add(Me.NextPictureBox)
        Me.Controls.Add(Me.BackgroundPictureBox)
        Me.Location = New System.Drawing.Point(0, 0)
        Me.Menu = Me.MainMenu
        Me.Name = "MainForm"
        Me.Text = "Pocket Live TV"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BackgroundPictureBox As System.Windows.Forms.PictureBox
    Private WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents MenuItem1 As System.Windows.Forms.MenuItem
    Friend WithEvents QuitMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents BuyMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents BuyOtherFenvarioSoftwareMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem3 As System.Windows.Forms.MenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents DisclaimerMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents FAQMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ManualMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents NextPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents ExitPictureBox As System.Windows.Forms.PictureBox
    Friend WithEvents Timer As System.Windows.Forms.Timer
    Friend WithEvents BuyPocketLiveTVMenuItem As System.Windows.Forms.MenuItem

End Class
