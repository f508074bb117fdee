Partial Public Class frmrip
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
    Friend WithEvents CdRipper As AxDGCDRIPSTANDARDLib.AxDGCDRipStandard
    Friend WithEvents ClearAllButton As System.Windows.Forms.Button
    Friend WithEvents DriveComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents SelectAllButton As System.Windows.Forms.Button
    Friend WithEvents CddbControl As AxFREEDBControl.AxuFREEDB
    Friend WithEvents OpenButton As System.Windows.Forms.Button
    Friend WithEvents CloseButton As System.Windows.Forms.Button
    Friend WithEvents CdGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents DriveGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents RipButton As System.Windows.Forms.Button
    Friend WithEvents RefreshButton As System.Windows.Forms.Button
    Friend WithEvents StatusBar As System.Windows.Forms.StatusBar
    Friend WithEvents TrackListBox As System.Windows.Forms.CheckedListBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmrip))
        Me.CdRipper = New AxDGCDRIPSTANDARDLib.AxDGCDRipStandard()
        Me.RefreshButton = New System.Windows.Forms.Button()
        Me.DriveComboBox = New System.Windows.Forms.ComboBox()
        Me.StatusBar = New System.Windows.Forms.StatusBar()
        Me.RipButton = New System.Windows.Forms.Button()
        Me.TrackListBox = New System.Windows.Forms.CheckedListBox()
        Me.DriveGroupBox = New System.Windows.Forms.GroupBox()
        Me.CloseButton = New System.Windows.Forms.Button()
        Me.OpenButton = New System.Windows.Forms.Button()
        Me.CdGroupBox = New System.Windows.Forms.GroupBox()
        Me.ClearAllButton = New System.Windows.Forms.Button()
        Me.SelectAllButton = New System.Windows.Forms.Button()
        Me.CddbControl = New AxFREEDBControl.AxuFREEDB()
        CType(Me.CdRipper, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.DriveGroupBox.SuspendLayout()
        Me.CdGroupBox.SuspendLayout()
        CType(Me.CddbControl, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CdRipper
        '
        Me.CdRipper.Enabled = True
        Me.CdRipper.Location = New System.Drawing.Point(440, 208)
        Me.CdRipper.Name = "cdrip1"
        Me.CdRipper.OcxState = CType(resources.GetObject("cdrip1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.CdRipper.Size = New System.Drawing.Size(48, 40)
        Me.CdRipper.TabIndex = 0
        '
        'RefreshButton
        '
        Me.RefreshButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RefreshButton.Location = New System.Drawing.Point(280, 32)
        Me.RefreshButton.Name = "cmdrefresh"
        Me.RefreshButton.Size = New System.Drawing.Size(64, 24)
        Me.RefreshButton.TabIndex = 1
        Me.RefreshButton.Text = "Refresh"
        '
        'DriveComboBox
        '
        Me.DriveComboBox.Location = New System.Drawing.Point(16, 32)
        Me.DriveComboBox.Name = "cbodrv"
        Me.DriveComboBox.Size = New System.Drawing.Size(240, 22)
        Me.DriveComboBox.TabIndex = 2
        '
        'StatusBar
        '
        Me.StatusBar.Location = New System.Drawing.Point(0, 408)
        Me.StatusBar.Name = "stastatus"
        Me.StatusBar.Size = New System.Drawing.Size(394, 16)
        Me.StatusBar.TabIndex = 3
        Me.StatusBar.Text = "Ready"
        '
        'RipButton
        '
        Me.RipButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.RipButton.Location = New System.Drawing.Point(280, 208)
        Me.RipButton.Name = "cmdrip"
        Me.RipButton.Size = New System.Drawing.Size(64, 24)
        Me.RipButton.TabIndex = 4
        Me.RipButton.Text = "Rip"
        '
        'TrackListBox
        '
        Me.TrackListBox.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TrackListBox.HorizontalScrollbar = True
        Me.TrackListBox.Location = New System.Drawing.Point(16, 32)
        Me.TrackListBox.Name = "lsttrks"
        Me.TrackListBox.Size = New System.Drawing.Size(240, 206)
        Me.TrackListBox.TabIndex = 7
        '
        'DriveGroupBox
        '
        Me.DriveGroupBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.CloseButton, Me.OpenButton, Me.DriveComboBox})
        Me.DriveGroupBox.Location = New System.Drawing.Point(16, 16)
        Me.DriveGroupBox.Name = "grpdrive"
        Me.DriveGroupBox.Size = New System.Drawing.Size(360, 120)
        Me.DriveGroupBox.TabIndex = 8
        Me.DriveGroupBox.TabStop = False
        Me.DriveGroupBox.Text = "Drive"
        '
        'CloseButton
        '
        Me.CloseButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CloseButton.Location = New System.Drawing.Point(280, 72)
        Me.CloseButton.Name = "cmdclose"
        Me.CloseButton.Size = New System.Drawing.Size(64, 24)
        Me.CloseButton.TabIndex = 4
        Me.CloseButton.Text = "Close"
        '
        'OpenButton
        '
        Me.OpenButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.OpenButton.Location = New System.Drawing.Point(280, 32)
        Me.OpenButton.Name = "cmdopen"
        Me.OpenButton.Size = New System.Drawing.Size(64, 24)
        Me.OpenButton.TabIndex = 3
        Me.OpenButton.Text = "Open"
        '
        'CdGroupBox
        '
        Me.CdGroupBox.Controls.AddRange(New System.Windows.Forms.Control() {Me.ClearAllButton, Me.SelectAllButton, Me.TrackListBox, Me.RipButton, Me.RefreshButton})
        Me.CdGroupBox.Location = New System.Drawing.Point(16, 152)
        Me.CdGroupBox.Name = "grpcd"
        Me.CdGroupBox.Size = New System.Drawing.Size(360, 248)
        Me.CdGroupBox.TabIndex = 9
        Me.CdGroupBox.TabStop = False
        Me.CdGroupBox.Text = "CD"
        '
        'ClearAllButton
        '
        Me.ClearAllButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ClearAllButton.Location = New System.Drawing.Point(280, 112)
        Me.ClearAllButton.Name = "cmdunselect"
        Me.ClearAllButton.Size = New System.Drawing.Size(64, 24)
        Me.ClearAllButton.TabIndex = 9
        Me.ClearAllButton.Text = "Clear All"
        '
        'SelectAllButton
        '
        Me.SelectAllButton.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.SelectAllButton.Location = New System.Drawing.Point(280, 72)
        Me.SelectAllButton.Name = "cmdselect"
        Me.SelectAllButton.Size = New System.Drawing.Size(64, 24)
        Me.SelectAllButton.TabIndex = 8
        Me.SelectAllButton.Text = "Select All"
        '
        'CddbControl
        '
        Me.CddbControl.Enabled = True
        Me.CddbControl.Location = New System.Drawing.Point(344, 136)
        Me.CddbControl.Name = "cddb1"
        Me.CddbControl.OcxState = CType(resources.GetObject("cddb1.OcxState"), System.Windows.Forms.AxHost.State)
        Me.CddbControl.Size = New System.Drawing.Size(88, 31)
        Me.CddbControl.TabIndex = 10
        '
        'frmrip
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(394, 424)
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.CddbControl, Me.CdGroupBox, Me.StatusBar, Me.CdRipper, Me.DriveGroupBox})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmrip"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Audio Ripper"
        CType(Me.CdRipper, System.ComponentModel.ISupportInitialize).EndInit()
        Me.DriveGroupBox.ResumeLayout(False)
        Me.CdGroupBox.ResumeLayout(False)
        CType(Me.CddbControl, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

End Class
