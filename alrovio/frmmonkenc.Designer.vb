Partial Class frmmonkenc
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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

    Friend WithEvents Encoder As AxMAENCLib.AxMAEnc
    Friend WithEvents SourceGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SourceLabel As System.Windows.Forms.Label
    Friend WithEvents FileLabel As System.Windows.Forms.Label
    Friend WithEvents BrowseButton As System.Windows.Forms.Button
    Friend WithEvents EncodeButton As System.Windows.Forms.Button
    Friend WithEvents CompressionCombo As System.Windows.Forms.ComboBox
    Friend WithEvents CompressionGroup As System.Windows.Forms.GroupBox
    Friend WithEvents OpenFile As System.Windows.Forms.OpenFileDialog

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmmonkenc))
        Me.Encoder = New AxMAENCLib.AxMAEnc
        Me.SourceGroup = New System.Windows.Forms.GroupBox
        Me.SourceLabel = New System.Windows.Forms.Label
        Me.FileLabel = New System.Windows.Forms.Label
        Me.BrowseButton = New System.Windows.Forms.Button
        Me.EncodeButton = New System.Windows.Forms.Button
        Me.CompressionGroup = New System.Windows.Forms.GroupBox
        Me.CompressionCombo = New System.Windows.Forms.ComboBox
        Me.OpenFile = New System.Windows.Forms.OpenFileDialog
        CType(Me.Encoder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SourceGroup.SuspendLayout()
        Me.CompressionGroup.SuspendLayout()
        Me.SuspendLayout()
        '
        'Encoder
        '
        Me.Encoder.ContainingControl = Me
        Me.Encoder.Enabled = True
        Me.Encoder.Location = New System.Drawing.Point(160, 48)
        Me.Encoder.Name = "monkenc1"
        Me.Encoder.OcxState = CType(resources.GetObject("monkenc1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.Encoder.Size = New System.Drawing.Size(24, 8)
        Me.Encoder.TabIndex = 0
        '
        'SourceGroup
        '
        Me.SourceGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.SourceLabel, Me.FileLabel, Me.BrowseButton, Me.Encoder})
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
        'CompressionGroup
        '
        Me.CompressionGroup.Controls.AddRange(New System.Windows.Forms.Control() {Me.CompressionCombo})
        Me.CompressionGroup.Location = New System.Drawing.Point(16, 144)
        Me.CompressionGroup.Name = "grpcompress"
        Me.CompressionGroup.Size = New System.Drawing.Size(272, 80)
        Me.CompressionGroup.TabIndex = 20
        Me.CompressionGroup.TabStop = False
        Me.CompressionGroup.Text = "Compression"
        '
        'CompressionCombo
        '
        Me.CompressionCombo.Items.AddRange(New Object() {"low", "medium", "high", "very high"})
        Me.CompressionCombo.Location = New System.Drawing.Point(24, 32)
        Me.CompressionCombo.Name = "cbocompress"
        Me.CompressionCombo.Size = New System.Drawing.Size(120, 22)
        Me.CompressionCombo.TabIndex = 0
        '
        'OpenFile
        '
        Me.OpenFile.DefaultExt = "wav"
        Me.OpenFile.Filter = "WAV files|*.wav"
        Me.OpenFile.Title = "Select Source File"
        '
        'frmmonkenc
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(378, 240)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.SourceGroup, Me.EncodeButton, Me.CompressionGroup})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmmonkenc"
        Me.ShowInTaskbar = False
        Me.Text = "Monkey's Audio Encoder"
        CType(Me.Encoder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SourceGroup.ResumeLayout(False)
        Me.CompressionGroup.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
