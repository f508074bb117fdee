Partial Class frmnormalise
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
    Friend WithEvents NormaliseButton As System.Windows.Forms.Button
    Friend WithEvents FilePathLabel As System.Windows.Forms.Label
    Friend WithEvents SourceLabel As System.Windows.Forms.Label
    Friend WithEvents Normaliser As AxDGPNORMLib.AxDGPNorm
    Friend WithEvents SourceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SaveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents NormaliseLabel As System.Windows.Forms.Label
    Friend WithEvents Label200 As System.Windows.Forms.Label
    Friend WithEvents Label100 As System.Windows.Forms.Label
    Friend WithEvents Label0 As System.Windows.Forms.Label
    Friend WithEvents NormaliseGroup As System.Windows.Forms.GroupBox
    Friend WithEvents LevelTrack As System.Windows.Forms.TrackBar
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents OpenDialog As System.Windows.Forms.OpenFileDialog
    Friend WithEvents PercentLabel As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmnormalise))
        Me.LevelTrack = New System.Windows.Forms.TrackBar
        Me.OpenDialog = New System.Windows.Forms.OpenFileDialog
        Me.SaveDialog = New System.Windows.Forms.SaveFileDialog
        Me.Label0 = New System.Windows.Forms.Label
        Me.Label100 = New System.Windows.Forms.Label
        Me.Label200 = New System.Windows.Forms.Label
        Me.NormaliseLabel = New System.Windows.Forms.Label
        Me.PercentLabel = New System.Windows.Forms.Label
        Me.NormaliseGroup = New System.Windows.Forms.GroupBox
        Me.NormaliseButton = New System.Windows.Forms.Button
        Me.SourceGroup = New System.Windows.Forms.GroupBox
        Me.SourceLabel = New System.Windows.Forms.Label
        Me.FilePathLabel = New System.Windows.Forms.Label
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.Normaliser = New AxDGPNORMLib.AxDGPNorm
        CType(Me.LevelTrack, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NormaliseGroup.SuspendLayout()
        Me.SourceGroup.SuspendLayout()
        CType(Me.Normaliser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'LevelTrack
        '
        Me.LevelTrack.Location = New System.Drawing.Point(16, 32)
        Me.LevelTrack.Name = "trknormal"
        Me.LevelTrack.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.LevelTrack.Size = New System.Drawing.Size(45, 208)
        Me.LevelTrack.TabIndex = 0
        Me.LevelTrack.TickFrequency = 10
        '
        'OpenDialog
        '
        Me.OpenDialog.Filter = "WAV|*.wav"
        Me.OpenDialog.Title = "Choose file to Normalise"
        '
        'SaveDialog
        '
        Me.SaveDialog.Filter = "WAV|*.wav"
        Me.SaveDialog.Title = "Save Normalised file as"
        '
        'Label0
        '
        Me.Label0.Location = New System.Drawing.Point(56, 216)
        Me.Label0.Name = "lbl0"
        Me.Label0.Size = New System.Drawing.Size(16, 16)
        Me.Label0.TabIndex = 10
        Me.Label0.Text = "0"
        '
        'Label100
        '
        Me.Label100.Location = New System.Drawing.Point(48, 128)
        Me.Label100.Name = "lbl100"
        Me.Label100.Size = New System.Drawing.Size(32, 16)
        Me.Label100.TabIndex = 11
        Me.Label100.Text = "100"
        '
        'Label200
        '
        Me.Label200.Location = New System.Drawing.Point(48, 40)
        Me.Label200.Name = "lbl200"
        Me.Label200.Size = New System.Drawing.Size(32, 16)
        Me.Label200.TabIndex = 12
        Me.Label200.Text = "200"
        '
        'NormaliseLabel
        '
        Me.NormaliseLabel.Location = New System.Drawing.Point(128, 128)
        Me.NormaliseLabel.Name = "lblnormalise"
        Me.NormaliseLabel.Size = New System.Drawing.Size(80, 16)
        Me.NormaliseLabel.TabIndex = 13
        Me.NormaliseLabel.Text = "Normalise by "
        '
        'PercentLabel
        '
        Me.PercentLabel.Location = New System.Drawing.Point(208, 128)
        Me.PercentLabel.Name = "lblpercent"
        Me.PercentLabel.Size = New System.Drawing.Size(48, 16)
        Me.PercentLabel.TabIndex = 14
        Me.PercentLabel.Text = "100%"
        '
        'NormaliseGroup
        '
        Me.NormaliseGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.Label0, Me.Label200, Me.PercentLabel, Me.NormaliseLabel, Me.Label100, Me.LevelTrack})
        Me.NormaliseGroup.Location = New System.Drawing.Point(16, 136)
        Me.NormaliseGroup.Name = "GroupBox1"
        Me.NormaliseGroup.Size = New System.Drawing.Size(272, 248)
        Me.NormaliseGroup.TabIndex = 15
        Me.NormaliseGroup.TabStop = False
        Me.NormaliseGroup.Text = "Normalise"
        '
        'NormaliseButton
        '
        Me.NormaliseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.NormaliseButton.Location = New System.Drawing.Point(304, 24)
        Me.NormaliseButton.Name = "cmdnormalise"
        Me.NormaliseButton.Size = New System.Drawing.Size(72, 24)
        Me.NormaliseButton.TabIndex = 16
        Me.NormaliseButton.Text = "Normalise"
        '
        'SourceGroup
        '
        Me.SourceGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.SourceLabel, Me.FilePathLabel, Me.BrowseButton})
        Me.SourceGroup.Location = New System.Drawing.Point(16, 16)
        Me.SourceGroup.Name = "grpsource"
        Me.SourceGroup.Size = New System.Drawing.Size(272, 112)
        Me.SourceGroup.TabIndex = 18
        Me.SourceGroup.TabStop = False
        Me.SourceGroup.Text = "Source File"
        '
        'SourceLabel
        '
        Me.SourceLabel.Location = New System.Drawing.Point(16, 32)
        Me.SourceLabel.Name = "lblsource"
        Me.SourceLabel.Size = New System.Drawing.Size(64, 16)
        Me.SourceLabel.TabIndex = 14
        Me.SourceLabel.Text = "Source File"
        '
        'FilePathLabel
        '
        Me.FilePathLabel.Location = New System.Drawing.Point(16, 48)
        Me.FilePathLabel.Name = "lblfile"
        Me.FilePathLabel.Size = New System.Drawing.Size(240, 16)
        Me.FilePathLabel.TabIndex = 15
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
        'Normaliser
        '
        Me.Normaliser.Enabled = True
        Me.Normaliser.Location = New System.Drawing.Point(392, 192)
        Me.Normaliser.Name = "Norm1"
        Me.Normaliser.OcxState = CType(resources.GetObject("Norm1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Normaliser.Size = New System.Drawing.Size(16, 24)
        Me.Normaliser.TabIndex = 19
        '
        'frmnormalise
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(386, 400)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.Normaliser, Me.SourceGroup, Me.NormaliseButton, Me.NormaliseGroup})
        Me.Font = New System.Drawing.Font("Tahoma", 9, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmnormalise"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Normalise WAV"
        CType(Me.LevelTrack, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NormaliseGroup.ResumeLayout(False)
        Me.SourceGroup.ResumeLayout(False)
        CType(Me.Normaliser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
