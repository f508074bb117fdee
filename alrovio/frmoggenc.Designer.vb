Partial Class frmoggenc
    Inherits System.Windows.Forms.Form
#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub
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
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmoggenc))
        Me.Encoder = New AxOGGENCLib.AxOggEnc()
        Me.TitleTextBox = New System.Windows.Forms.TextBox()
        Me.ArtistTextBox = New System.Windows.Forms.TextBox()
        Me.AlbumTextBox = New System.Windows.Forms.TextBox()
        Me.BitrateComboBox = New System.Windows.Forms.ComboBox()
        Me.OptionsGroup = New System.Windows.Forms.GroupBox()
        Me.TrackTextBox = New System.Windows.Forms.TextBox()
        Me.AlbumLabel = New System.Windows.Forms.Label()
        Me.ArtistLabel = New System.Windows.Forms.Label()
        Me.TitleLabel = New System.Windows.Forms.Label()
        Me.BitrateLabel = New System.Windows.Forms.Label()
        Me.TrackLabel = New System.Windows.Forms.Label()
        Me.EncodeButton = New System.Windows.Forms.Button()
        Me.SourceLabel = New System.Windows.Forms.Label()
        Me.FileLabel = New System.Windows.Forms.Label()
        Me.BrowseButton = New System.Windows.Forms.Button()
        Me.SourceFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.SourceGroup = New System.Windows.Forms.GroupBox()
        CType(Me.Encoder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.OptionsGroup.SuspendLayout()
        Me.SourceGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'Encoder
        '
        Me.Encoder.Enabled = True
        Me.Encoder.Location = New System.Drawing.Point(600, 248)
        Me.Encoder.Name = "oggenc1"
        Me.Encoder.OcxState = CType(resources.GetObject("oggenc1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Encoder.Size = New System.Drawing.Size(100, 50)
        Me.Encoder.TabIndex = 0
        '
        'TitleTextBox
        '
        Me.TitleTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TitleTextBox.Location = New System.Drawing.Point(16, 80)
        Me.TitleTextBox.Name = "txttitle"
        Me.TitleTextBox.Size = New System.Drawing.Size(240, 22)
        Me.TitleTextBox.TabIndex = 8
        Me.TitleTextBox.Text = ""
        '
        'ArtistTextBox
        '
        Me.ArtistTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ArtistTextBox.Location = New System.Drawing.Point(16, 128)
        Me.ArtistTextBox.Name = "txtartist"
        Me.ArtistTextBox.Size = New System.Drawing.Size(240, 22)
        Me.ArtistTextBox.TabIndex = 9
        Me.ArtistTextBox.Text = ""
        '
        'AlbumTextBox
        '
        Me.AlbumTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AlbumTextBox.Location = New System.Drawing.Point(16, 176)
        Me.AlbumTextBox.Name = "txtalbum"
        Me.AlbumTextBox.Size = New System.Drawing.Size(240, 22)
        Me.AlbumTextBox.TabIndex = 10
        Me.AlbumTextBox.Text = ""
        '
        'BitrateComboBox
        '
        Me.BitrateComboBox.Enabled = False
        Me.BitrateComboBox.Items.AddRange(New Object() {" 96"})
        Me.BitrateComboBox.Location = New System.Drawing.Point(64, 32)
        Me.BitrateComboBox.Name = "cbooggbitrate"
        Me.BitrateComboBox.Size = New System.Drawing.Size(56, 22)
        Me.BitrateComboBox.TabIndex = 11
        '
        'OptionsGroup
        '
        Me.OptionsGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.TrackTextBox, Me.AlbumLabel, Me.ArtistLabel, Me.TitleLabel, Me.BitrateLabel, Me.AlbumTextBox, Me.ArtistTextBox, Me.TitleTextBox, Me.BitrateComboBox, Me.TrackLabel})
        Me.OptionsGroup.Location = New System.Drawing.Point(16, 136)
        Me.OptionsGroup.Name = "grpoptions"
        Me.OptionsGroup.Size = New System.Drawing.Size(272, 256)
        Me.OptionsGroup.TabIndex = 12
        Me.OptionsGroup.TabStop = False
        Me.OptionsGroup.Text = "Encoder Options"
        '
        'TrackTextBox
        '
        Me.TrackTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TrackTextBox.Location = New System.Drawing.Point(16, 224)
        Me.TrackTextBox.Name = "txttrk"
        Me.TrackTextBox.Size = New System.Drawing.Size(32, 22)
        Me.TrackTextBox.TabIndex = 16
        Me.TrackTextBox.Text = ""
        '
        'AlbumLabel
        '
        Me.AlbumLabel.Location = New System.Drawing.Point(16, 160)
        Me.AlbumLabel.Name = "lblalbum"
        Me.AlbumLabel.Size = New System.Drawing.Size(48, 16)
        Me.AlbumLabel.TabIndex = 15
        Me.AlbumLabel.Text = "Album"
        '
        'ArtistLabel
        '
        Me.ArtistLabel.Location = New System.Drawing.Point(16, 112)
        Me.ArtistLabel.Name = "lblartist"
        Me.ArtistLabel.Size = New System.Drawing.Size(48, 16)
        Me.ArtistLabel.TabIndex = 14
        Me.ArtistLabel.Text = "Artist"
        '
        'TitleLabel
        '
        Me.TitleLabel.Location = New System.Drawing.Point(16, 64)
        Me.TitleLabel.Name = "lbltitle"
        Me.TitleLabel.Size = New System.Drawing.Size(72, 16)
        Me.TitleLabel.TabIndex = 13
        Me.TitleLabel.Text = "Song Title"
        '
        'BitrateLabel
        '
        Me.BitrateLabel.Location = New System.Drawing.Point(16, 32)
        Me.BitrateLabel.Name = "lblbitrate"
        Me.BitrateLabel.Size = New System.Drawing.Size(48, 16)
        Me.BitrateLabel.TabIndex = 12
        Me.BitrateLabel.Text = "Bitrate"
        '
        'TrackLabel
        '
        Me.TrackLabel.Location = New System.Drawing.Point(16, 208)
        Me.TrackLabel.Name = "lbltrk"
        Me.TrackLabel.Size = New System.Drawing.Size(40, 16)
        Me.TrackLabel.TabIndex = 18
        Me.TrackLabel.Text = "Track"
        '
        'EncodeButton
        '
        Me.EncodeButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EncodeButton.Location = New System.Drawing.Point(304, 24)
        Me.EncodeButton.Name = "cmdencode"
        Me.EncodeButton.Size = New System.Drawing.Size(64, 24)
        Me.EncodeButton.TabIndex = 13
        Me.EncodeButton.Text = "Encode"
        '
        'SourceLabel
        '
        Me.SourceLabel.Location = New System.Drawing.Point(16, 32)
        Me.SourceLabel.Name = "lblsource"
        Me.SourceLabel.Size = New System.Drawing.Size(64, 16)
        Me.SourceLabel.TabIndex = 14
        Me.SourceLabel.Text = "Source File"
        '
        'FileLabel
        '
        Me.FileLabel.Location = New System.Drawing.Point(16, 48)
        Me.FileLabel.Name = "lblfile"
        Me.FileLabel.Size = New System.Drawing.Size(240, 16)
        Me.FileLabel.TabIndex = 15
        '
        'BrowseButton
        '
        Me.BrowseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.BrowseButton.Location = New System.Drawing.Point(192, 72)
        Me.BrowseButton.Name = "cmdbrowse"
        Me.BrowseButton.Size = New System.Drawing.Size(64, 24)
        Me.BrowseButton.TabIndex = 16
        Me.BrowseButton.Text = "Browse"
        '
        'SourceFileDialog
        '
        Me.SourceFileDialog.DefaultExt = "wav"
        Me.SourceFileDialog.Filter = "WAV files|*.wav"
        Me.SourceFileDialog.Title = "Select Source File"
        '
        'SourceGroup
        '
        Me.SourceGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.SourceLabel, Me.FileLabel, Me.BrowseButton})
        Me.SourceGroup.Location = New System.Drawing.Point(16, 16)
        Me.SourceGroup.Name = "grpsource"
        Me.SourceGroup.Size = New System.Drawing.Size(272, 112)
        Me.SourceGroup.TabIndex = 17
        Me.SourceGroup.TabStop = False
        Me.SourceGroup.Text = "Source File"
        '
        'frmoggenc
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(378, 408)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.EncodeButton, Me.OptionsGroup, Me.SourceGroup, Me.Encoder})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmoggenc"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Ogg Vorbis Encoder"
        CType(Me.Encoder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.OptionsGroup.ResumeLayout(False)
        Me.SourceGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

    Friend WithEvents TrackTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TrackLabel As System.Windows.Forms.Label
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BitrateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents EncodeButton As System.Windows.Forms.Button
    Friend WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents AlbumTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SourceFileDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents AlbumLabel As System.Windows.Forms.Label
    Friend WithEvents FileLabel As System.Windows.Forms.Label
    Friend WithEvents ArtistTextBox As System.Windows.Forms.TextBox
    Friend WithEvents SourceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SourceLabel As System.Windows.Forms.Label

    Friend WithEvents Encoder As AxOGGENCLib.AxOggEnc
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents BitrateLabel As System.Windows.Forms.Label
    Friend WithEvents ArtistLabel As System.Windows.Forms.Label

End Class
