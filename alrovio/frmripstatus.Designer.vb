Partial Class frmripstatus
    Inherits System.Windows.Forms.Form

    Public Sub New()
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Progress = New System.Windows.Forms.ProgressBar
        Me.PercentLabel = New System.Windows.Forms.Label
        Me.AbortButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'prgprogress
        '
        Me.Progress.Location = New System.Drawing.Point(17, 32)
        Me.Progress.Name = "prgprogress"
        Me.Progress.Size = New System.Drawing.Size(248, 16)
        Me.Progress.TabIndex = 6
        '
        'lblpercent
        '
        Me.PercentLabel.AutoSize = True
        Me.PercentLabel.Location = New System.Drawing.Point(125, 8)
        Me.PercentLabel.Name = "lblpercent"
        Me.PercentLabel.Size = New System.Drawing.Size(23, 15)
        Me.PercentLabel.TabIndex = 7
        Me.PercentLabel.Text = "0%"
        '
        'cmdabort
        '
        Me.AbortButton.FlatStyle = System.Windows.Forms.FlatStyle.System
        Me.AbortButton.Location = New System.Drawing.Point(109, 64)
        Me.AbortButton.Name = "cmdabort"
        Me.AbortButton.Size = New System.Drawing.Size(64, 24)
        Me.AbortButton.TabIndex = 8
        Me.AbortButton.Text = "Abort"
        '
        'frmripstatus
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 15)
        Me.ClientSize = New System.Drawing.Size(282, 104)
        Me.ControlBox = False
        Me.Controls.AddRange(New System.Windows.Forms.Control() {Me.AbortButton, Me.PercentLabel, Me.Progress})
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Name = "frmripstatus"
        Me.ShowInTaskbar = False
        Me.SizeGripStyle = System.Windows.Forms.SizeGripStyle.Show
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Ripping Status"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Progress As System.Windows.Forms.ProgressBar
    Friend WithEvents AbortButton As System.Windows.Forms.Button
    Friend WithEvents PercentLabel As System.Windows.Forms.Label

End Class
