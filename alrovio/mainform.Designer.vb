Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents RippingMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents EncodingMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ExitMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MenuBar As System.Windows.Forms.MainMenu
    Friend WithEvents WebsiteMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents MonkeyMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents HelpMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents UpdateMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents IndexMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents OggMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents WindowMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents SeparatorMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents NormaliseMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents AboutMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents Mp3MenuItem As System.Windows.Forms.MenuItem
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(MainForm))
        Me.MenuBar = New System.Windows.Forms.MainMenu()
        Me.RippingMenuItem = New System.Windows.Forms.MenuItem()
        Me.EncodingMenuItem = New System.Windows.Forms.MenuItem()
        Me.Mp3MenuItem = New System.Windows.Forms.MenuItem()
        Me.OggMenuItem = New System.Windows.Forms.MenuItem()
        Me.NormaliseMenuItem = New System.Windows.Forms.MenuItem()
        Me.MonkeyMenuItem = New System.Windows.Forms.MenuItem()
        Me.WindowMenuItem = New System.Windows.Forms.MenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.MenuItem()
        Me.IndexMenuItem = New System.Windows.Forms.MenuItem()
        Me.WebsiteMenuItem = New System.Windows.Forms.MenuItem()
        Me.UpdateMenuItem = New System.Windows.Forms.MenuItem()
        Me.SeparatorMenuItem = New System.Windows.Forms.MenuItem()
        Me.AboutMenuItem = New System.Windows.Forms.MenuItem()
        Me.ExitMenuItem = New System.Windows.Forms.MenuItem()
        '
        'MenuBar
        '
        Me.MenuBar.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.RippingMenuItem, Me.EncodingMenuItem, Me.WindowMenuItem, Me.HelpMenuItem, Me.ExitMenuItem})
        '
        'RippingMenuItem
        '
        Me.RippingMenuItem.Index = 0
        Me.RippingMenuItem.Text = "&Ripping"
        '
        'EncodingMenuItem
        '
        Me.EncodingMenuItem.Index = 1
        Me.EncodingMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.Mp3MenuItem, Me.OggMenuItem, Me.NormaliseMenuItem, Me.MonkeyMenuItem})
        Me.EncodingMenuItem.Text = "&Encoding"
        '
        'Mp3MenuItem
        '
        Me.Mp3MenuItem.Enabled = False
        Me.Mp3MenuItem.Index = 0
        Me.Mp3MenuItem.Text = "MP3"
        '
        'OggMenuItem
        '
        Me.OggMenuItem.Index = 1
        Me.OggMenuItem.Text = "OGG"
        '
        'NormaliseMenuItem
        '
        Me.NormaliseMenuItem.Index = 2
        Me.NormaliseMenuItem.Text = "Normalize WAV"
        '
        'MonkeyMenuItem
        '
        Me.MonkeyMenuItem.Index = 3
        Me.MonkeyMenuItem.Text = "Monkey's Audio"
        '
        'WindowMenuItem
        '
        Me.WindowMenuItem.Index = 2
        Me.WindowMenuItem.MdiList = True
        Me.WindowMenuItem.Text = "&Window"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.Index = 3
        Me.HelpMenuItem.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.IndexMenuItem, Me.WebsiteMenuItem, Me.UpdateMenuItem, Me.SeparatorMenuItem, Me.AboutMenuItem})
        Me.HelpMenuItem.Text = "&Help"
        '
        'IndexMenuItem
        '
        Me.IndexMenuItem.Index = 0
        Me.IndexMenuItem.Text = "Index"
        '
        'WebsiteMenuItem
        '
        Me.WebsiteMenuItem.Index = 1
        Me.WebsiteMenuItem.Text = "Website"
        '
        'UpdateMenuItem
        '
        Me.UpdateMenuItem.Index = 2
        Me.UpdateMenuItem.Text = "Update"
        '
        'SeparatorMenuItem
        '
        Me.SeparatorMenuItem.Index = 3
        Me.SeparatorMenuItem.Text = "-"
        '
        'AboutMenuItem
        '
        Me.AboutMenuItem.Index = 4
        Me.AboutMenuItem.Text = "About"
        '
        'ExitMenuItem
        '
        Me.ExitMenuItem.Index = 4
        Me.ExitMenuItem.Text = "&Exit"
        '
        'MainForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(656, 491)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Menu = Me.MenuBar
        Me.Name = "MainForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "EVRITRA Software Audio Cobolt DEMO"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized

    End Sub

End Class
