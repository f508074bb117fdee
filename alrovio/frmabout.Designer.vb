Partial Public Class frmabout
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

    Friend WithEvents VersionLabel As System.Windows.Forms.Label
    Friend WithEvents WebLink As System.Windows.Forms.LinkLabel
    Friend WithEvents EmailLink As System.Windows.Forms.LinkLabel
    Friend WithEvents FreedbLabel As System.Windows.Forms.Label
    Friend WithEvents CompanyLabel As System.Windows.Forms.Label
    Friend WithEvents AboutPicture As System.Windows.Forms.PictureBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.AboutPicture = New System.Windows.Forms.PictureBox()
        Me.VersionLabel = New System.Windows.Forms.Label()
        Me.CompanyLabel = New System.Windows.Forms.Label()
        Me.WebLink = New System.Windows.Forms.LinkLabel()
        Me.EmailLink = New System.Windows.Forms.LinkLabel()
        Me.FreedbLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'AboutPicture
        '
        Me.AboutPicture.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.AboutPicture.Location = New System.Drawing.Point(16, 16)
        Me.AboutPicture.Name = "picabout"
        Me.AboutPicture.Size = New System.Drawing.Size(64, 64)
        Me.AboutPicture.TabIndex = 0
        Me.AboutPicture.TabStop = False
        '
        'VersionLabel
        '
        Me.VersionLabel.Location = New System.Drawing.Point(96, 16)
        Me.VersionLabel.Name = "lblversion"
        Me.VersionLabel.Size = New System.Drawing.Size(216, 16)
        Me.VersionLabel.TabIndex = 1
        Me.VersionLabel.Text = "Audio Cobolt DEMO"
        '
        'CompanyLabel
        '
        Me.CompanyLabel.Location = New System.Drawing.Point(96, 40)
        Me.CompanyLabel.Name = "Label2"
        Me.CompanyLabel.Size = New System.Drawing.Size(216, 16)
        Me.CompanyLabel.TabIndex = 2
        Me.CompanyLabel.Text = "EVRITRA Software"
        '
        'WebLink
        '
        Me.WebLink.Location = New System.Drawing.Point(96, 64)
        Me.WebLink.Name = "lblweblink"
        Me.WebLink.Size = New System.Drawing.Size(216, 16)
        Me.WebLink.TabIndex = 3
        Me.WebLink.TabStop = True
        Me.WebLink.Text = "www.almenia.example"
        '
        'EmailLink
        '
        Me.EmailLink.Location = New System.Drawing.Point(96, 88)
        Me.EmailLink.Name = "lblemaillink"
        Me.EmailLink.Size = New System.Drawing.Size(216, 16)
        Me.EmailLink.TabIndex = 4
        Me.EmailLink.TabStop = True
        Me.EmailLink.Text = "software@almenia.example"
        '
        'FreedbLabel
        '
        Me.FreedbLabel.Location = New System.Drawing.Point(96, 112)
        Me.FreedbLabel.Name = "lblfreedb"
        Me.FreedbLabel.Size = New System.Drawing.Size(216, 16)
        Me.FreedbLabel.TabIndex = 5
        Me.FreedbLabel.Text = "CD track data: www.freedb.org"
        '
        'frmabout
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(328, 144)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.FreedbLabel, Me.EmailLink, Me.WebLink, Me.CompanyLabel, Me.VersionLabel, Me.AboutPicture})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmabout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "About"
        Me.ResumeLayout(False)

    End Sub


End Class
