Partial Class Mp3EncoderForm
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
    Friend WithEvents SourceGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents SourceLabel As System.Windows.Forms.Label
    Friend WithEvents FileLabel As System.Windows.Forms.Label
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents EncodeButton As System.Windows.Forms.Button
    Friend WithEvents OptionsGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents GenreComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents TrackLabel As System.Windows.Forms.Label
    Friend WithEvents YearLabel As System.Windows.Forms.Label
    Friend WithEvents TrackTextBox As System.Windows.Forms.TextBox
    Friend WithEvents YearTextBox As System.Windows.Forms.TextBox
    Friend WithEvents AlbumLabel As System.Windows.Forms.Label
    Friend WithEvents ArtistLabel As System.Windows.Forms.Label
    Friend WithEvents TitleLabel As System.Windows.Forms.Label
    Friend WithEvents BitrateLabel As System.Windows.Forms.Label
    Friend WithEvents AlbumTextBox As System.Windows.Forms.TextBox
    Friend WithEvents ArtistTextBox As System.Windows.Forms.TextBox
    Friend WithEvents TitleTextBox As System.Windows.Forms.TextBox
    Friend WithEvents BitrateComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents GenreLabel As System.Windows.Forms.Label
    Friend WithEvents SourceFileDialog As System.Windows.Forms.OpenFileDialog
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.SourceGroupBox = New System.Windows.Forms.GroupBox
        Me.SourceLabel = New System.Windows.Forms.Label
        Me.FileLabel = New System.Windows.Forms.Label
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.EncodeButton = New System.Windows.Forms.Button
        Me.OptionsGroupBox = New System.Windows.Forms.GroupBox
        Me.GenreComboBox = New System.Windows.Forms.ComboBox
        Me.TrackLabel = New System.Windows.Forms.Label
        Me.YearLabel = New System.Windows.Forms.Label
        Me.TrackTextBox = New System.Windows.Forms.TextBox
        Me.YearTextBox = New System.Windows.Forms.TextBox
        Me.AlbumLabel = New System.Windows.Forms.Label
        Me.ArtistLabel = New System.Windows.Forms.Label
        Me.TitleLabel = New System.Windows.Forms.Label
        Me.BitrateLabel = New System.Windows.Forms.Label
        Me.AlbumTextBox = New System.Windows.Forms.TextBox
        Me.ArtistTextBox = New System.Windows.Forms.TextBox
        Me.TitleTextBox = New System.Windows.Forms.TextBox
        Me.BitrateComboBox = New System.Windows.Forms.ComboBox
        Me.GenreLabel = New System.Windows.Forms.Label
        Me.SourceFileDialog = New System.Windows.Forms.OpenFileDialog
        Me.SourceGroupBox.SuspendLayout()
        Me.OptionsGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'SourceGroupBox
        '
        Me.SourceGroupBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.SourceLabel, Me.FileLabel, Me.BrowseButton})
        Me.SourceGroupBox.Location = New System.Drawing.Point(16, 16)
        Me.SourceGroupBox.Name = "grpsource"
        Me.SourceGroupBox.Size = New System.Drawing.Size(272, 112)
        Me.SourceGroupBox.TabIndex = 18
        Me.SourceGroupBox.TabStop = False
        Me.SourceGroupBox.Text = "Source File"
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
        'EncodeButton
        '
        Me.EncodeButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.EncodeButton.Location = New System.Drawing.Point(304, 24)
        Me.EncodeButton.Name = "cmdencode"
        Me.EncodeButton.Size = New System.Drawing.Size(64, 24)
        Me.EncodeButton.TabIndex = 19
        Me.EncodeButton.Text = "Encode"
        '
        'OptionsGroupBox
        '
        Me.OptionsGroupBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.GenreComboBox, Me.TrackLabel, Me.YearLabel, Me.TrackTextBox, Me.YearTextBox, Me.AlbumLabel, Me.ArtistLabel, Me.TitleLabel, Me.BitrateLabel, Me.AlbumTextBox, Me.ArtistTextBox, Me.TitleTextBox, Me.BitrateComboBox, Me.GenreLabel})
        Me.OptionsGroupBox.Location = New System.Drawing.Point(16, 136)
        Me.OptionsGroupBox.Name = "grpoptions"
        Me.OptionsGroupBox.Size = New System.Drawing.Size(272, 256)
        Me.OptionsGroupBox.TabIndex = 20
        Me.OptionsGroupBox.TabStop = False
        Me.OptionsGroupBox.Text = "Encoder Options"
        '
        'GenreComboBox
        '
        Me.GenreComboBox.Items.AddRange(New Object() {"Acid", "Acid Jazz", "Acid Punk", "Acoustic", "Alt.Rock", "Alternative", "Ambient", "Anime", "Avant Garde", "Ballad", "Bass", "Beat", "Bebob", "Big Band", "Black Metal", "Blue Grass", "Blues", "Booty Bass", "Brit Pop", "Cabaret", "Celtic", "Chamber Music", "Chanson", "Chorus", "Christian Gangsta Rap", "Christian Rap", "Christian Rock", "Classic Rock", "Classical", "Club", "Club - House", "Comedy", "Contemporary Christian", "Country", "Crossover", "Cult", "Dance", "Dance Hall", "Darkwave", "Death Metal", "Disco", "Dream", "Drum & Bass", "Drum Solo", "Duet", "Easy Listening", "Electronic", "Ethnic", "Eurodance", "Euro - House", "Euro - Techno", "Fast Fusion", "Folk", "Folk / Rock", "Folklore", "Freestyle", "Funk", "Fusion", "Game", "Gangsta Rap", "Goa", "Gospel", "Gothic", "Gothic Rock", "Grunge", "Hard Rock", "Hardcore", "Heavy Metal", "Hip Hop", "House", "Humour", "Indie", "Industrial", "Instrumental", "Instrumental Pop", "Instrumental Rock", "Jazz", "Jazz - Funk", "JPop", "Jungle", "Latin", "Lo - fi", "Meditative", "Merengue", "Metal", "Musical", "National Folk", "Native American", "Negerpunk", "New Age", "New Wave", "Noise", "Oldies", "Opera", "Other", "Polka", "Polsk Punk", "Pop", "Pop / Funk", "Pop / Folk", "Pr0n Groove", "Power Ballad", "Pranks", "Primus", "Progressive Rock", "Psychedelic", "Psychedelic Rock", "Punk", "Punk Rock", "R&B", "Rap", "Rave", "Reggae", "Retro", "Revival", "Rhythmic Soul", "Rock", "Rock 'n'Roll", "Salsa", "Samba", "Satire", "Showtunes", "Ska", "Slow Jam", "Slow Rock", "Sonata", "Soul", "Sound Clip", "Soundtrack", "Southern Rock", "Space", "Speech", "Swing", "Symphonic Rock", "Symphony", "Synth Pop", "Tango", "Techno", "Techno - Industrial", "Terror", "Thrash Metal", "Top 40", "Trailer", "Trance", "Tribal", "Trip Hop", "Vocal"})
        Me.GenreComboBox.Location = New System.Drawing.Point(112, 224)
        Me.GenreComboBox.Name = "cbogenre"
        Me.GenreComboBox.Size = New System.Drawing.Size(144, 22)
        Me.GenreComboBox.TabIndex = 20
        '
        'TrackLabel
        '
        Me.TrackLabel.Location = New System.Drawing.Point(72, 208)
        Me.TrackLabel.Name = "lbltrk"
        Me.TrackLabel.Size = New System.Drawing.Size(40, 16)
        Me.TrackLabel.TabIndex = 19
        Me.TrackLabel.Text = "Track"
        '
        'YearLabel
        '
        Me.YearLabel.Location = New System.Drawing.Point(16, 208)
        Me.YearLabel.Name = "lblyr"
        Me.YearLabel.Size = New System.Drawing.Size(40, 16)
        Me.YearLabel.TabIndex = 18
        Me.YearLabel.Text = "Year"
        '
        'TrackTextBox
        '
        Me.TrackTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TrackTextBox.Location = New System.Drawing.Point(72, 224)
        Me.TrackTextBox.Name = "txttrk"
        Me.TrackTextBox.Size = New System.Drawing.Size(32, 22)
        Me.TrackTextBox.TabIndex = 17
        Me.TrackTextBox.Text = ""
        '
        'YearTextBox
        '
        Me.YearTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.YearTextBox.Location = New System.Drawing.Point(16, 224)
        Me.YearTextBox.Name = "txtyear"
        Me.YearTextBox.Size = New System.Drawing.Size(48, 22)
        Me.YearTextBox.TabIndex = 16
        Me.YearTextBox.Text = ""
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
        'AlbumTextBox
        '
        Me.AlbumTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AlbumTextBox.Location = New System.Drawing.Point(16, 176)
        Me.AlbumTextBox.Name = "txtalbum"
        Me.AlbumTextBox.Size = New System.Drawing.Size(240, 22)
        Me.AlbumTextBox.TabIndex = 10
        Me.AlbumTextBox.Text = ""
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
        'TitleTextBox
        '
        Me.TitleTextBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TitleTextBox.Location = New System.Drawing.Point(16, 80)
        Me.TitleTextBox.Name = "txttitle"
        Me.TitleTextBox.Size = New System.Drawing.Size(240, 22)
        Me.TitleTextBox.TabIndex = 8
        Me.TitleTextBox.Text = ""
        '
        'BitrateComboBox
        '
        Me.BitrateComboBox.Enabled = False
        Me.BitrateComboBox.Items.AddRange(New Object() {"  96"})
        Me.BitrateComboBox.Location = New System.Drawing.Point(64, 32)
        Me.BitrateComboBox.Name = "cbomp3bitrate"
        Me.BitrateComboBox.Size = New System.Drawing.Size(56, 22)
        Me.BitrateComboBox.TabIndex = 11
        '
        'GenreLabel
        '
        Me.GenreLabel.Location = New System.Drawing.Point(112, 208)
        Me.GenreLabel.Name = "lblgenre"
        Me.GenreLabel.Size = New System.Drawing.Size(40, 16)
        Me.GenreLabel.TabIndex = 21
        Me.GenreLabel.Text = "Genre"
        '
        'SourceFileDialog
        '
        Me.SourceFileDialog.Filter = "WAV files|*.wav"
        '
        'Mp3EncoderForm
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(378, 408)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.OptionsGroupBox, Me.EncodeButton, Me.SourceGroupBox})
        Me.Font = New System.Drawing.Font("Tahoma", 9!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmmp3enc"
        Me.Text = "MP3 Encoder"
        Me.SourceGroupBox.ResumeLayout(False)
        Me.OptionsGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
